Public Class FolderSelector

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' The rightmost 52 pixels hold the Browse link, placed 8 pixels into that strip; at width 152
    ''' the text box is 100 wide and the link sits at x 108.
    ''' </summary>
    Private Sub FolderSelector_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        txtFolder.Width = Me.Size.Width - 52
        lnkBrowse.Location = New Point(Me.Width - 52 + 8, lnkBrowse.Location.Y)
    End Sub

    Private Sub lnkBrowse_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBrowse.LinkClicked
        If fbdBrowse.ShowDialog = DialogResult.OK Then
            txtFolder.Text = fbdBrowse.SelectedPath
        End If
    End Sub
End Class
