' Builds a fixed-income asset from the form's entry controls, saves edits to an existing asset
' together with its ledger account and original purchase transaction, and keeps derived fields
' such as tax amounts, capitalised cost and percentage totals in step as the user edits.
' CreateItem is the one place the controls are read into a FinancialFixedIncome. SaveChanges calls
' it twice: first to compare the edit against objCurrentAsset, then to replace it. Purchase-tax
' edits flow through TaxPaidOnPurchaseUpdater into CapitalisedCostUpdater. ReadRevaulationPrices
' walks a date range of closing prices and, when the exchange currency differs from the entity's
' base currency, converts each price with a rate picked by GetRatesFromWebService.
Partial Public Class FrmAddManageFixedIncome
    Inherits System.Windows.Forms.Form

    'Helps keep track of what object we are working with

    Private Function CreateItem(ByVal argSkipValidation As Boolean) As FinancialFixedIncome
        ' When validation is not skipped and fails, the result is Nothing, so callers must check
        ' for it. SaveChanges passes True because it has already validated.
        If Not argSkipValidation AndAlso Not ValidateInformation() Then
            Return Nothing
        End If

        Dim newFin As FinancialFixedIncome

        ' AssetClassNumber is given to the constructor and then assigned again explicitly, so the
        ' new object carries this form's asset class whatever the constructor does with it.
        newFin = New FinancialFixedIncome(AssetClassNumber, True)

        newFin.AssetClassNumber = Me.AssetClassNumber

        ' Only a real Exchange object makes the asset listed. Any other selection, including no
        ' selection, leaves an empty exchange ID and Listed set to False.
        If TypeOf cmbExchanges.SelectedItem Is Exchange Then
            newFin.ExchangeID = CType(cmbExchanges.SelectedItem, Exchange).ID
            newFin.Listed = True
        Else
            newFin.ExchangeID = ""
            newFin.Listed = False
        End If

        newFin.PurchaseType = FinancialStandardPurchaseType.NewPurchase

        newFin.CUSIP = txtCUISP.Text.Trim
        newFin.ISIN = txtISIN.Text.Trim

        ' Name and Code both come from txtName, and Description comes from the short name. Code is
        ' what SaveChanges compares to decide whether the purchase transaction must be re-booked,
        ' and it is also the code used when closing prices are looked up.
        newFin.Name = txtName.Text.Trim
        newFin.Code = txtName.Text.Trim
        newFin.Description = txtShortname.Text.Trim


        newFin.PurchaseDate = dtePurchase.DateValue
        newFin.MaturityDate = dteMaturity.DateValue
        newFin.FirstCouponDate = dteFirstCoupon.DateValue


        newFin.FaceValue = cbxFaceValue.DecimalValue

        newFin.AccruedIncomeBought = ctxAcrruedIncomeBought.DecimalValue

        newFin.AccruedIncomeAccountNumberUsed = aclAccruedIncome.AccountNumber

        ' Each CType from text throws on non-numeric input, so these lines rely on the controls
        ' holding numbers.
        newFin.CouponRate = CType(dtxCouponRate.Text, Decimal)

        newFin.YieldToMaturity = CType(dtxYieldToMaturity.Text, Decimal)

        newFin.CouponPaymentIntervalInMonths = CType(dtxPaymentInterval.Text, Decimal)

        ' The allocation table is cleared and rebuilt from the panel lines. The typed For Each
        ' casts every control in the panel, so the panel must contain only
        ' AllocationPercentageLine controls.
        newFin.AssetAllocationTable.Clear()
        For Each allo As AllocationPercentageLine In pnlAssetAllocation.Controls
            newFin.AssetAllocationTable.Add(New AssetAllocationUnit(allo.lblAllocationCategoryName.Text, CType(allo.vtxPercentage.Text, Decimal)))
        Next

        newFin.CostPerUnit = cbxCostPerUnit.DecimalValue
        newFin.NumberOfUnitsPurchased = CType(dtxNumberOfUnits.Text, Decimal)

        If TypeOf cmbTaxOnPurchasePrice.SelectedItem Is ConsumptionTax Then
            newFin.TaxIDOnPurchaseAmount = CType(cmbTaxOnPurchasePrice.SelectedItem, ConsumptionTax).ID
        Else
            newFin.TaxIDOnPurchaseAmount = ""
        End If

        newFin.TaxPaidOnPurchaseAmount = cbxTaxAmountOnPurchase.DecimalValue

        newFin.BrokerageFee = cbxBrokerage.DecimalValue

        If TypeOf cmbTaxOnBrokerage.SelectedItem Is ConsumptionTax Then
            newFin.TaxIDOnBrokerage = CType(cmbTaxOnBrokerage.SelectedItem, ConsumptionTax).ID
        Else
            newFin.TaxIDOnBrokerage = ""
        End If

        newFin.TaxAmountPaidOnBrokerage = cbxTaxPaid.DecimalValue

        ' The per-unit cost base spreads the whole capitalised cost over the units. For example,
        ' 1,070 over 10 units gives 107 per unit. Zero units makes the Decimal division throw
        ' DivideByZeroException.
        newFin.CostBasePerUnit = cbxCapitalisedCost.DecimalValue / CType(dtxNumberOfUnits.Text, Decimal)
        newFin.TotalPurchaseCost = cbxCapitalisedCost.DecimalValue

        'Add to ownership record for the initial purchase
        newFin.OwnershipRecord.Add(newFin.PurchaseDate, newFin.NumberOfUnitsPurchased)

        ' Each user-defined line contributes its label text as the key and its trimmed text as the
        ' value.
        For Each usr As UserDefinedDisplay In pnlUserDefined.Controls
            newFin.UserDefinedTable.Remove(usr.lblKey)
            newFin.UserDefinedTable.Add(usr.lblKey.Text, usr.txtValue.Text.Trim)
        Next

        ' A fresh Hashtable means the table holds only the investors currently shown. Keys are the
        ' IDs of the objects in each line's Tag. Hashtable.Add throws if two lines carry the same
        ' ID.
        newFin.OwnershipTable = New Hashtable
        For Each own As OwnershipTableLine In pnlOwnershipTable.Controls
            If own.Tag Is Nothing Then MessageBox.Show("tag is nothing")
            newFin.OwnershipTable.Add(CType(own.Tag, ManageInvestObjectBase).ID, CType(own.dtxInvestorPercentage.Text, Decimal))
        Next

        ctrAttachments.AttachItems(newFin)

        ' An unpicked broker, fund manager or advisor is stored as an empty ID rather than
        ' Nothing.
        If bclBroker.Card IsNot Nothing Then
            newFin.BrokerID = bclBroker.Card.ID
        Else
            newFin.BrokerID = ""
        End If

        If bclFundManager.Card IsNot Nothing Then
            newFin.FundManagerID = bclFundManager.Card.ID
        Else
            newFin.FundManagerID = ""
        End If

        If bclAdvisor.Card IsNot Nothing Then
            newFin.AdvisorID = bclAdvisor.Card.ID
        Else
            newFin.AdvisorID = ""
        End If

        ' Enum.Parse needs the selected string to match a TransactionType member name exactly.
        ' Otherwise, or with no selection, it throws.
        newFin.TransactionGenerated = CType([Enum].Parse(GetType(TransactionType), CType(cmbTransactionToGenerate.SelectedItem, String)), TransactionType)
        ' BankAccountID is set only when a BankAccount is selected. Otherwise it keeps whatever
        ' value the constructor gave it.
        If TypeOf cmbBankAccount.SelectedItem Is BankAccount Then
            newFin.BankAccountID = CType(cmbBankAccount.SelectedItem, BankAccount).ID
        End If
        Return newFin
    End Function

    ''' <summary>
    ''' Saves either an edited asset or just the entity. When tbcMain is enabled the form holds an
    ''' asset being edited, which is validated, rebuilt from the controls, written back with its
    ''' account and revaluation, and its purchase transaction re-booked if needed. When tbcMain is
    ''' disabled, edits already live in the entity collections and only the file is saved. Both
    ''' branches end by saving the entity, showing a message and clearing FormState and
    ''' SelectedNode.
    ''' </summary>
    Private Sub SaveChanges(Optional ByVal BlnDrawTree As Boolean = True)

        'check for save
        If tbcMain.Enabled = True Then

            ''Validate fields
            If ValidateInformation() = False Then Exit Sub

            ' With no current asset, this block is skipped and the entity is still saved and
            ' reported as saved.
            If Not objCurrentAsset Is Nothing Then

                'Scenario is when asset financial info is amended, updated & saved
                Dim blnAmmendTransactions As Boolean = False
                'Purchase details could have change (same purchase date, but amount invested is different)
                Dim objNewFixed As FinancialStandard = CreateItem(True)
                ' A change to any field that feeds the booked purchase transaction sets the amend
                ' flag: code, purchase date, unit cost, units, either tax ID or amount, brokerage,
                ' bank account or transaction type. Edits to face value, coupon, dates other than
                ' purchase, or descriptive fields save without touching transactions.
                If Not objNewFixed.Code.Equals(objCurrentAsset.Code) Then blnAmmendTransactions = True
                If Not objNewFixed.PurchaseDate.Equals(objCurrentAsset.PurchaseDate) Then blnAmmendTransactions = True
                If Not objNewFixed.CostPerUnit.Equals(objCurrentAsset.CostPerUnit) Then blnAmmendTransactions = True
                If Not objNewFixed.NumberOfUnitsPurchased.Equals(objCurrentAsset.NumberOfUnitsPurchased) Then blnAmmendTransactions = True
                If Not objNewFixed.TaxIDOnPurchaseAmount.Equals(objCurrentAsset.TaxIDOnPurchaseAmount) Then blnAmmendTransactions = True
                If Not objNewFixed.TaxPaidOnPurchaseAmount.Equals(objCurrentAsset.TaxPaidOnPurchaseAmount) Then blnAmmendTransactions = True
                If Not objNewFixed.BrokerageFee.Equals(objCurrentAsset.BrokerageFee) Then blnAmmendTransactions = True
                If Not objNewFixed.TaxIDOnBrokerage.Equals(objCurrentAsset.TaxIDOnBrokerage) Then blnAmmendTransactions = True
                If Not objNewFixed.TaxAmountPaidOnBrokerage.Equals(objCurrentAsset.TaxAmountPaidOnBrokerage) Then blnAmmendTransactions = True
                If Not objNewFixed.BankAccountID.Equals(objCurrentAsset.BankAccountID) Then blnAmmendTransactions = True
                If Not objNewFixed.TransactionGenerated.Equals(objCurrentAsset.TransactionGenerated) Then blnAmmendTransactions = True


                Dim objTransaction As Transaction

                ' The old identity number and purchase date are captured before objCurrentAsset is
                ' replaced. The date is needed later to find the old purchase transaction.
                Dim oldAssetIdNo As String = objCurrentAsset.IdNo
                Dim oldPurchasedate As Date = objCurrentAsset.PurchaseDate

                ' The asset is replaced by a freshly built object rather than edited in place.
                ' Copying back IdNo keeps the original identity number on the replacement.
                objCurrentAsset = CreateItem(True)

                If objCurrentAsset Is Nothing Then Exit Sub

                objCurrentAsset.PurchaseDate = dtePurchase.DateValue

                objCurrentAsset.IdNo = oldAssetIdNo

                'Update asset object
                CurrentEntity.AssetCollection.Update(objCurrentAsset)

                ' The revaluation collection is pointed at the asset's ID and given a revaluation
                ' on the purchase date at the entered cost per unit.
                objCurrentAsset.RevaluationCollection.AssetID = objCurrentAsset.ID
                objCurrentAsset.RevaluationCollection.AddRevaluation(New Revaluation((objCurrentAsset.PurchaseDate), objCurrentAsset, cbxCostPerUnit.DecimalValue, Nothing))

                'Check the same account number is used, otherwise it will create an orphan account in teh enttiy file
                Dim accNum As String = CurrentEntity.AssetClassCollection.GetByTypeNumber(Me.AssetClassNumber).GLAccountNumber & " - " & objCurrentAsset.ID
                ' The account number is the asset class's GL account number, " - ", then the asset
                ' ID. For example, GL number 1200 and asset ID ABC give "1200 - ABC".
                objCurrentAsset.AccountNumber = accNum

                'Update Account
                Dim objAcc As Account = CurrentEntity.AccountCollection.GetAccount(objCurrentAsset.AccountNumber)
                ' A found account is renamed to the asset's display text, so the ledger shows the
                ' current name.
                If Not objAcc Is Nothing Then
                    objAcc.Name = objCurrentAsset.ToString

                End If
                CurrentEntity.AccountCollection.Update(objAcc)
                ' The asset is updated a second time so the collection holds it with the account
                ' number set above.
                CurrentEntity.AssetCollection.Update(objCurrentAsset)

                'Attempt to find original transaction 
                'Look for asset being debited during the asset's original purchase date
                Dim strOldPurchaseTransactionID As String = ""
                ' Exit For leaves only the inner line-item loop, so the scan continues. If several
                ' unreversed transactions match, the last one in collection order wins. The search
                ' runs even when no amendment is needed, but its result is used only under the
                ' amend flag.
                For Each objTransaction In CurrentEntity.TransactionCollection.Items
                    If objTransaction.DateMarked = (oldPurchasedate) AndAlso Not objTransaction.Reversed Then
                        'Check if transaction is debiting asset
                        For Each L As LineItem In objTransaction.LineItems.Items
                            If L.AccountNumber = objCurrentAsset.AccountNumber AndAlso L.LineItemType = LineItemType.Debit Then
                                strOldPurchaseTransactionID = objTransaction.ID
                                Exit For
                            End If
                        Next
                    End If
                Next

                If blnAmmendTransactions Then

                    ' Three outcomes follow. An already-reversed transaction is only reported. Any
                    ' other non-opening-balance transaction is reversed and then re-booked or
                    ' redirected to opening balances. An opening balance is never touched and the
                    ' user is told to fix it manually.
                    Dim objOldPurchaseTransaction As Transaction = CurrentEntity.TransactionCollection.GetObjectById(strOldPurchaseTransactionID)

                    If Not objOldPurchaseTransaction Is Nothing Then
                        If objOldPurchaseTransaction.Reversed Then
                            MessageBox.Show("The orignial purchase transaction for the asset (" & objOldPurchaseTransaction.ID & ") appears to have been reversed." & vbCrLf & vbCrLf & "Automatic reversal will not be processed at this time.", "Transaction already reversed", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        ElseIf objOldPurchaseTransaction.Type <> TransactionType.OpeningBalance Then

                            Dim strDividendtagId As String = objOldPurchaseTransaction.DividendTagID

                            ' Reverse returns whether the reversal succeeded. On False nothing is
                            ' re-booked and the user is asked to reverse it manually.
                            If objOldPurchaseTransaction.Reverse(True) Then

                                MessageBox.Show("The original purchase transaction for this asset has been reversed.", "Reversed", MessageBoxButtons.OK, MessageBoxIcon.Information)

                                'only generate new transaction if old transaction is within current reporting period
                                If dtePurchase.DateValue >= CurrentEntity.StartOfPeriod AndAlso dtePurchase.DateValue < CurrentEntity.EndOfPeriod Then

                                    ' The period test includes StartOfPeriod and excludes
                                    ' EndOfPeriod, so a purchase dated exactly at EndOfPeriod
                                    ' takes the opening-balance prompt instead. The new
                                    ' transaction is a general journal unless the combo's selected
                                    ' text is exactly "CashPayment".
                                    Dim pType As FinancialStandardPurchaseType = FinancialStandardPurchaseType.NewPurchase
                                    Dim transType As TransactionType = TransactionType.GeneralJournal
                                    If cmbTransactionToGenerate.SelectedItem.Equals("CashPayment") Then
                                        transType = TransactionType.CashPayment
                                    End If

                                    Try
                                        ' Any exception from creating the purchase transaction is
                                        ' shown and swallowed, so the save still completes and
                                        ' reports success.
                                        AssetPurchaseHelper.CreatePurchaseTransaction(transType, objCurrentAsset, CType(cmbBankAccount.SelectedItem, BankAccount), True, "")
                                    Catch ex As Exception
                                        MessageBox.Show(ex.ToString)
                                    End Try

                                Else

                                    'Prompt user for opening balance entry
                                    If MessageBox.Show("Would you like to create new Opening Balances for this Asset now?", "Historical Purchase", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                        ' DirectCast requires the MDI parent to be FrmMain, and it
                                        ' throws if the form is hosted any other way.
                                        DirectCast(Me.MdiParent, FrmMain).ShowChild(New FrmOpeningBalances())
                                    End If

                                End If
                            Else
                                MessageBox.Show("The original purchase transaction for this asset (" & objOldPurchaseTransaction.ID & ") could not be reversed automatically." & vbCrLf & vbCrLf & "Please reverse or update this transaction manually.", "Automatic reversal failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                        Else
                            ' Opening balances can hold entries for other assets, so this branch
                            ' leaves the transaction alone.
                            MessageBox.Show("The transaction created for this asset was an opening balance." & vbCrLf & "Because these transactions may contain entries for other assets they are not reversed automatically." & vbCrLf & vbCrLf & "Please reverse or modify transaction " & objOldPurchaseTransaction.ID & " manually.", "Opening Balance modification", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    Else

                        MessageBox.Show("The transaction generated at the time of this asset's purchase could not be identified." & vbCrLf & "(It may have been an opening balance for a historical purchase, which can affect other assets and cannot be modified automatically.)" & vbCrLf & vbCrLf & "Please adjust or reverse the transaction manually.", "Purchase transaction not found", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If

                End If

                'Only attach documents to new asset
                'Attachments are attached to updated asset and not old asset
                ctrAttachments.AttachItems(objCurrentAsset)

                'Clear asset info on form
                Utilities.ClearControls(Me.tbcMain)

                'Update Treeview if required
                If BlnDrawTree = True Then
                    ' Redrawing the tree and returning to View mode happens only when the caller
                    ' asks for it.
                    DrawTree()
                    Mode = FormMode.View
                End If

            End If

            ' The entity is written to file here, after all collection updates, so a failure
            ' earlier in this method leaves the file unsaved.
            Controller.SaveCurrentEntity(False)
            MessageBox.Show("Financial asset successfully saved.", "Save Financial Asset", MessageBoxButtons.OK, MessageBoxIcon.Information)

            'Reset state of form
            FormState = Nothing
            SelectedNode = Nothing
        Else

            'Only need to save entity here as items are added/updated/deleted directly from the EntityCollection

            Controller.SaveCurrentEntity(False)
            MessageBox.Show("Entity file has been updated and saved.", "Save Entity", MessageBoxButtons.OK, MessageBoxIcon.Information)

            'Reset state of form
            FormState = Nothing
            SelectedNode = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Opens the share code picker pre-seeded with the current exchange's suffix and name. On OK,
    ''' it copies the chosen node's text into the CUSIP, name and short name boxes and adopts the
    ''' picker's exchange if it differs. Setting txtCUISP first fires txtCode_TextChanged, which in
    ''' Add mode may clear the name fields. The two assignments after it then overwrite whatever
    ''' that handler did. A node must be selected in the picker when OK is returned.
    ''' </summary>
    Private Sub lnkBrowseLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim fri As New FrmShareCodePicker

        If TypeOf cmbExchanges.SelectedItem Is Exchange Then
            fri.InitialExchangeSuffix = CType(cmbExchanges.SelectedItem, Exchange).Suffix
            fri.InitialExchangeName = CType(cmbExchanges.SelectedItem, Exchange).Name
        End If

        If fri.ShowDialog = System.Windows.Forms.DialogResult.OK Then

            'populate form with data
            txtCUISP.Text = fri.trvCodes.SelectedNode.Text

            txtName.Text = fri.trvCodes.SelectedNode.Text


            txtShortname.Text = fri.trvCodes.SelectedNode.Text


            ' Object.Equals copes with either selection being Nothing.
            If Not Object.Equals(cmbExchanges.SelectedItem, fri.cmbExchanges.SelectedItem) Then
                cmbExchanges.SelectedItem = fri.cmbExchanges.SelectedItem()
                MessageBox.Show("You have chosen a different exchange, the selection has been updated.", "Updated", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        End If
    End Sub


    ''' <summary>
    ''' Recomputes the allocation total shown in txtTotal. A line whose text is not a number is
    ''' reset to "0.00" and adds nothing. For example, lines of 60, 40 and "x" total 100 and leave
    ''' the third line showing 0.00.
    ''' </summary>
    Private Sub AllocationChaged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim decPercentage As Decimal = 0
        For Each allo As AllocationPercentageLine In pnlAssetAllocation.Controls
            Try
                decPercentage += CType(allo.vtxPercentage.Text, Decimal)
            Catch ex As Exception
                allo.vtxPercentage.Text = "0.00"
            End Try

        Next
        txtTotal.Text = decPercentage
    End Sub

    Private Sub txtShortName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtShortname.TextChanged
        UpdateDisplayedAs()
    End Sub

    ''' <summary>
    ''' The displayed-as box mirrors the short name, which is also what CreateItem stores as
    ''' Description.
    ''' </summary>
    Private Sub UpdateDisplayedAs()
        txtDisplayedAs.Text = txtShortname.Text
    End Sub

    ''' <summary>
    ''' Tax on brokerage is brokerage times the selected rate. For example, brokerage 10 at 10
    ''' percent gives 1. Without a ConsumptionTax selected it is zero. The same formula runs when
    ''' the brokerage text changes.
    ''' </summary>
    Private Sub cmbTaxOnBrokerage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTaxOnBrokerage.SelectedIndexChanged

        If TypeOf cmbTaxOnBrokerage.SelectedItem Is ConsumptionTax Then
            cbxTaxPaid.DecimalValue = cbxBrokerage.DecimalValue * (CType(cmbTaxOnBrokerage.SelectedItem, ConsumptionTax).Percentage / 100)
        Else
            cbxTaxPaid.DecimalValue = 0D
        End If

    End Sub

    ''' <summary>
    ''' Capitalised cost is cost per unit times face value, plus brokerage, plus the part of each
    ''' tax that cannot be reclaimed. The units box is used only for the sign.
    ''' </summary>
    Private Sub CapitalisedCostUpdater(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim decCapitalised As Decimal = 0
        decCapitalised = decCapitalised + (cbxCostPerUnit.DecimalValue * cbxFaceValue.DecimalValue)
        decCapitalised = decCapitalised + cbxBrokerage.DecimalValue

        'Cater for ability to reclaim taxes and incorporate them in the cost price
        'This should behave like so:   
        'Cost Per Unit * 100 = 50
        'Brokerage = 10
        'Reclaim Purchase     Reclaim Brokerage    Purchase GST  Brokerage GST     Result
        '  No                       No                10            10              50+10+10+10   = 80
        '   Yes                     No                10            10              50+10         = 60
        '   No                     Yes                10            10              50+10         = 60
        '   Yes                    Yes                10            10              50            = 50

        Dim decTempPurchaseGST As Decimal = 0
        If TypeOf cmbTaxOnPurchasePrice.SelectedItem Is ConsumptionTax Then
            ' The non-reclaimable share is the tax amount times (100 minus InputCreditPercent)
            ' over 100. With tax 10, a credit of 100 adds 0, a credit of 50 adds 5 and a credit of
            ' 0 adds 10. With no ConsumptionTax selected, the whole amount is added.
            decTempPurchaseGST = decTempPurchaseGST + (cbxTaxAmountOnPurchase.DecimalValue * ((100 - CType(cmbTaxOnPurchasePrice.SelectedItem, ConsumptionTax).InputCreditPercent) / 100))
        Else
            decTempPurchaseGST = decTempPurchaseGST + (cbxTaxAmountOnPurchase.DecimalValue)
        End If
        If TypeOf cmbTaxOnBrokerage.SelectedItem Is ConsumptionTax Then
            decTempPurchaseGST = decTempPurchaseGST + (cbxTaxPaid.DecimalValue * ((100 - CType(cmbTaxOnBrokerage.SelectedItem, ConsumptionTax).InputCreditPercent) / 100))
        Else
            decTempPurchaseGST = decTempPurchaseGST + cbxTaxPaid.DecimalValue
        End If
        decCapitalised = decCapitalised + decTempPurchaseGST

        'If you purchase a negative number of units (into a short position),
        'then the capitalised cost should be negative, too.
        If CType(dtxNumberOfUnits.Text, Decimal) < 0 Then
            ' Converting the units text throws if it is not numeric, and the exception leaves the
            ' previous capitalised cost in place.
            decCapitalised = decCapitalised * -1
        End If
        cbxCapitalisedCost.DecimalValue = decCapitalised

    End Sub

    ''' <summary>
    ''' This keeps cbxTaxPaid in step when brokerage is typed, using the same formula as the tax
    ''' combo handler.
    ''' </summary>
    Private Sub cbxBrokerage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxBrokerage.TextChanged
        If TypeOf cmbTaxOnBrokerage.SelectedItem Is ConsumptionTax Then
            cbxTaxPaid.DecimalValue = cbxBrokerage.DecimalValue * (CType(cmbTaxOnBrokerage.SelectedItem, ConsumptionTax).Percentage / 100)
        Else
            cbxTaxPaid.DecimalValue = 0D
        End If
    End Sub


    ''' <summary>
    ''' Sums the investor percentages into txtOwnershipTableTotal. Unlike the allocation total, a
    ''' non-numeric entry here throws instead of being reset.
    ''' </summary>
    Private Sub OwnershipTableChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim decPercentage As Decimal = 0
        For Each own As OwnershipTableLine In pnlOwnershipTable.Controls
            decPercentage = decPercentage + CType(own.dtxInvestorPercentage.Text, Decimal)
        Next
        txtOwnershipTableTotal.Text = decPercentage
    End Sub


    ''' <summary>
    ''' Cost per unit, number of units and the purchase tax selection all feed the purchase tax, so
    ''' each change recomputes it.
    ''' </summary>
    Private Sub cbxCostPerUnit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxCostPerUnit.TextChanged
        TaxPaidOnPurchaseUpdater()
    End Sub

    Private Sub dtxNumberOfUnits_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtxNumberOfUnits.TextChanged
        TaxPaidOnPurchaseUpdater()
    End Sub

    Private Sub cmbTaxOnPurchasePrice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTaxOnPurchasePrice.SelectedIndexChanged
        TaxPaidOnPurchaseUpdater()
    End Sub

    ''' <summary>
    ''' Purchase tax is the absolute number of units times the cost per unit times the rate. For
    ''' example, -100 units at 2.50 with 10 percent gives 25, which stays positive for a short
    ''' position. It then always recomputes the capitalised cost, so that total reflects the new
    ''' tax.
    ''' </summary>
    Private Sub TaxPaidOnPurchaseUpdater()
        'Tax Paid on purchase is the ratio of the purchase price

        If TypeOf cmbTaxOnPurchasePrice.SelectedItem Is ConsumptionTax Then
            Dim ct As ConsumptionTax = CType(cmbTaxOnPurchasePrice.SelectedItem, ConsumptionTax)
            Dim amount As Decimal = (Math.Abs(CType(dtxNumberOfUnits.Text, Decimal)) * cbxCostPerUnit.DecimalValue) * (ct.Percentage / 100)
            cbxTaxAmountOnPurchase.DecimalValue = amount
        Else
            cbxTaxAmountOnPurchase.DecimalValue = 0D
        End If

        CapitalisedCostUpdater(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Acts only in Add mode with a real Exchange selected. A code the exchange knows fills the
    ''' name and short name with the code as typed. An unknown code clears both, so stale names from
    ''' an earlier code do not persist.
    ''' </summary>
    Private Sub txtCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCUISP.TextChanged

        '1. only work for addmode
        '2. Only if the market code is in the CSV file
        If Not (Mode = FormMode.Add AndAlso TypeOf cmbExchanges.SelectedItem Is Exchange) Then Exit Sub

        Dim objExchange As Exchange = CType(cmbExchanges.SelectedItem, Exchange)

        ' The lookup uses the upper-cased text, but the copied value keeps the user's original
        ' case.
        If objExchange.KnownCodes.Contains(txtCUISP.Text.ToUpper) Then
            txtName.Text = txtCUISP.Text
            txtShortname.Text = txtCUISP.Text
        Else
            txtName.Text = ""
            txtShortname.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Returns a Hashtable of date to closing price in the base currency for each day from
    ''' argStartDate up to but excluding argEndDate. The exchange comes from objCurrentAsset, not
    ''' ObjFinancial, so objCurrentAsset must be set and refer to the same asset. Without an
    ''' exchange an empty table is returned after a message.
    ''' </summary>
    Private Function ReadRevaulationPrices(ByVal ObjFinancial As FinancialBase, ByVal argStartDate As Date, ByVal argEndDate As Date) As Hashtable

        Dim objExchange As Exchange = CType(CurrentEntity.ExchangeCollection.GetObjectById(objCurrentAsset.ExchangeID), Exchange)

        If Not objExchange Is Nothing Then

            Dim lngListofPrices As Hashtable = New Hashtable
            Dim htbRevaluationPrices As New Hashtable
            Dim objForex As New ForeignExchangeService.ForeignExchange
            Dim lstInputParameters As New List(Of Object)

            ' The parameters are passed in order: the two fixed service strings, the source
            ' currency, then the base currency.
            lstInputParameters.Add("SERVICE_USER")
            lstInputParameters.Add("SERVICE_PASSWORD")
            If Not objExchange Is Nothing Then
                lstInputParameters.Add(objExchange.CurrencyCode)
            Else
                lstInputParameters.Add(CurrentEntity.BaseCurrencyCode)
            End If
            lstInputParameters.Add(CurrentEntity.BaseCurrencyCode)


            Dim objArrayFromWebSevice As Object()

            ' The rate list is fetched only when the currencies differ. Otherwise the array stays
            ' unset, and it is never read because the conversion below checks the same condition.
            If Not objExchange.CurrencyCode.Equals(CurrentEntity.BaseCurrencyCode) Then
                objArrayFromWebSevice = objForex.GetForeignExchangeList(lstInputParameters.ToArray)
            End If

            Dim decPrice, decRate As Decimal
            Dim strTemp As String
            decPrice = 0
            ' Any failure ends the loop and returns the prices gathered so far, after a message.
            Try
                ' Days missing from the price table, such as non-trading days, are skipped. With a
                ' start on Monday and an end on Friday, only Monday to Thursday are checked.
                lngListofPrices = SharePriceDataController.GetClosingPrices(ObjFinancial.Code, objExchange.Suffix, argStartDate, argEndDate)
                Dim dteCurrent As Date = argStartDate
                Do While dteCurrent < argEndDate
                    If lngListofPrices IsNot Nothing AndAlso lngListofPrices.ContainsKey(dteCurrent) Then
                        decPrice = lngListofPrices(dteCurrent)
                        strTemp = objExchange.CurrencyCode & " " & decPrice.ToString
                        If Not objExchange.CurrencyCode.Equals(CurrentEntity.BaseCurrencyCode) Then
                            decRate = GetRatesFromWebService(dteCurrent, objArrayFromWebSevice)
                            ' Prices convert by multiplication. For example, 2.00 at a rate of
                            ' 0.75 stores 1.50. In the same currency the rate is 1 and the price
                            ' is stored unchanged.
                            decPrice = decRate * decPrice
                        Else
                            decRate = 1D
                        End If
                        ' A zero rate means no rate could be obtained, so the day is skipped.
                        If decRate <> 0D Then htbRevaluationPrices.Add(dteCurrent, decPrice)
                        ' DoEvents keeps the window responsive during a long range, which also
                        ' lets other event handlers run mid-loop.
                        Application.DoEvents()
                    End If
                    dteCurrent = dteCurrent.AddDays(1)
                Loop
            Catch ex As Exception
                MessageBox.Show("There was an error retrieving prices for this asset." & vbCrLf & "The prices returned may be incomplete.", "Revaluation Prices", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            Return htbRevaluationPrices

        Else
            MessageBox.Show("This asset has no exchange assigned. Manage Invest cannot retrieve prices without an exchange" & vbCrLf & vbCrLf & "Please assign an exchange and try again.", "No exchange", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return New Hashtable
        End If

    End Function

    ''' <summary>
    ''' Picks the exchange rate for argDate from the service result, whose element 0 holds key
    ''' strings and element 1 holds values. Index 0 of each is a status pair, and both being "False"
    ''' signals a server error. Entries from index 1 on, except empty ones and the ENDARRAY marker,
    ''' become date-to-rate pairs. Any exception, including a malformed or duplicate date key, is
    ''' reported and returns zero, which the caller treats as a day to skip.
    ''' </summary>
    Private Function GetRatesFromWebService(ByVal argDate As Date, ByVal argListFromWebSevice() As Object) As Decimal
        Try
            Dim datLowerDate As Date
            Dim dteInputDate As Date
            Dim hstFCRates As Hashtable
            Dim lstKey() As Object
            Dim lstValue() As Object
            Dim strForeignExchangeRate As String
            Dim blnDateFound As Boolean

            lstKey = CType(argListFromWebSevice(0), Object())
            lstValue = CType(argListFromWebSevice(1), Object())

            If lstKey(0).ToString.Equals("False") AndAlso lstValue(0).ToString.Equals("False") Then
                MessageBox.Show("There was an error retrieving exchange rate data from the server." & vbCrLf & "If the problem persists, please contact Manage Invest support.", "Exchange Rates", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Nothing converts to zero for a Decimal result, and the caller skips a day whose
                ' rate is zero.
                Return Nothing
            End If

            hstFCRates = New Hashtable
            Dim intIndex As Integer

            For intIndex = 1 To lstKey.Length - 1
                If Not lstKey(intIndex).ToString = "" AndAlso Not lstKey(intIndex).ToString = "ENDARRAY" Then
                    Dim strKey As String = lstKey(intIndex).ToString
                    ' Key characters 0–1 give the month, 3–4 the day and 6–9 the year.
                    Dim dteKey As New Date(CInt(strKey.Substring(6, 4)), CInt(strKey.Substring(0, 2)), _
                                             CInt(strKey.Substring(3, 2)))
                    hstFCRates.Add(dteKey, CDec(lstValue(intIndex)))
                End If
            Next

            dteInputDate = argDate
            strForeignExchangeRate = String.Empty
            blnDateFound = False

            ' Search order: the exact date if present. Otherwise the search steps forward one day
            ' at a time while before today. On reaching today it switches to stepping backward
            ' from the day before argDate. For example, with rates only on Friday and Monday, a
            ' Saturday request takes Monday's rate. If Monday had no rate, it would reach today
            ' and then go back to Friday's.
            Do
                If hstFCRates.ContainsKey(dteInputDate) Then
                    strForeignExchangeRate = hstFCRates.Item(dteInputDate).ToString
                    Exit Do
                ElseIf dteInputDate = Today.Date Or blnDateFound Then

                    If Not blnDateFound Then
                        blnDateFound = True
                        dteInputDate = argDate
                    End If
                    datLowerDate = dteInputDate.Date
                    dteInputDate = datLowerDate.AddDays(-1)
                ElseIf dteInputDate < Today.Date Then
                    datLowerDate = dteInputDate.Date
                    dteInputDate = datLowerDate.AddDays(1)
                End If
            Loop While strForeignExchangeRate.Equals(String.Empty)

            ' The rate goes through its string form and is converted back to Decimal on return.
            Return CDec(strForeignExchangeRate)
        Catch ex As Exception
            MessageBox.Show("There was an error obtaining the exchange rates for the currencies you selected. This could be due to a communication error or data may not exist for converting the selected currency pair." & vbCrLf & vbCrLf & "If the problem persists, please contact Manage Invest support.", "Exchange Rates", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Zero tells ReadRevaulationPrices to leave that day out.
            Return Decimal.Zero
        End Try
    End Function

End Class
