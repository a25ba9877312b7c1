' Backs a general-journal entry panel that collects a date, a journal type, an account, an
' optional investor, asset and consumption tax, and one debit or credit amount, then turns them
' into a balanced Transaction against a given bank account. Load puts a placeholder at index 0 of
' each combo, and every later check treats index 0 as nothing chosen. ClearAllFields resets to
' that state, and CheckControlChanged reports any change from it. CheckMandatoryFields decides
' whether the entry is complete, and FindError explains why it is not. ProcessLines builds the
' lines and posts them with Transaction.Process, while CreateTransaction builds the same lines
' with reconcile flags and returns the unposted Transaction.
Imports AssetHelper

Public Class JournalEntry

    Private enuJournalType As JournalType

#Region "Delegate's objects"

    ''' <summary>
    ''' Raised from curDebit_TextChanged on each change of the debit text, whether typed or set by
    ''' code such as curCredit_KeyPress or ClearAllFields.
    ''' </summary>
    Public Event DebitChange()
    ''' <summary>
    ''' Raised from curCredit_TextChanged on each change of the credit text, including the zero
    ''' written by curDebit_KeyPress.
    ''' </summary>
    Public Event CreditChange()

#End Region
    ''' <summary>
    ''' Each combo gets a placeholder string at index 0 before its real items. SelectedIndex 0
    ''' therefore means no choice, and TypeOf tests on SelectedItem tell a real object from the
    ''' placeholder text.
    ''' </summary>
    Private Sub JournalEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'clear and load combobox items
        cmbTransType.Items.Clear()
        cmbTransType.Items.Add("-- Type --")
        ' Enum.GetNames returns the names ordered by value, so item i+1 holds the name of the i-th
        ' JournalType value. The SelectedIndex - 1 comparisons elsewhere depend on the enum values
        ' running 0, 1, 2 in that order.
        cmbTransType.Items.AddRange(System.Enum.GetNames(GetType(JournalType)))
        cmbTransType.SelectedIndex = 0

        cmbInvestor.Items.Clear()
        cmbInvestor.Items.Add("-- Investor --")
        Dim objInvestor As BusinessCard
        ' The combo holds the BusinessCard objects themselves, so ProcessLines and
        ' CreateTransaction read the ID straight from SelectedItem.
        For Each objInvestor In GlobalValues.CurrentEntity.BusinessCardCollection.InvestorsOnly
            cmbInvestor.Items.Add(objInvestor)
        Next
        cmbInvestor.SelectedIndex = 0

        cmbTax.Items.Clear()
        cmbTax.Items.Add("-- Tax --")
        Dim objTax As ConsumptionTax
        ' Holds ConsumptionTax objects, which CheckTax and the line builders read for their rates
        ' and account numbers.
        For Each objTax In GlobalValues.CurrentEntity.ConsumptionTaxCollection.Items
            cmbTax.Items.Add(objTax)
        Next
        cmbTax.SelectedIndex = 0

        cmbAsset.Items.Clear()
        cmbAsset.Items.Add("-- Asset --")
        ' Assets are listed as of the day the panel loads, not the entered transaction date.
        ' The assets are sorted here, so the placeholder stays at index 0.
        Dim arrAssets As Object() = GetAssetList(Today).ToArray()
        ' Compares by GetItemText, so the order matches the text the combo displays for each
        ' asset.
        Array.Sort(arrAssets, Function(x As Object, y As Object) String.Compare(cmbAsset.GetItemText(x), cmbAsset.GetItemText(y), StringComparison.CurrentCulture))
        cmbAsset.Items.AddRange(arrAssets)
        cmbAsset.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Any key typed in the credit field resets the debit field to a formatted zero, so normally
    ''' only one side holds an amount. CheckMandatoryFields still accepts an entry with either side
    ''' non-zero.
    ''' </summary>
    Private Sub curCredit_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles curCredit.KeyPress
        curDebit.Text = FormatAsLocalCurrency(0, 2)
    End Sub

    ''' <summary>
    ''' Mirror of curCredit_KeyPress: typing a debit zeroes the credit.
    ''' </summary>
    Private Sub curDebit_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles curDebit.KeyPress
        curCredit.Text = FormatAsLocalCurrency(0, 2)
    End Sub

    ''' <summary>
    ''' The event is raised before the credit field's decimal places are set, so listeners see the
    ''' new debit text first.
    ''' </summary>
    Private Sub curDebit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles curDebit.TextChanged
        RaiseEvent DebitChange()
        curCredit.DecimalPlaces = 2
    End Sub

    Private Sub curCredit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles curCredit.TextChanged
        RaiseEvent CreditChange()
        curDebit.DecimalPlaces = 2
    End Sub

    ''' <summary>
    ''' Puts every control back to the state CheckControlChanged reports as unchanged. Moving the
    ''' type to index 0 fires cmbTransType_SelectedIndexChanged when it was elsewhere. The two
    ''' amount assignments raise DebitChange and CreditChange through TextChanged when the text
    ''' actually changes.
    ''' </summary>
    Public Sub ClearAllFields()
        'Remove previous linked account in account control
        dteTransDate.DateValue = Nothing
        cmbAsset.SelectedIndex = 0
        cmbInvestor.SelectedIndex = 0
        cmbTax.SelectedIndex = 0
        cmbTransType.SelectedIndex = 0

        txtMemo.Text = Nothing
        account.Account = Nothing
        curCredit.Text = FormatAsLocalCurrency(0, 2)
        curDebit.Text = FormatAsLocalCurrency(0, 2)

        chkReconcile.Checked = False
    End Sub

    ''' <summary>
    ''' Returns True at the first field found to differ from the ClearAllFields state, checked in a
    ''' fixed order, and False only when none differs. Amounts count only when non-zero, so a typed
    ''' 0.00 still reads as unchanged.
    ''' </summary>
    Public Function CheckControlChanged() As Boolean
        Dim booReturn As Boolean = False

        If dteTransDate.DateValue <> Nothing Then
            booReturn = True
            Return booReturn
        End If

        If cmbTransType.SelectedIndex <> 0 Then
            booReturn = True
            Return booReturn
        End If

        If cmbInvestor.SelectedIndex <> 0 Then
            booReturn = True
            Return booReturn
        End If

        If cmbAsset.SelectedIndex <> 0 Then
            booReturn = True
            Return booReturn
        End If

        If txtMemo.Text <> "" Then
            booReturn = True
            Return booReturn
        End If

        If account.Account IsNot Nothing Then
            booReturn = True
            Return booReturn
        End If

        If chkReconcile.Checked = True Then
            booReturn = True
            Return booReturn
        End If

        If cmbTax.SelectedIndex <> 0 Then
            booReturn = True
            Return booReturn
        End If

        ' Converting to Double is used only for the zero test. The amount itself is never taken
        ' from this converted value.
        If Convert.ToDouble(curDebit.DecimalValue) <> 0 Then
            booReturn = True
            Return booReturn
        End If

        If Convert.ToDouble(curCredit.DecimalValue) <> 0 Then
            booReturn = True
            Return booReturn
        End If

        Return booReturn

    End Function

    ''' <summary>
    ''' Complete means a non-zero amount on either side plus a date, a real type and an account.
    ''' Investor, asset, tax, memo and reconcile are optional. FindError tests the same four
    ''' conditions, so the two should be changed together.
    ''' </summary>
    Public Function CheckMandatoryFields() As Boolean
        Dim booComplete As Boolean = False


        ' The Or and And here are not short-circuiting, so every condition is evaluated.
        If Convert.ToDouble(curDebit.DecimalValue) <> 0 Or Convert.ToDouble(curCredit.DecimalValue) <> 0 Then
            If dteTransDate.DateValue <> Nothing And _
                cmbTransType.SelectedIndex <> 0 And _
                account.Account IsNot Nothing Then
                booComplete = True
            End If
        End If

        Return booComplete
    End Function

    ''' <summary>
    ''' Builds the reason text for CreateTransaction's error box. It starts with a line break and
    ''' adds one dash-prefixed line for each failed condition. When all conditions pass, it returns
    ''' only the leading line break.
    ''' </summary>
    Public Function FindError() As String
        Dim stReturn As String = vbCrLf

        If dteTransDate.DateValue = Nothing Then
            stReturn &= "- Date has not been entered" & vbCrLf
        End If
        If cmbTransType.SelectedIndex = 0 Then
            stReturn &= "- Transaction type not selected" & vbCrLf
        End If
        If account.Account Is Nothing Then
            stReturn &= "- Account has not been chosen" & vbCrLf
        End If
        If Convert.ToDouble(curDebit.DecimalValue) = 0 And Convert.ToDouble(curCredit.DecimalValue) = 0 Then
            stReturn &= "- Neither debit nor credit fields have been filled" & vbCrLf
        End If
        Return stReturn
    End Function

    ''' <summary>
    ''' Keeps the tax choice consistent with the type. Neither (a general journal) takes no tax, and Sale keeps
    ''' only a tax whose InputCreditPercent is 100. The count guard only matters before Load has
    ''' added the placeholders.
    ''' </summary>
    Public Sub CheckTax()
        If cmbTax.Items.Count < 1 Then Exit Sub
        ' SelectedIndex - 1 turns the combo position back into a JournalType value by skipping the
        ' placeholder. The placeholder itself gives -1.
        If cmbTransType.SelectedIndex - 1 = JournalType.Neither Then
            cmbTax.SelectedIndex = 0
            cmbTax.Enabled = False
        Else
            cmbTax.Enabled = True
        End If
        If cmbTransType.SelectedIndex - 1 = JournalType.Sale Then
            If TypeOf cmbTax.SelectedItem Is ConsumptionTax Then
                If DirectCast(cmbTax.SelectedItem, ConsumptionTax).InputCreditPercent <> 100 Then cmbTax.SelectedIndex = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' CheckTax runs first, so the tax combo matches the new type before the account picker is
    ''' narrowed.
    ''' </summary>
    Private Sub cmbTransType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTransType.SelectedIndexChanged
        CheckTax()
        If cmbTransType.SelectedIndex <> 0 Then
            ' Select Case True runs the first Case whose comparison holds. With the placeholder
            ' selected, or a value matching none of the three, the filter keeps its previous
            ' setting.
            Select Case True
                Case JournalType.Purchase = cmbTransType.SelectedIndex - 1
                    account.Filter = AccountPickerFilter.Expense
                Case JournalType.Sale = cmbTransType.SelectedIndex - 1
                    account.Filter = AccountPickerFilter.Income
                Case JournalType.Neither = cmbTransType.SelectedIndex - 1
                    account.Filter = AccountPickerFilter.None
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Builds a general-journal Transaction from the fields against the bank account's GL number
    ''' and posts it. It returns "Success", the tax error text, or a processing failure message. It
    ''' runs no mandatory check itself, so date, type, account and amount must already be valid. The
    ''' amount is the debit when non-zero, otherwise the credit. With a tax chosen, the journal type
    ''' sets the line directions, not which field held the amount.
    ''' </summary>
    Public Function ProcessLines(ByVal objBankAccount As BankAccount) As String
        Dim blnAccountFlag As Boolean = True
        Dim lineAmount As Decimal
        Dim bankAmount As Decimal
        Dim objTransaction As Transaction
        ' DateCreated is the day of entry, while DateMarked is the transaction date the user
        ' entered.
        objTransaction = New Transaction
        objTransaction.DateCreated = Today
        objTransaction.DateMarked = dteTransDate.DateValue
        objTransaction.Memo = txtMemo.Text
        objTransaction.Type = TransactionType.GeneralJournal
        ' Stores the selected text, which for a real choice is a JournalType name.
        objTransaction.PaymentReceiptJournalType = Convert.ToString(cmbTransType.SelectedItem)
        Dim strAssetID As String = ""
        Dim strBusinessCardID As String = ""
        Dim objLineItemAC As LineItem
        Dim objLineItemBA As LineItem
        If TypeOf cmbAsset.SelectedItem Is Asset Then
            strAssetID = CType(cmbAsset.SelectedItem, Asset).ID
        End If
        ' The placeholder string fails the TypeOf test, so with no investor the ID stays empty.
        ' The ID goes on the user lines but never on the generated tax lines.
        If TypeOf cmbInvestor.SelectedItem Is BusinessCard Then
            strBusinessCardID = CType(cmbInvestor.SelectedItem, BusinessCard).ID
        End If
        If Convert.ToDouble(curDebit.DecimalValue) <> 0 Then
            lineAmount = curDebit.DecimalValue
        Else
            lineAmount = curCredit.DecimalValue
        End If

        Dim strBankAccountNumber As String = objBankAccount.GLAccountNumber

        ' Applies to every tax, whatever the type. If the chosen tax's CollectedAccountNumber
        ' resolves to no account, a message box is shown and an error string returned before any
        ' line is built.
        If TypeOf cmbTax.SelectedItem Is ConsumptionTax Then
            If GlobalValues.CurrentEntity.AccountCollection.GetAccount(CType(cmbTax.SelectedItem, ConsumptionTax).CollectedAccountNumber) Is Nothing Then
                MessageBox.Show("One of the lines of this Sale type General Journal has been assigned with the tax: " & CType(cmbTax.SelectedItem, ConsumptionTax).ToString & vbCrLf & vbCrLf & "This Tax does not have a Collected Account assigned." & vbCrLf & vbCrLf & "Please either assign a Collected Account for this Tax, or choose another Tax.", "No Collected Account.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return "The selected tax does not have a Collected Account assigned."
            End If
        Else
            ' Without a tax, the per-type logic is skipped and the simple two-line path below is
            ' used.
            blnAccountFlag = False
        End If
        If blnAccountFlag = True Then

            ' The placeholder text is not a JournalType name, and Enum.Parse throws on it, so a
            ' real type must be selected when a tax is.
            Select Case CType(System.Enum.Parse(GetType(JournalType), cmbTransType.SelectedItem), JournalType)
                Case JournalType.Neither
                    ' With an asset selected, this branch adds no lines, and the same holds in the
                    ' Sale and Purchase branches.
                    If Not TypeOf cmbAsset.SelectedItem Is Asset Then

                        ' With a tax, a general journal credits the account and debits the bank
                        ' for the full amount, and adds no tax line.
                        objLineItemAC = New LineItem(account.Account.Number, lineAmount, LineItemType.Credit, Nothing, strBusinessCardID, "", False, False) '2 & fix
                        objLineItemBA = New LineItem(strBankAccountNumber, lineAmount, LineItemType.Debit, Nothing, strBusinessCardID, "", False, False) ' 1 & fix

                        objTransaction.AddLineItem(objLineItemAC)
                        objTransaction.AddLineItem(objLineItemBA)

                    End If

                ' Sale treats the entered amount as tax-inclusive and splits it into net and tax.
                Case JournalType.Sale
                    Dim objConTax As ConsumptionTax
                    If TypeOf cmbTax.SelectedItem Is ConsumptionTax Then
                        objConTax = CType(cmbTax.SelectedItem, ConsumptionTax)
                    End If
                    Dim strTaxCode As String
                    strTaxCode = ""
                    Dim taxAmount As Decimal
                    Dim cr2Amount As Decimal
                    If objConTax IsNot Nothing Then
                        ' Divides out the rate to get the net. For example, 110 at 10% gives a net
                        ' of 100.
                        cr2Amount = lineAmount / (1 + objConTax.Percentage / 100)
                        ' Only the tax is rounded, and the net is what remains, so net plus tax
                        ' always equals the entered amount. For example, 100 at 15% gives an
                        ' unrounded net of 86.9565…, a tax of 13.04 and a net of 86.96.
                        taxAmount = Decimal.Round(lineAmount - cr2Amount, 2)
                        lineAmount -= taxAmount
                        ' bankAmount equals the entered gross amount again.
                        bankAmount = taxAmount + lineAmount
                        strTaxCode = objConTax.ID
                    End If

                    If Not TypeOf cmbAsset.SelectedItem Is Asset Then

                        objLineItemAC = New LineItem(account.Account.Number, lineAmount, LineItemType.Credit, Nothing, strBusinessCardID, "", False, False) ' 2 & c-tax
                        objLineItemAC.TaxID = strTaxCode
                        ' The bank is debited the gross, the account is credited the net with the
                        ' tax ID, and the tax is credited below, so the two sides match: 110 = 100
                        ' + 10.
                        objLineItemBA = New LineItem(strBankAccountNumber, bankAmount, LineItemType.Debit, Nothing, strBusinessCardID, "", False, False) ' 1 & amount w/ tax
                        objTransaction.AddLineItem(objLineItemAC)
                        objTransaction.AddLineItem(objLineItemBA)


                        If taxAmount <> Nothing Then
                            Dim objLineItemTax As LineItem '3   & tax & not shown = True
                            objLineItemTax = New LineItem(objConTax.CollectedAccountNumber, taxAmount, LineItemType.Credit, Nothing, "", "", True, False)
                            objLineItemTax.AutoGeneratedTax = True
                            objTransaction.AddLineItem(objLineItemTax)
                        End If
                    End If

                ' Purchase splits the gross into a net cost, a claimable tax part and a
                ' non-claimable tax part.
                Case JournalType.Purchase
                    Dim strCurrentTaxCode As String
                    strCurrentTaxCode = ""
                    Dim cr1CurrentAmount As Decimal
                    Dim cr2CurrentAmount As Decimal
                    Dim purchaseCurrentAmount As Decimal
                    Dim objConCurrentTax As ConsumptionTax
                    If TypeOf cmbTax.SelectedItem Is ConsumptionTax Then
                        objConCurrentTax = CType(cmbTax.SelectedItem, ConsumptionTax)
                    End If
                    If objConCurrentTax IsNot Nothing Then
                        ' cr1 is the tax inside the gross, rounded to cents. For example, 110 at
                        ' 10% gives 10.
                        cr1CurrentAmount = lineAmount - (lineAmount / (1 + objConCurrentTax.Percentage / 100))
                        cr1CurrentAmount = Decimal.Round(cr1CurrentAmount, 2)
                        ' cr2 is the claimable share of that tax, by InputCreditPercent, rounded
                        ' separately. With 50%, it is 5.
                        cr2CurrentAmount = Decimal.Round(cr1CurrentAmount * (objConCurrentTax.InputCreditPercent / 100), 2)
                        ' The rest of the tax, 5 in the example, becomes a debit to the tax's
                        ' expense account.
                        purchaseCurrentAmount = cr1CurrentAmount - cr2CurrentAmount
                        lineAmount -= cr1CurrentAmount
                        ' lineAmount is now the net 100, and bankAmount is the gross 110 again.
                        bankAmount = lineAmount + cr1CurrentAmount
                        strCurrentTaxCode = objConCurrentTax.ID
                    End If

                    If Not TypeOf cmbAsset.SelectedItem Is Asset Then

                        ' Here objLineItemAC holds the bank line and objLineItemBA the account
                        ' line, the reverse of the Sale branch. The bank is credited the gross,
                        ' and the debits below add up to it: 110 = 100 + 5 + 5.
                        objLineItemAC = New LineItem(strBankAccountNumber, bankAmount, LineItemType.Credit, Nothing, strBusinessCardID, "", False, False)
                        objLineItemBA = New LineItem(account.Account.Number, lineAmount, LineItemType.Debit, Nothing, strBusinessCardID, "", False, False)

                        objLineItemBA.TaxID = strCurrentTaxCode
                        ' A zero part gets no line. For example, an InputCreditPercent of 0 gives
                        ' a cr2 of 0, and the whole tax goes to the expense line. The tax lines
                        ' are added before the bank and account lines.
                        If Not cr2CurrentAmount = 0 Then
                            Dim objLineItemCR2 As LineItem
                            objLineItemCR2 = New LineItem(objConCurrentTax.PaidAccountNumber, cr2CurrentAmount, LineItemType.Debit, Nothing, "", "", True, False)
                            objLineItemCR2.AutoGeneratedTax = True
                            objTransaction.AddLineItem(objLineItemCR2)
                        End If

                        If Not purchaseCurrentAmount = 0 Then
                            Dim objLineItemPurchase As LineItem '3i & tax & not shown = True
                            objLineItemPurchase = New LineItem(objConCurrentTax.ExpenseAccountNumber, purchaseCurrentAmount, LineItemType.Debit, Nothing, "", "", True, False)
                            objTransaction.AddLineItem(objLineItemPurchase)
                        End If
                        objTransaction.AddLineItem(objLineItemAC)
                        objTransaction.AddLineItem(objLineItemBA)
                    End If
            End Select
        Else
            ' On the no-tax path, the direction follows the non-zero field, with debit first. A
            ' debit posts to the account as a debit against a bank credit, and a credit posts the
            ' other way. These lines go straight into LineItems rather than through AddLineItem.
            If Convert.ToDouble(curDebit.DecimalValue) <> 0 Then
                objLineItemAC = New LineItem(account.AccountNumber, curDebit.DecimalValue, LineItemType.Debit, Nothing, strBusinessCardID, "", False, False)
                objLineItemBA = New LineItem(strBankAccountNumber, curDebit.DecimalValue, LineItemType.Credit, Nothing, strBusinessCardID, "", False, False)
            Else
                objLineItemAC = New LineItem(account.AccountNumber, curCredit.DecimalValue, LineItemType.Credit, Nothing, strBusinessCardID, "", False, False)
                objLineItemBA = New LineItem(strBankAccountNumber, curCredit.DecimalValue, LineItemType.Debit, Nothing, strBusinessCardID, "", False, False)
            End If
            objTransaction.LineItems.Add(objLineItemAC)
            objTransaction.LineItems.Add(objLineItemBA)
        End If


        ' Nothing is posted before this call. A False result is reported only with a fixed
        ' message.
        If objTransaction.Process() = False Then
            Return "Processing of line items failed."
        End If
        Return "Success"
    End Function

    ''' <summary>
    ''' Builds the same lines as ProcessLines, copies chkReconcile onto them, and returns the
    ''' Transaction without calling Process. It returns Nothing after an error box when mandatory
    ''' fields are missing. When the tax's collected account is missing, it returns a Transaction
    ''' with its header set and no line items, so Nothing alone does not mark every failed entry.
    ''' </summary>
    Public Function CreateTransaction(ByVal objBankAccount As BankAccount) As Transaction
        Dim blnAccountFlag As Boolean = True

        Dim objTransaction As New Transaction
        If CheckMandatoryFields() Then
            Dim lineAmount As Decimal
            Dim bankAmount As Decimal

            objTransaction.DateCreated = Today
            objTransaction.DateMarked = dteTransDate.DateValue
            objTransaction.Memo = txtMemo.Text
            objTransaction.Type = TransactionType.GeneralJournal
            objTransaction.PaymentReceiptJournalType = Convert.ToString(cmbTransType.SelectedItem)

            Dim strAssetID As String = ""
            Dim strBusinessCardID As String = ""
            Dim objLineItemAC As LineItem
            Dim objLineItemBA As LineItem
            If TypeOf cmbAsset.SelectedItem Is Asset Then
                strAssetID = CType(cmbAsset.SelectedItem, Asset).ID
            End If
            If TypeOf cmbInvestor.SelectedItem Is BusinessCard Then
                strBusinessCardID = CType(cmbInvestor.SelectedItem, BusinessCard).ID
            End If

            If Convert.ToDouble(curDebit.DecimalValue) <> 0 Then
                lineAmount = curDebit.DecimalValue
            Else
                lineAmount = curCredit.DecimalValue
            End If

            Dim strBankAccountNumber As String = objBankAccount.GLAccountNumber

            ' Same collected-account check as in ProcessLines, but the message also lists the
            ' entry's date, type, account and both amounts.
            If TypeOf cmbTax.SelectedItem Is ConsumptionTax Then
                If GlobalValues.CurrentEntity.AccountCollection.GetAccount(CType(cmbTax.SelectedItem, ConsumptionTax).CollectedAccountNumber) Is Nothing Then
                    Dim message As String = "The following entry has been assigned with the tax: " & CType(cmbTax.SelectedItem, ConsumptionTax).ToString & vbCrLf & vbCrLf & "This Tax does not have a Collected Account assigned." & vbCrLf & vbCrLf & "Please either assign a Collected Account for this Tax, or choose another Tax."
                    message &= vbCrLf & vbCrLf & "Details:" & vbCrLf & vbCrLf

                    If dteTransDate.DateValue <> Nothing Then message &= "Date: " & dteTransDate.DateValue & vbCrLf Else message &= "Date: " & vbCrLf
                    If cmbTransType.SelectedIndex = 0 Then message &= "Transaction Type: " & vbCrLf Else message &= "Transaction Type: " & cmbTransType.SelectedItem.ToString & vbCrLf
                    message &= "Account: " & account.AccountNumber & vbCrLf
                    message &= "Debit: " & curDebit.Text & vbCrLf
                    message &= "Credit: " & curCredit.Text & vbCrLf & vbCrLf
                    MessageBox.Show(message, "No Collected Account.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Returns the partly built Transaction rather than Nothing: the header fields
                    ' are set and there are no line items.
                    Return objTransaction
                End If

            Else
                ' With no tax, the simple two-line path at the end is used, as in ProcessLines.
                blnAccountFlag = False
            End If
            If blnAccountFlag = True Then

                ' CheckMandatoryFields has already required a real type, so the selected item here
                ' is a JournalType name.
                Select Case CType(System.Enum.Parse(GetType(JournalType), cmbTransType.SelectedItem), JournalType)
                    Case JournalType.Neither
                        If Not TypeOf cmbAsset.SelectedItem Is Asset Then
                            objLineItemAC = New LineItem(account.Account.Number, lineAmount, LineItemType.Credit, Nothing, strBusinessCardID, "", False, False)
                            objLineItemBA = New LineItem(strBankAccountNumber, lineAmount, LineItemType.Debit, Nothing, strBusinessCardID, "", False, False)
                            ' Each user line takes the checkbox's reconcile state. So do the
                            ' generated tax lines, except the purchase expense line.
                            objLineItemAC.Reconciled = chkReconcile.Checked
                            objLineItemBA.Reconciled = chkReconcile.Checked
                            objTransaction.AddLineItem(objLineItemAC)
                            objTransaction.AddLineItem(objLineItemBA)
                        End If

                    Case JournalType.Sale
                        Dim objConTax As ConsumptionTax
                        If TypeOf cmbTax.SelectedItem Is ConsumptionTax Then
                            objConTax = CType(cmbTax.SelectedItem, ConsumptionTax)
                        End If
                        Dim strTaxCode As String
                        strTaxCode = ""
                        Dim taxAmount As Decimal
                        Dim cr2Amount As Decimal
                        If objConTax IsNot Nothing Then
                            cr2Amount = lineAmount / (1 + objConTax.Percentage / 100)
                            taxAmount = Decimal.Round(lineAmount - cr2Amount, 2)
                            lineAmount -= taxAmount
                            bankAmount = taxAmount + lineAmount
                            strTaxCode = objConTax.ID
                        End If

                        If Not TypeOf cmbAsset.SelectedItem Is Asset Then
                            objLineItemAC = New LineItem(account.Account.Number, lineAmount, LineItemType.Credit, Nothing, strBusinessCardID, "", False, False)
                            objLineItemAC.TaxID = strTaxCode
                            objLineItemBA = New LineItem(strBankAccountNumber, bankAmount, LineItemType.Debit, Nothing, strBusinessCardID, "", False, False)
                            objLineItemAC.Reconciled = chkReconcile.Checked
                            objLineItemBA.Reconciled = chkReconcile.Checked
                            objTransaction.AddLineItem(objLineItemAC)
                            objTransaction.AddLineItem(objLineItemBA)

                            ' The same non-zero test as in ProcessLines, written against 0 instead
                            ' of Nothing.
                            If Not taxAmount = 0 Then
                                Dim objLineItemTax As LineItem
                                objLineItemTax = New LineItem(objConTax.CollectedAccountNumber, taxAmount, LineItemType.Credit, Nothing, "", "", True, False)
                                objLineItemTax.AutoGeneratedTax = True
                                objLineItemTax.Reconciled = chkReconcile.Checked
                                objTransaction.AddLineItem(objLineItemTax)
                            End If
                        End If

                    Case JournalType.Purchase

                        Dim strCurrentTaxCode As String
                        strCurrentTaxCode = ""
                        Dim cr1CurrentAmount As Decimal
                        Dim cr2CurrentAmount As Decimal
                        Dim purchaseCurrentAmount As Decimal
                        Dim objConCurrentTax As ConsumptionTax
                        If TypeOf cmbTax.SelectedItem Is ConsumptionTax Then
                            objConCurrentTax = CType(cmbTax.SelectedItem, ConsumptionTax)
                        End If

                        If objConCurrentTax IsNot Nothing Then
                            cr1CurrentAmount = lineAmount - (lineAmount / (1 + objConCurrentTax.Percentage / 100))
                            cr1CurrentAmount = Decimal.Round(cr1CurrentAmount, 2)
                            cr2CurrentAmount = Decimal.Round(cr1CurrentAmount * (objConCurrentTax.InputCreditPercent / 100), 2)
                            purchaseCurrentAmount = cr1CurrentAmount - cr2CurrentAmount
                            lineAmount -= cr1CurrentAmount
                            bankAmount = lineAmount + cr1CurrentAmount
                            strCurrentTaxCode = objConCurrentTax.ID
                        End If

                        If Not TypeOf cmbAsset.SelectedItem Is Asset Then
                            ' The same gross, net and tax split as in ProcessLines. The bank is
                            ' credited and the account is debited.
                            objLineItemAC = New LineItem(strBankAccountNumber, bankAmount, LineItemType.Credit, Nothing, strBusinessCardID, "", False, False)
                            objLineItemBA = New LineItem(account.Account.Number, lineAmount, LineItemType.Debit, Nothing, strBusinessCardID, "", False, False)
                            objLineItemBA.TaxID = strCurrentTaxCode
                            If Not cr2CurrentAmount = 0 Then
                                Dim objLineItemCR2 As LineItem
                                objLineItemCR2 = New LineItem(objConCurrentTax.PaidAccountNumber, cr2CurrentAmount, LineItemType.Debit, Nothing, "", "", True, False)
                                objLineItemCR2.AutoGeneratedTax = True
                                objLineItemCR2.Reconciled = chkReconcile.Checked
                                objTransaction.AddLineItem(objLineItemCR2)

                            End If

                            If Not purchaseCurrentAmount = 0 Then
                                Dim objLineItemPurchase As LineItem
                                ' No Reconciled flag is set on this line, unlike the other lines
                                ' of the entry.
                                objLineItemPurchase = New LineItem(objConCurrentTax.ExpenseAccountNumber, purchaseCurrentAmount, LineItemType.Debit, Nothing, "", "", True, False)
                                objTransaction.AddLineItem(objLineItemPurchase)
                            End If
                            objLineItemAC.Reconciled = chkReconcile.Checked
                            objLineItemBA.Reconciled = chkReconcile.Checked
                            objTransaction.AddLineItem(objLineItemAC)
                            objTransaction.AddLineItem(objLineItemBA)
                        End If
                End Select
            Else
                ' The direction again follows the non-zero field, with debit taking precedence
                ' over credit.
                If Convert.ToDouble(curDebit.DecimalValue) <> 0 Then
                    objLineItemAC = New LineItem(account.AccountNumber, curDebit.DecimalValue, LineItemType.Debit, Nothing, strBusinessCardID, "", False, False)
                    objLineItemBA = New LineItem(strBankAccountNumber, curDebit.DecimalValue, LineItemType.Credit, Nothing, strBusinessCardID, "", False, False)
                Else
                    objLineItemAC = New LineItem(account.AccountNumber, curCredit.DecimalValue, LineItemType.Credit, Nothing, strBusinessCardID, "", False, False)
                    objLineItemBA = New LineItem(strBankAccountNumber, curCredit.DecimalValue, LineItemType.Debit, Nothing, strBusinessCardID, "", False, False)
                End If
                objLineItemAC.Reconciled = chkReconcile.Checked
                objLineItemBA.Reconciled = chkReconcile.Checked
                objTransaction.LineItems.Add(objLineItemAC)
                objTransaction.LineItems.Add(objLineItemBA)
            End If
        Else
            ' Lists the field values as entered, blank where missing, followed by FindError's
            ' reasons.
            Dim mandatory_error As String
            mandatory_error = "Transaction with the following fields has not been filled correctly: " & vbCrLf & vbCrLf
            'Insert Date
            If dteTransDate.DateValue <> Nothing Then mandatory_error &= "Date: " & dteTransDate.DateValue & vbCrLf Else mandatory_error &= "Date: " & vbCrLf
            'Insert Transaction Type
            If cmbTransType.SelectedIndex = 0 Then mandatory_error &= "Transaction Type: " & vbCrLf Else mandatory_error &= "Transaction Type: " & cmbTransType.SelectedItem.ToString & vbCrLf
            'Insert Account
            mandatory_error &= "Account: " & account.AccountNumber & vbCrLf
            'Insert Debit
            mandatory_error &= "Debit: " & curDebit.Text & vbCrLf
            'Insert Credit
            mandatory_error &= "Credit: " & curCredit.Text & vbCrLf & vbCrLf
            ' FindError starts with a line break, so the reasons begin on the line after the
            ' heading.
            Dim reason As String = FindError()
            mandatory_error &= "Reason for error: " & vbCrLf & reason
            MessageBox.Show(mandatory_error, "Incorrectly filled entry", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Nothing, rather than an empty Transaction, marks an entry whose mandatory fields are
            ' incomplete.
            Return Nothing
        End If

        ' Returned unposted. With an asset selected under a tax, it holds no line items.
        Return objTransaction

    End Function

End Class
