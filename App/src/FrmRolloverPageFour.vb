''' <summary>
''' Final page of an end-of-period rollover wizard. It posts three transactions in order and, once
''' all succeed, moves the current entity into its next period. The Next, Back and Cancel buttons
''' hand this form to a WizardController. Complete posts the EndOfPeriod's income-and-expense
''' clearing transaction, then its profit allocation transaction. It then builds a rollover journal
''' from the end-of-period balances of non-summary accounts and asks the user to confirm it. A
''' failure or a No at any step reverses the transactions already posted and leaves only Cancel
''' enabled. The EndOfPeriod given to the constructor is the shared state: each posted transaction's
''' ID is recorded on it, and it joins the entity's collection on success.
''' </summary>
Public Class FrmRolloverPageFour

#Region " Class level variables "
    ''' <summary>
    ''' Must be assigned through the WizardController property before any navigation button is
    ''' clicked, because the three handlers call it without a check.
    ''' </summary>
    Private objWizardController As WizardController
    ''' <summary>
    ''' Set only by the parameterised constructor. btnComplete_Click reads it from its first step,
    ''' so a form built with the parameterless constructor cannot complete.
    ''' </summary>
    Private objEndOfPeriod As EndOfPeriod
#End Region

#Region " New "
    ''' <summary>
    ''' Creates a new instance of frmRolloverPageFour  for use through  process 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Chains to the parameterless constructor first, so InitializeComponent runs before the
    ''' EndOfPeriod is stored.
    ''' </summary>
    Public Sub New(ByRef argEndOfPeriod As EndOfPeriod)
        Me.New()
        Me.objEndOfPeriod = argEndOfPeriod
    End Sub
#End Region

#Region " Properties "
    ''' <summary>
    ''' For storing the wizard controller object
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property WizardController() As WizardController
        Get
            Return objWizardController
        End Get
        Set(ByVal value As WizardController)
            objWizardController = value
        End Set
    End Property
#End Region


#Region " Next / Back / Cancel Buttons "
    ''' <summary>
    ''' Each navigation handler passes this form to the controller, which decides what the click
    ''' means.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Me.WizardController.Next(Me)
    End Sub

    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Me.WizardController.Back(Me)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.WizardController.Cancel(Me)
    End Sub
#End Region

#Region " Complete Button "
    ''' <summary>
    ''' Builds, but does not post, the rollover journal: one balanced pair of line items per
    ''' non-summary account with a non-zero balance. It must run before btnComplete_Click advances
    ''' the entity's period dates, because it reads the current EndOfPeriod for both the balance
    ''' date and DateMarked.
    ''' </summary>
    Private Function CreateTransaction() As Transaction
        Dim Result As New Transaction
        Dim objLineItemRolloverHeader As LineItem
        Dim objLineItemRolloverToAccount As LineItem
        Result.DateCreated = Today
        ' Marked on the closing period's end date, while DateCreated is the day the wizard runs.
        Result.DateMarked = GlobalValues.CurrentEntity.EndOfPeriod
        Result.IsProductOfReversal = False
        Result.Memo = "End of period rollover: rollover of other accounts"
        Result.Type = TransactionType.GeneralJournal
        Result.PaymentReceiptJournalType = "Neither"
        Result.AdditionalInfoType = AdditionalInfoType.EndOfPeriodProcessing
        Me.prbProgress.Value = 0
        Me.prbProgress.Visible = True
        Me.lblProgressInfo.Text = "Preparing final rollover transaction..."
        Me.lblProgressInfo.Visible = True

        Dim ProgressCounter As Decimal = 0
        ' Step size for a bar running from 0 to 100. For example, 8 accounts give 12.5 per
        ' account. Summary accounts count too, since the bar advances on every account.
        Dim ProgressIncscounter As Decimal = Decimal.Divide(100, GlobalValues.CurrentEntity.AccountCollection.Items.Count)

        For Each objAcc As Account In GlobalValues.CurrentEntity.AccountCollection.Items
            ' Summary accounts add no line items but still move the progress bar.
            If Not objAcc.IsSummary Then

                ' Balance as at the end date of the closing period; its sign picks the debit or
                ' credit side below.
                Dim Value As Decimal = objAcc.BalanceOn(GlobalValues.CurrentEntity.EndOfPeriod, True)

                ' A missing roll-to account number is filled in on the account object itself, even
                ' when its balance is zero, so the choice is stored when the entity is saved after
                ' success. Types other than the five listed leave it blank.
                If objAcc.RollToAccountNumber Is Nothing OrElse objAcc.RollToAccountNumber.Trim.Length = 0 Then
                    ' setup roll to account
                    Select Case objAcc.Type
                        Case AccountType.Asset, AccountType.Liability, AccountType.Equity
                            ' If the account is an asset, liability or equity type account
                            ' then the balance as at the end of period is rolled
                            ' to the same account in the new period.
                            objAcc.RollToAccountNumber = objAcc.Number
                        Case AccountType.Income, AccountType.Expense
                            ' Profit or loss type accounts roll to the profit and loss reference account.
                            objAcc.RollToAccountNumber = CType(GlobalValues.CurrentEntity.AccountReferences("PRFLOSS"), String)
                    End Select
                End If
                ' Zero balances add no lines. Negative balances are made positive with Math.Abs
                ' and the two sides swapped.
                If Value <> 0 Then
                    Select Case objAcc.Type
                        ' Each pair has equal amounts on opposite sides, so the journal stays
                        ' balanced. Asset and Expense credit the account on a positive
                        ' balance. Liability, Equity and Income debit it. Example: a bank
                        ' balance of -250 gives debit 250 to the bank and credit 250 to the
                        ' roll-to account.
                        Case AccountType.Asset
                            If Value > 0 Then
                                ' The first line of each pair posts to the account itself, the
                                ' second to its roll-to account. Example: an income account with
                                ' balance 1200 rolling to the PRFLOSS account gets a debit of
                                ' 1200, and that account gets a credit of 1200. For asset,
                                ' liability and equity accounts the roll-to number defaults to the
                                ' account's own number, so both lines can hit the same account.
                                objLineItemRolloverHeader = New LineItem(objAcc.Number, Value, LineItemType.Credit, Nothing, "", "", False, False)
                                objLineItemRolloverToAccount = New LineItem(objAcc.RollToAccountNumber, Value, LineItemType.Debit, Nothing, "", "", False, False)
                            Else
                                Value = Math.Abs(Value)
                                objLineItemRolloverHeader = New LineItem(objAcc.Number, Value, LineItemType.Debit, Nothing, "", "", False, False)
                                objLineItemRolloverToAccount = New LineItem(objAcc.RollToAccountNumber, Value, LineItemType.Credit, Nothing, "", "", False, False)
                            End If

                        Case AccountType.Liability
                            If Value > 0 Then
                                objLineItemRolloverHeader = New LineItem(objAcc.Number, Value, LineItemType.Debit, Nothing, "", "", False, False)
                                objLineItemRolloverToAccount = New LineItem(objAcc.RollToAccountNumber, Value, LineItemType.Credit, Nothing, "", "", False, False)
                            Else
                                Value = Math.Abs(Value)
                                objLineItemRolloverHeader = New LineItem(objAcc.Number, Value, LineItemType.Credit, Nothing, "", "", False, False)
                                objLineItemRolloverToAccount = New LineItem(objAcc.RollToAccountNumber, Value, LineItemType.Debit, Nothing, "", "", False, False)
                            End If

                        Case AccountType.Equity
                            If Value > 0 Then
                                objLineItemRolloverHeader = New LineItem(objAcc.Number, Value, LineItemType.Debit, Nothing, "", "", False, False)
                                objLineItemRolloverToAccount = New LineItem(objAcc.RollToAccountNumber, Value, LineItemType.Credit, Nothing, "", "", False, False)
                            Else
                                Value = Math.Abs(Value)
                                objLineItemRolloverHeader = New LineItem(objAcc.Number, Value, LineItemType.Credit, Nothing, "", "", False, False)
                                objLineItemRolloverToAccount = New LineItem(objAcc.RollToAccountNumber, Value, LineItemType.Debit, Nothing, "", "", False, False)
                            End If

                        Case AccountType.Income
                            If Value > 0 Then
                                objLineItemRolloverHeader = New LineItem(objAcc.Number, Value, LineItemType.Debit, Nothing, "", "", False, False)
                                objLineItemRolloverToAccount = New LineItem(objAcc.RollToAccountNumber, Value, LineItemType.Credit, Nothing, "", "", False, False)
                            Else
                                Value = Math.Abs(Value)
                                objLineItemRolloverHeader = New LineItem(objAcc.Number, Value, LineItemType.Credit, Nothing, "", "", False, False)
                                objLineItemRolloverToAccount = New LineItem(objAcc.RollToAccountNumber, Value, LineItemType.Debit, Nothing, "", "", False, False)
                            End If

                        Case AccountType.Expense
                            If Value > 0 Then
                                objLineItemRolloverHeader = New LineItem(objAcc.Number, Value, LineItemType.Credit, Nothing, "", "", False, False)
                                objLineItemRolloverToAccount = New LineItem(objAcc.RollToAccountNumber, Value, LineItemType.Debit, Nothing, "", "", False, False)
                            Else
                                Value = Math.Abs(Value)
                                objLineItemRolloverHeader = New LineItem(objAcc.Number, Value, LineItemType.Debit, Nothing, "", "", False, False)
                                objLineItemRolloverToAccount = New LineItem(objAcc.RollToAccountNumber, Value, LineItemType.Credit, Nothing, "", "", False, False)
                            End If
                    End Select

                    ' Both lines stay Nothing when the account type matched no case, so nothing is
                    ' added. Resetting them afterwards stops a later unmatched account from adding
                    ' the previous pair again.
                    If objLineItemRolloverHeader IsNot Nothing AndAlso objLineItemRolloverToAccount IsNot Nothing Then
                        Result.LineItems.Add(objLineItemRolloverHeader)
                        Result.LineItems.Add(objLineItemRolloverToAccount)
                        objLineItemRolloverHeader = Nothing
                        objLineItemRolloverToAccount = Nothing

                    End If

                End If
            End If
            ' The bar shows the count reached before this account. With 8 accounts it reads 0, 12,
            ' 25 … 88, because Convert.ToInt32 rounds halves to the even integer.
            Me.prbProgress.Value = Convert.ToInt32(ProgressCounter)
            Me.lblProgressInfo.Text = objAcc.ToString
            Me.prbProgress.Refresh()
            Me.lblProgressInfo.Refresh()
            ' Lets the bar and label repaint during a long loop. Clicks processed here find the
            ' buttons disabled, and closing is refused.
            System.Windows.Forms.Application.DoEvents()
            ProgressCounter += ProgressIncscounter
        Next

        Me.prbProgress.Visible = False
        Me.lblProgressInfo.Visible = False
        Me.prbProgress.Refresh()
        Me.lblProgressInfo.Refresh()
        System.Windows.Forms.Application.DoEvents()


        Return Result
    End Function

    Private Sub btnComplete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnComplete.Click
        ' These buttons stay disabled while posting runs. A failure exit below enables Cancel
        ' again. Only full success enables Finish.
        Me.btnBack.Enabled = False
        Me.btnCancel.Enabled = False
        Me.btnComplete.Enabled = False
        Me.btnNext.Enabled = False

        ' Each transaction is flagged as year-end before Process is called on it.
        Me.objEndOfPeriod.IncomeAndExpenseClearingTransaction.IsYearEndTransaction = True
        If Me.objEndOfPeriod.IncomeAndExpenseClearingTransaction.Process Then
            ' The ID is read only after Process succeeds.
            Me.objEndOfPeriod.TransactionIDIncomeAndExpenseClearing = Me.objEndOfPeriod.IncomeAndExpenseClearingTransaction.ID
            Me.lblInfoOne.Text = "1 - Income and expenses cleared. Success."
            Me.lblInfoOne.Visible = True
        Else
            Me.lblInfoOne.Text = "1 - Income and expenses could not be cleared. Failed."
            Me.lblInfoOne.Visible = True
            System.Windows.Forms.MessageBox.Show("Income and expense clearing transaction could not be posted.", "Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.btnCancel.Enabled = True
            Exit Sub
        End If
        System.Windows.Forms.Application.DoEvents()


        Me.objEndOfPeriod.ProfitAllocationTransaction.IsYearEndTransaction = True
        If Me.objEndOfPeriod.ProfitAllocationTransaction.Process Then
            Me.objEndOfPeriod.TransactionIDProfitAllocation = Me.objEndOfPeriod.ProfitAllocationTransaction.ID
            Me.lblInfoTwo.Text = "2 - Profits allocated. Success."
            Me.lblInfoTwo.Visible = True
        Else
            Me.lblInfoTwo.Text = "2 - Profit allocation not processed. Failed."
            Me.lblInfoTwo.Visible = True
            ' Only the clearing transaction has been posted at this point, so it is the only one
            ' reversed.
            Me.objEndOfPeriod.IncomeAndExpenseClearingTransaction.Reverse(True)
            System.Windows.Forms.MessageBox.Show("Profit allocation transaction could not be posted." & vbCrLf & vbCrLf & "Income and expense clearing reversed.", "Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.btnCancel.Enabled = True
            Exit Sub
        End If
        System.Windows.Forms.Application.DoEvents()


        Me.lblInfoThree.Text = "3 - Creating final rollover transaction, please wait."
        Me.lblInfoThree.Visible = True
        ' The Finally below puts the arrow cursor back on every exit from the Try, including the
        ' Exit Sub paths.
        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
        Try
            Dim objTransaction As Transaction = CreateTransaction()
            objTransaction.IsYearEndTransaction = True

            Dim TransactionDisplayString As String = objTransaction.FullDisplayString
            Dim AbortProcessing As Boolean = False
            ' Fewer than 30 line items, which is at most 14 accounts at two lines each, fit in a
            ' message box. Larger journals are shown in a FrmTransaction dialog instead.
            If objTransaction.LineItems.Items.Count < 30 Then

                If System.Windows.Forms.MessageBox.Show("The following transaction has been created to finalise rollover of accounts to the new period" & vbCrLf & vbCrLf & TransactionDisplayString & vbCrLf & vbCrLf & "Continue?", "Process final rollover", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    AbortProcessing = True
                End If
            Else
                Dim frm As New FrmTransaction("The following transaction has been created to finalise rollover of accounts to the new period:", objTransaction, "Continue with processing?", MessageBoxButtons.YesNo)
                If frm.ShowDialog = Windows.Forms.DialogResult.Yes Then
                    AbortProcessing = True
                End If
            End If
            ' AbortProcessing is True only when the user answered Yes, and only then is the
            ' rollover journal posted.
            If AbortProcessing Then
                If objTransaction.Process Then
                    Me.objEndOfPeriod.RolloverOfOthersTransaction = objTransaction
                    Me.objEndOfPeriod.TransactionIDRolloverOfOthers = Me.objEndOfPeriod.RolloverOfOthersTransaction.ID
                    Me.lblInfoThree.Text = "3 - Rollover completed. Success."
                    Me.lblInfoThree.Visible = True
                Else
                    Me.lblInfoThree.Text = "3 - Rollover could not be processed. Failed."
                    Me.lblInfoThree.Visible = True
                    ' Reversal runs in the opposite order of posting: profit allocation first,
                    ' then the clearing transaction.
                    Me.objEndOfPeriod.ProfitAllocationTransaction.Reverse(True)
                    Me.objEndOfPeriod.IncomeAndExpenseClearingTransaction.Reverse(True)
                    System.Windows.Forms.MessageBox.Show("Rollover transction could not be posted." & vbCrLf & vbCrLf & "Income and expense clearing reversed. Profit allocation reversed.", "Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.btnCancel.Enabled = True
                    Exit Sub
                End If
            Else


                ' A No answer also reverses both earlier transactions, so nothing from this run
                ' stays posted.
                Me.lblInfoThree.Text = "3 - Rollover not processed. "
                Me.lblInfoThree.Visible = True
                Me.objEndOfPeriod.ProfitAllocationTransaction.Reverse(True)
                Me.objEndOfPeriod.IncomeAndExpenseClearingTransaction.Reverse(True)
                System.Windows.Forms.MessageBox.Show("Rollover transction was not posted." & vbCrLf & vbCrLf & "Income and expense clearing reversed. Profit allocation reversed.", "Not Posted", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.btnCancel.Enabled = True
                Exit Sub

            End If
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
            Throw ex
        Finally
            Me.Cursor = Cursors.Arrow
        End Try

        ' Reached only after all three transactions have posted. The EndOfPeriod is recorded and
        ' the entity's period dates move forward before saving, so the save includes the new dates
        ' and any roll-to numbers set in CreateTransaction.
        GlobalValues.CurrentEntity.EndOfPeriodCollection.Add(Me.objEndOfPeriod)
        GlobalValues.CurrentEntity.StartOfPeriod = Me.objEndOfPeriod.StartDateOfNextPeriod
        GlobalValues.CurrentEntity.EndOfPeriod = Me.objEndOfPeriod.EndDateOfNextPeriod

        Controller.SaveCurrentEntity(False)

        System.Windows.Forms.MessageBox.Show("Rollover has been completed successfully, please click on Finish to close the wizard.", "Rollover complete", MessageBoxButtons.OK, MessageBoxIcon.Information)


        ' Only Finish stays enabled, which also lets the FormClosing check allow the window to
        ' close.
        Me.btnBack.Enabled = False
        Me.btnCancel.Enabled = False
        Me.btnComplete.Enabled = False
        Me.btnNext.Enabled = True
    End Sub
#End Region

#Region " Form Closing "
    Private Sub FrmRolloverPageFour_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused while both Finish and Cancel are disabled. That holds only while
        ' posting runs, so the window cannot close part-way through.
        If Not Me.btnNext.Enabled AndAlso Not Me.btnCancel.Enabled Then e.Cancel = True
    End Sub
#End Region


    ''' <summary>
    ''' Hands this form and the rollovers help page name to Utilities.CascadeHelp when the form
    ''' loads.
    ''' </summary>
    Private Sub FrmRolloverPageFour_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "Rollovers.htm")

    End Sub
End Class
