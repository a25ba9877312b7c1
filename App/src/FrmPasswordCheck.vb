''' <summary>
''' Asks for the entity's password when it is opened (FrmSelectEntity). The dialog result is Yes
''' only when the entered password equals RequiredPassword; a wrong password, Cancel or closing
''' the window all give No, which stops the entity from opening.
''' </summary>
Public Class FrmPasswordCheck

    Private strRequiredPassword As String = ""

    Public Property RequiredPassword() As String
        Get
            Return strRequiredPassword
        End Get
        Set(ByVal Value As String)
            If Value Is Nothing Then Value = ""
            strRequiredPassword = Value
        End Set
    End Property

    ''' <summary>
    ''' The password is compared trimmed, as FrmSettings saves it, and case-sensitively.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txtPassword.Text.Trim.Equals(strRequiredPassword.Trim) Then
            Me.DialogResult = Windows.Forms.DialogResult.Yes
        Else
            Me.DialogResult = Windows.Forms.DialogResult.No
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub

    Private Sub FrmPasswordCheck_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any way out other than a matching password counts as a refusal.
        If Me.DialogResult <> Windows.Forms.DialogResult.Yes Then Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub

End Class
