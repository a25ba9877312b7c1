''' <summary>
''' One end-of-period rollover on FrmReverseEndOfPeriod, with a button that reverses it: the three
''' rollover transactions are reversed (last posted first), the entity goes back to the rolled-over
''' period's dates and the rollover record is removed. Only the latest rollover, the one that
''' started the entity's current period, can be reversed.
''' </summary>
Public Class ReverseEndOfPeriodRolloverLine

    Private strEndOfPeriodID As String

    Public Property EndOfPeriodID() As String
        Get
            Return strEndOfPeriodID
        End Get
        Set(ByVal Value As String)
            strEndOfPeriodID = Value
            Dim objEndOfPeriod As EndOfPeriod = CType(GlobalValues.CurrentEntity.EndOfPeriodCollection.GetObjectById(Value), EndOfPeriod)
            If objEndOfPeriod IsNot Nothing Then
                grpRollover.Text = objEndOfPeriod.ID
                lblPeriods.Text = "Rolled over from " & Utilities.FormatDateAsString(objEndOfPeriod.StartDateOfCurrentPeriod) & " - " & Utilities.FormatDateAsString(objEndOfPeriod.EndDateOfCurrentPeriod) & _
                    " to " & Utilities.FormatDateAsString(objEndOfPeriod.StartDateOfNextPeriod) & " - " & Utilities.FormatDateAsString(objEndOfPeriod.EndDateOfNextPeriod)
            End If
        End Set
    End Property

    Private Sub btnReverse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReverse.Click
        Dim objEndOfPeriod As EndOfPeriod = CType(GlobalValues.CurrentEntity.EndOfPeriodCollection.GetObjectById(strEndOfPeriodID), EndOfPeriod)
        If objEndOfPeriod Is Nothing Then Exit Sub

        If Not GlobalValues.CurrentEntity.StartOfPeriod.Date.Equals(objEndOfPeriod.StartDateOfNextPeriod.Date) Then
            MessageBox.Show("Only the latest rollover, the one that started the current period, can be reversed.", "Not the latest rollover", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If MessageBox.Show("Reverse this rollover?" & vbNewLine & vbNewLine & lblPeriods.Text & vbNewLine & vbNewLine & _
            "Its transactions will be reversed and the current period will be " & Utilities.FormatDateAsString(objEndOfPeriod.StartDateOfCurrentPeriod) & " - " & Utilities.FormatDateAsString(objEndOfPeriod.EndDateOfCurrentPeriod) & " again.", _
            "Reverse rollover", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

        ' The period goes back first, so the reversals are dated inside the period they belong to.
        GlobalValues.CurrentEntity.StartOfPeriod = objEndOfPeriod.StartDateOfCurrentPeriod
        GlobalValues.CurrentEntity.EndOfPeriod = objEndOfPeriod.EndDateOfCurrentPeriod

        For Each strTransactionID As String In New String() {objEndOfPeriod.TransactionIDRolloverOfOthers, objEndOfPeriod.TransactionIDProfitAllocation, objEndOfPeriod.TransactionIDIncomeAndExpenseClearing}
            Dim objTransaction As Transaction = CType(GlobalValues.CurrentEntity.TransactionCollection.GetObjectById(strTransactionID), Transaction)
            If objTransaction IsNot Nothing AndAlso Not objTransaction.Reversed Then
                If Not objTransaction.Reverse(True) Then
                    MessageBox.Show("Transaction " & objTransaction.ID & " could not be reversed." & vbNewLine & vbNewLine & "Please reverse it manually.", "Reversal failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        Next

        GlobalValues.CurrentEntity.EndOfPeriodCollection.Remove(objEndOfPeriod)
        Controller.SaveCurrentEntity(False)
        MessageBox.Show("The rollover has been reversed.", "Rollover reversed", MessageBoxButtons.OK, MessageBoxIcon.Information)

        If TypeOf Me.FindForm Is FrmReverseEndOfPeriod Then
            CType(Me.FindForm, FrmReverseEndOfPeriod).LoadLines()
        End If
    End Sub

End Class
