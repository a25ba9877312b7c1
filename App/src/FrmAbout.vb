''' <summary>
''' Help > About: the program's name, version, copyright and description, read from the
''' assembly's own information.
''' </summary>
Public Class FrmAbout

    Private Sub FrmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With My.Application.Info
            Me.Text = "About " & .Title
            lblProductName.Text = .ProductName
            lblVersion.Text = "Version " & .Version.ToString
            lblCopyright.Text = .Copyright
            lblDescription.Text = .Description
        End With
    End Sub

End Class
