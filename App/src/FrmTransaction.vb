''' <summary>
''' Shows one transaction too long for a message box (the rollover journal), with a message above
''' it, a question below and the buttons of a message box. ShowDialog returns the button pressed.
''' </summary>
Public Class FrmTransaction

    Public Sub New(ByVal argMessage As String, ByVal argTransaction As Transaction, ByVal argQuestion As String, ByVal argButtons As MessageBoxButtons)
        MyBase.New()
        InitializeComponent()

        lblMessage.Text = argMessage
        txtTransaction.Text = argTransaction.FullDisplayString
        lblQuestion.Text = argQuestion

        Dim arrResults() As DialogResult
        Select Case argButtons
            Case MessageBoxButtons.OKCancel
                arrResults = New DialogResult() {DialogResult.OK, DialogResult.Cancel}
            Case MessageBoxButtons.YesNo
                arrResults = New DialogResult() {DialogResult.Yes, DialogResult.No}
            Case MessageBoxButtons.YesNoCancel
                arrResults = New DialogResult() {DialogResult.Yes, DialogResult.No, DialogResult.Cancel}
            Case MessageBoxButtons.RetryCancel
                arrResults = New DialogResult() {DialogResult.Retry, DialogResult.Cancel}
            Case MessageBoxButtons.AbortRetryIgnore
                arrResults = New DialogResult() {DialogResult.Abort, DialogResult.Retry, DialogResult.Ignore}
            Case Else
                arrResults = New DialogResult() {DialogResult.OK}
        End Select

        ' The panel lays buttons out right to left, so they are added last first.
        For intIndex As Integer = arrResults.Length - 1 To 0 Step -1
            Dim btnAnswer As New Button
            btnAnswer.Text = arrResults(intIndex).ToString
            btnAnswer.DialogResult = arrResults(intIndex)
            pnlButtons.Controls.Add(btnAnswer)
            If intIndex = 0 Then Me.AcceptButton = btnAnswer
        Next
    End Sub

End Class
