''' <summary>
''' Records a transfer of funds between two of the current entity's bank accounts as a general
''' journal transaction. Loading fills both account lists with a placeholder followed by the
''' entity's bank accounts. Clicking Transfer validates the selections, amount and date, then builds
''' a transaction that credits the source account's general ledger number and debits the
''' destination's with the same amount, and calls Process. On success the generated transaction is
''' shown and the inputs are cleared; on failure they are left as entered.
''' </summary>
Public Class FrmBankTransfer

    Private Sub FrmBankTransfer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loads up the form

        cboTransferFrom.Items.Add("-- Select -")
        cboTransferTo.Items.Add("-- Select -")

        ' The same BankAccount objects go into both lists, so the selected item can later be read
        ' back as a BankAccount to get its general ledger account number.
        For Each bkActAcc As BankAccount In CurrentEntity.BankAccountCollection.Items
            cboTransferFrom.Items.Add(bkActAcc)
            cboTransferTo.Items.Add(bkActAcc)
        Next

        cboTransferFrom.SelectedIndex = 0
        cboTransferTo.SelectedIndex = 0

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnTransfer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransfer.Click
        ' Process the transfer

        If cboTransferFrom.SelectedIndex = 0 Then
            MessageBox.Show("Please select the source bank account for these funds.", "No source account selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cboTransferFrom.DroppedDown = True
            Exit Sub

        ElseIf cboTransferTo.SelectedIndex = 0 Then
            MessageBox.Show("Please select the destination bank account for these funds.", "No destination account selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cboTransferTo.DroppedDown = True
            Exit Sub

        ElseIf ctxAmount.DecimalValue = 0 Then
            MessageBox.Show("Transfers for zero amount cannot be processed.", "Zero Amount", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub

        ElseIf ctxAmount.DecimalValue < 0 Then
            Dim strMessageBoxText As String = "You have entered a negative transfer amount. This will effectively reverse the source and destination bank account selections." & ControlChars.CrLf & ControlChars.CrLf & "Are you sure you would like to continue?"
            If MessageBox.Show(strMessageBoxText, "Negative Amount", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then Exit Sub
        End If

        ' The date checks run only after the selection and amount checks pass, and an unset date
        ' control reads as Nothing.
        If dtcTransferDate.DateValue = Nothing Then
            MessageBox.Show("Please enter a date for this transfer.", "No date entered", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dtcTransferDate.vtxDay.Focus()
            Exit Sub

        ElseIf dtcTransferDate.DateValue > Today Then
            MessageBox.Show("Bank transfers may not be dated for the future.", "Future date entered", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dtcTransferDate.vtxDay.Focus()
            Exit Sub

        ElseIf dtcTransferDate.DateValue < CurrentEntity.StartOfPeriod Then
            MessageBox.Show("The bank transfer date you have entered falls before the start of the current financial period for this entity." & ControlChars.CrLf & ControlChars.CrLf & _
                            "Please enter a date which falls within the current financial period (" & _
                            CurrentEntity.StartOfPeriod.ToString("D", CurrentEntity.CultureInfo) & " to " & _
                            CurrentEntity.EndOfPeriod.ToString("D", CurrentEntity.CultureInfo) & ").", "Date falls before start of financial period", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub

        ElseIf dtcTransferDate.DateValue > CurrentEntity.EndOfPeriod Then
            MessageBox.Show("The bank transfer date you have entered falls after the end the current financial period for this entity." & ControlChars.CrLf & ControlChars.CrLf & _
                            "Please enter a date which falls within the current financial period (" & _
                            CurrentEntity.StartOfPeriod.ToString("D", CurrentEntity.CultureInfo) & " to " & _
                            CurrentEntity.EndOfPeriod.ToString("D", CurrentEntity.CultureInfo) & ").", "Date falls after the end of financial period", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Create and Process the transaction
        Dim transBankTransfer As New Transaction
        transBankTransfer.Type = TransactionType.GeneralJournal
        transBankTransfer.PaymentReceiptJournalType = "None"
        ' DateCreated is the day of entry, while DateMarked is the user's chosen transfer date,
        ' which may be earlier.
        transBankTransfer.DateCreated = Today
        transBankTransfer.DateMarked = dtcTransferDate.DateValue

        Dim bkActAccountFrom As BankAccount = cboTransferFrom.SelectedItem
        transBankTransfer.LineItems.Add(New LineItem(bkActAccountFrom.GLAccountNumber, ctxAmount.DecimalValue, LineItemType.Credit, Nothing, "", "", False, False))

        Dim bkActAccountTo As BankAccount = cboTransferTo.SelectedItem
        ' Both lines carry the same signed amount, so they balance; entering -50 credits the
        ' source with -50 and debits the destination with -50.
        transBankTransfer.LineItems.Add(New LineItem(bkActAccountTo.GLAccountNumber, ctxAmount.DecimalValue, LineItemType.Debit, Nothing, "", "", False, False))

        ' The form is reset only when Process reports success, after the generated transaction's
        ' display text has been shown.
        If transBankTransfer.Process Then
            Dim strMessageBoxMessage2 As String = "Please note that this transfer was processed as a general journal. It can be viewed and reversed through the Transaction Reporter and General Journal screens."
            MessageBox.Show("The bank transfer has generated the following transaction:" & ControlChars.CrLf & ControlChars.CrLf & transBankTransfer.FullDisplayString & ControlChars.CrLf & ControlChars.CrLf & strMessageBoxMessage2, "Transfer complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboTransferFrom.SelectedIndex = 0
            cboTransferTo.SelectedIndex = 0
            dtcTransferDate.DateValue = Nothing
            ctxAmount.DecimalValue = 0
        Else
            ' The entered selections, amount and date are kept so the user can retry without
            ' re-entering them.
            MessageBox.Show("The bank transfer could not be processed.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

End Class
