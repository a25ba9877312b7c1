''' <summary>
''' Dialog that asks for a new file name; OK closes it only when the trimmed text is non-empty, and
''' the browse handler keeps reopening it until the name is free in the attachments folder.
''' </summary>
Public Class FrmAlreadyExists

#Region " Properties "

    Public Property FileName() As String
        Get
            Return txtFileName.Text.Trim
        End Get
        Set(ByVal Value As String)
            txtFileName.Text = Value
        End Set
    End Property

#End Region

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Whitespace-only input counts as empty, matching the trimmed value FileName returns.
        If txtFileName.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter a filename.", "Empty Filename.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

End Class
