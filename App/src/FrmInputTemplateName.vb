''' <summary>
''' Asks for the name under which a payment, receipt or journal is saved as a template. OK with a
''' name sets the template's Name; Cancel or an empty name leaves it Nothing, which the controllers
''' treat as "no template".
''' </summary>
Public Class FrmInputTemplateName

    Private objTemplate As Template

    Public Sub New(ByVal argTemplate As Template)
        MyBase.New()
        InitializeComponent()
        objTemplate = argTemplate
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txtTemplateName.Text.Trim.Length > 0 Then
            objTemplate.Name = txtTemplateName.Text.Trim
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            MessageBox.Show("Please enter a name for this template.", "No name entered", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTemplateName.Focus()
        End If
    End Sub

End Class
