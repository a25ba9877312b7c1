''' <summary>
''' A form for entering several journal entries against one chosen bank account and processing them
''' as one batch. Load builds four JournalEntry rows in the panel. It wires their DebitChange and
''' CreditChange events to handlers that re-sum every row into the two total fields, and the
''' TextChanged handlers of those fields show the difference between them. The rows and the Process,
''' Add and Clear buttons stay disabled until a real bank account is picked in the combo box.
''' Processing turns each changed row into a Transaction for that account, asks for confirmation,
''' runs the transactions, reports each kind of failure and clears every row not kept for
''' correction.
''' </summary>
Public Class BatchJournalEntry


    Private Sub BatchJournalEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CascadeHelp(Me, "BatchJournals.htm")

        Dim journControl As JournalEntry
        ' Rows are stacked 119 pixels apart starting at y = 9, so the four rows land at y = 9,
        ' 128, 247 and 366.
        Dim yPos As Integer = 9
        Dim xPos As Integer = 3

        For iCount As Integer = 0 To 3
            journControl = New JournalEntry
            journControl.Location = New Drawing.Point(xPos, yPos)
            Me.pnlJournals.Controls.Add(journControl)
            ' Each row's events are wired here, and rows added later by btnAdd_Click are wired the
            ' same way, so the totals cover every row in the panel.
            AddHandler journControl.DebitChange, AddressOf DebitsChanged
            AddHandler journControl.CreditChange, AddressOf CreditsChanged
            yPos += 119
        Next

        ' Rows start disabled, and cmbBankAccount_SelectedIndexChanged enables them once a real
        ' account is chosen.
        Me.pnlJournals.Enabled = False

        Me.cmbBankAccount.Items.Clear()

        ' Index 0 is a placeholder with no account behind it, and the selection handler treats
        ' index 0 as no selection.
        Me.cmbBankAccount.Items.Add("--None--")

        For Each accnt As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items

            cmbBankAccount.Items.Add(accnt)

        Next

        ' Moving from no selection to index 0 raises SelectedIndexChanged, whose handler disables
        ' the rows and the Process, Add and Clear buttons.
        Me.cmbBankAccount.SelectedIndex = 0


    End Sub 

    ''' <summary>
    ''' Recomputes the debit total from scratch by summing every row's debit field, so it stays
    ''' right however many rows changed or were added. The loop casts each panel child to
    ''' JournalEntry, so the panel must hold only those rows.
    ''' </summary>
    Private Sub DebitsChanged()

        Dim curTotal As Decimal

        For Each journControl As JournalEntry In Me.pnlJournals.Controls
            curTotal += journControl.curDebit.DecimalValue
        Next

        ' The difference label is refreshed from this field's TextChanged handler, not here.
        Me.curTotalDebit.DecimalValue = curTotal
        Me.curTotalDebit.DecimalPlaces = 2

    End Sub

    ''' <summary>
    ''' Works like DebitsChanged, but sums the credit field of every row.
    ''' </summary>
    Private Sub CreditsChanged()

        Dim curTotal As Decimal

        For Each journControl As JournalEntry In Me.pnlJournals.Controls
            curTotal += journControl.curCredit.DecimalValue
        Next

        Me.curTotalCredit.DecimalValue = curTotal
        Me.curTotalCredit.DecimalPlaces = 2

    End Sub

    ''' <summary>
    ''' Shows the absolute difference between the two totals, tagged DR when debits exceed credits
    ''' and CR otherwise. For example, debits of 150 and credits of 100 give 50.00 DR. Equal totals
    ''' fall to the Else branch and show a zero amount tagged CR.
    ''' </summary>
    Private Sub curTotalDebit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles curTotalDebit.TextChanged

        Dim variance As Decimal

        If curTotalDebit.DecimalValue > curTotalCredit.DecimalValue Then
            variance = curTotalDebit.DecimalValue - curTotalCredit.DecimalValue
            Me.lblBankDifference.Text = FormatAsLocalCurrency(variance, 2) & " DR"
        Else
            variance = curTotalCredit.DecimalValue - curTotalDebit.DecimalValue
            Me.lblBankDifference.Text = FormatAsLocalCurrency(variance, 2) & " CR"
        End If

    End Sub

    ''' <summary>
    ''' Repeats the calculation in curTotalDebit_TextChanged, so the label is current whichever
    ''' total changed last.
    ''' </summary>
    Private Sub curTotalCredit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles curTotalCredit.TextChanged

        Dim variance As Decimal

        If curTotalDebit.DecimalValue > curTotalCredit.DecimalValue Then
            variance = curTotalDebit.DecimalValue - curTotalCredit.DecimalValue
            Me.lblBankDifference.Text = FormatAsLocalCurrency(variance, 2) & " DR"
        Else
            variance = curTotalCredit.DecimalValue - curTotalDebit.DecimalValue
            Me.lblBankDifference.Text = FormatAsLocalCurrency(variance, 2) & " CR"
        End If

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        Me.Close()

    End Sub

    Private Sub cmbBankAccount_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBankAccount.SelectedIndexChanged

        ' Any index other than the placeholder holds a BankAccount, and btnProcess_Click relies on
        ' this when it casts SelectedItem.
        If cmbBankAccount.SelectedIndex <> 0 Then
            pnlJournals.Enabled = True
            btnProcess.Enabled = True
            btnAdd.Enabled = True
            btnClear.Enabled = True
        Else
            pnlJournals.Enabled = False
            btnProcess.Enabled = False
            btnAdd.Enabled = False
            btnClear.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Appends one more row 119 pixels below the lowest existing row and wires it into the totals.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        Dim journalEntryCtl As JournalEntry
        Dim yPos As Integer = 0
        Dim xPos As Integer = 3

        ' The loop leaves yPos at the Y of the last row in the Controls collection, which is the
        ' row added last. After Load that Y is 366, so the new row goes to 485.
        For Each control As JournalEntry In Me.pnlJournals.Controls
            yPos = control.Location.Y
        Next

        yPos += 119

        journalEntryCtl = New JournalEntry

        journalEntryCtl.Location = New Drawing.Point(xPos, yPos)

        Me.pnlJournals.Controls.Add(journalEntryCtl)

        AddHandler journalEntryCtl.DebitChange, AddressOf DebitsChanged
        AddHandler journalEntryCtl.CreditChange, AddressOf CreditsChanged

    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click

        Dim result As DialogResult

        ' Nothing is reset unless the user answers Yes.
        result = MessageBox.Show("Are you sure you wish to clear all fields?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If result = DialogResult.Yes Then

            ' Every row's fields are reset in place, and the debit and credit fields get a
            ' formatted zero instead of being left empty.
            For Each journEntry As JournalEntry In Me.pnlJournals.Controls
                journEntry.dteTransDate.DateValue = Nothing
                journEntry.cmbTransType.SelectedIndex = 0
                journEntry.cmbTax.SelectedIndex = 0
                journEntry.cmbInvestor.SelectedIndex = 0
                journEntry.cmbAsset.SelectedIndex = 0
                journEntry.txtMemo.Text = Nothing
                journEntry.chkReconcile.Checked = False
                journEntry.curDebit.Text = FormatAsLocalCurrency(0, 2)
                journEntry.curCredit.Text = FormatAsLocalCurrency(0, 2)
                journEntry.account.Account = Nothing
            Next

        End If

    End Sub

    ''' <summary>
    ''' Sorts every changed row into one of three lists, processes only the complete transactions,
    ''' then reports the failures and clears every row that is not in a failure list.
    ''' </summary>
    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click

        Dim messageString As String
        Dim processMessage As String
        Dim errorMessage As String

        Dim hasErrors As Boolean = False

        ' journListErrors holds rows whose CreateTransaction returned Nothing, and noColTransList
        ' holds rows whose transaction has no line items. transList and transRows hold the usable
        ' transactions and their rows at matching indexes.
        Dim journListErrors As New ArrayList
        Dim transListErrors As New ArrayList
        Dim noColTransList As New ArrayList
        Dim transList As New ArrayList
        Dim transRows As New ArrayList
        Dim failedRows As New ArrayList

        Dim canProcess As Boolean = True
        Dim hasError As Boolean = False

        'First, build list of transactions to process

        For Each journControl As JournalEntry In pnlJournals.Controls
            ' Rows that report no change are skipped here, and later they are cleared along with
            ' the successful rows.
            If journControl.CheckControlChanged Then
                ' The cast relies on the Process button being enabled only while a real
                ' BankAccount is selected.
                Dim trans As Transaction = journControl.CreateTransaction(CType(cmbBankAccount.SelectedItem, BankAccount))
                If Not trans Is Nothing Then
                    ' A transaction with no line items counts as lacking a collected account, so
                    ' its row goes to a separate list and is not processed.
                    If trans.LineItems.Items.Count = 0 Then
                        noColTransList.Add(journControl)
                    Else
                        transList.Add(trans)
                        transRows.Add(journControl)
                    End If
                Else
                    journListErrors.Add(journControl)
                End If
            End If
        Next



        ' There are three outcomes: nothing entered, nothing usable, or at least one transaction
        ' to confirm. Only the last one leaves canProcess True.
        If transList.Count = 0 And journListErrors.Count = 0 And noColTransList.Count = 0 Then

            MessageBox.Show("You have not entered any information!", "No Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            canProcess = False


        ElseIf transList.Count = 0 And (journListErrors.Count > 0 Or noColTransList.Count > 0) Then

            ' When every changed row failed, a warning is shown instead of the confirmation,
            ' processing and summaries.
            MessageBox.Show("None of the entries can be processed. Check that all mandatory fields are filled and that each entry has a collected account.", "Entry Errors", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            canProcess = False

        Else


            ' The confirmation lists up to five transactions in full. With six or more it shows
            ' only the count, as in "these 6 entries".
            If transList.Count <= 5 Then

                messageString = "Are you sure you wish to process these entries?" & vbNewLine & vbNewLine

                For Each trans As Transaction In transList

                    messageString += trans.FullDisplayString()

                    messageString += "" & vbNewLine & "______________________________________________________" & vbNewLine & vbNewLine

                Next

            Else

                messageString = "Are you sure you wish to process these " & transList.Count.ToString() & " entries?"

            End If

        End If


        If canProcess Then

            ' Answering No ends the method and leaves every row as it was.
            If MessageBox.Show(messageString, "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                For Each trans As Transaction In transList

                    ' Each failure is reported at once, and its row is recorded in failedRows so
                    ' that the row is kept for correction.
                    If Not trans.Process Then

                        MessageBox.Show("Transaction with the following details has failed while processing:" & vbNewLine & vbNewLine & trans.FullDisplayString, "Processing Transaction Failure", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        transListErrors.Add(trans)
                        ' transList and transRows were filled in step, so the transaction's index
                        ' in transList finds its row.
                        failedRows.Add(transRows(transList.IndexOf(trans)))

                    End If


                Next

                'Generate summary pop-up of transactions that failed while processing
                processMessage = "The following transactions failed during processing:" & vbNewLine & vbNewLine

                ' The summary text is always built, but it is shown only when at least one
                ' transaction failed.
                For Each trans As Transaction In transListErrors

                    processMessage &= trans.FullDisplayString() & vbNewLine & "___________________________________________" & vbNewLine & vbNewLine

                Next

                If transListErrors.Count > 0 Then

                    MessageBox.Show(processMessage, "Summary Processing Errors", MessageBoxButtons.OK, MessageBoxIcon.Error)

                End If

                processMessage = String.Empty

                'Generate summary pop-up of transactions that failed because they have insufficient account info

                processMessage = "The following transactions failed because they have no collected account:" & vbNewLine & vbNewLine

                For Each control As JournalEntry In noColTransList

                    ' A date equal to Nothing and a type at the placeholder index 0 are printed as
                    ' blank values.
                    If Not control.dteTransDate.DateValue = Nothing Then
                        processMessage += "Date: " & control.dteTransDate.DateValue & vbNewLine
                    Else
                        processMessage += "Date: " & vbNewLine
                    End If

                    If control.cmbTransType.SelectedIndex = 0 Then
                        processMessage += "Transaction Type: " & vbNewLine
                    Else
                        processMessage += "Transaction Type: " & control.cmbTransType.SelectedItem.ToString & vbNewLine
                    End If

                    processMessage += "Account: " & control.account.AccountNumber & vbNewLine
                    processMessage += "Debit: " & control.curDebit.Text.ToString & vbNewLine
                    processMessage += "Credit: " & control.curCredit.Text.ToString & vbNewLine

                    processMessage += vbNewLine

                    processMessage += "___________________________________________" & vbNewLine & vbNewLine

                Next

                If noColTransList.Count > 0 Then

                    MessageBox.Show(processMessage, "Summary Transaction Errors (No Collected Account)", MessageBoxButtons.OK, MessageBoxIcon.Error)

                End If

                processMessage = String.Empty

                'Generate summary pop-up of transactions that failed due to unfilled, mandatory fields

                processMessage = "The following transactions failed due to unfilled mandatory fields:" & vbNewLine & vbNewLine

                ' A row is kept for correction only if it is in journListErrors, noColTransList or failedRows.
                ' Controls are matched by reference, and every other row in the panel is cleared.
                For Each control As JournalEntry In Me.pnlJournals.Controls

                    hasError = False

                    ' Rows with unfilled mandatory fields are described here, and the reason comes
                    ' from the row's FindError.
                    For Each control2 As JournalEntry In journListErrors

                        If control2.Equals(control) Then

                            If Not control2.dteTransDate.DateValue = Nothing Then
                                processMessage += "Date: " & control2.dteTransDate.DateValue & vbNewLine
                            Else
                                processMessage += "Date: " & vbNewLine
                            End If

                            If control2.cmbTransType.SelectedIndex = 0 Then
                                processMessage += "Transaction Type: " & vbNewLine
                            Else
                                processMessage += "Transaction Type: " & control2.cmbTransType.SelectedItem.ToString & vbNewLine
                            End If
                            processMessage += "Account: " & control2.account.AccountNumber & vbNewLine
                            processMessage += "Debit: " & control2.curDebit.Text.ToString & vbNewLine
                            processMessage += "Credit: " & control2.curCredit.Text.ToString & vbNewLine

                            processMessage += vbNewLine

                            errorMessage = control2.FindError()

                            processMessage += "Reason for error: " & vbNewLine & errorMessage


                            processMessage += vbNewLine & "___________________________________________" & vbNewLine & vbNewLine

                            hasError = True

                        End If

                    Next

                    For Each control2 As JournalEntry In noColTransList

                        If control2.Equals(control) Then
                            hasError = True
                        End If

                    Next

                    ' Rows that failed in Process are found by reference in failedRows.
                    If failedRows.Contains(control) Then
                        hasError = True
                    End If

                    If hasError = False Then

                        ' The inner loop finds the same row again by reference, so ClearAllFields
                        ' runs once, on the current row.
                        For Each control2 As JournalEntry In Me.pnlJournals.Controls

                            If control2.Equals(control) Then
                                control2.ClearAllFields()
                            End If

                        Next

                    End If

                Next

                ' This summary appears after all clearing is done, and only when some row had
                ' unfilled mandatory fields.
                If journListErrors.Count > 0 Then

                    MessageBox.Show(processMessage, "Summary Entry Errors", MessageBoxButtons.OK, MessageBoxIcon.Error)

                End If

                ' canProcess is already True on this path, so this message follows every confirmed
                ' run, even one in which some entries failed.
                If canProcess Then

                    MessageBox.Show("Processing of journal entries completed. Successful entries have been cleared.", "Processing Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

            End If

        Else

            ' Reached when there was nothing to confirm, and no row is cleared.
            hasErrors = True

        End If
    End Sub
End Class
