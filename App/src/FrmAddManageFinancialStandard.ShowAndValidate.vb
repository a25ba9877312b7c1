' Handles adding, showing, saving and validating financial-standard assets on a form that has a
' tree of assets and a tabbed detail area. Selecting a tree node loads the asset through
' ShowAsset. A snapshot of the controls is kept in FormState and the node in SelectedNode, so that
' a later selection can detect unsaved edits. The add button runs ValidateInformation, then
' creates the asset, its revaluation, its ledger account, any purchase or reinvestment transaction
' and, optionally, a business card, before saving the entity. Save and add both clear FormState
' and SelectedNode afterwards, so the next selection is not treated as leaving a changed record.
Partial Public Class FrmAddManageFinancialStandard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only when validation passes. The later steps depend on earlier ones: the account name
    ''' uses the new ID, and the purchase transaction and the reinvestment form read the account
    ''' number set on the asset.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If ValidateInformation() Then
            ' CreateItem(True) builds the asset from the form controls. The collection's Add
            ' returns an object that is cast back to FinancialStandard, so the assigned ID can be
            ' used below.
            Dim newAsset As FinancialStandard = CType(GlobalValues.CurrentEntity.AssetCollection.Add(CreateItem(True)), FinancialStandard)
            ' The revaluation collection is keyed to the new ID and seeded with one revaluation at
            ' the purchase date and cost per unit, so the asset has a value from the day it was
            ' bought.
            newAsset.RevaluationCollection.AssetID = newAsset.ID
            newAsset.RevaluationCollection.AddRevaluation(New Revaluation(newAsset.PurchaseDate, newAsset, newAsset.CostPerUnit, Nothing))


            'Add account

            Dim accountName As String = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(AssetClassNumber).GLAccountNumber & " - " & newAsset.ID

            ' The account name joins the asset class's GL account number and the asset ID; for GL
            ' number 700 and ID A1 it is "700 - A1". The account found by the class's GL number is
            ' also passed to the constructor.
            Dim newAccount As New Account(accountName, _
                                        "", _
                                        newAsset.ToString(), _
                                        AccountType.Asset, False, Nothing, newAsset, Nothing, _
                                        GlobalValues.CurrentEntity.AccountCollection.GetAccount(GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(AssetClassNumber).GLAccountNumber), True, False)
            ' Storing the name on the asset links it to the account added next.
            newAsset.AccountNumber = accountName
            GlobalValues.CurrentEntity.AccountCollection.Add(newAccount)

            ' Only purchases dated inside the entity's current period post a transaction, with
            ' both ends inclusive. Purchases outside the period instead offer the opening balances
            ' screen.
            If dtePurchase.DateValue >= GlobalValues.CurrentEntity.StartOfPeriod AndAlso dtePurchase.DateValue <= GlobalValues.CurrentEntity.EndOfPeriod Then
                ' The purchase type combo holds enum names as text, which are parsed back to
                ' FinancialStandardPurchaseType.
                Dim purchaseType As FinancialStandardPurchaseType = CType([Enum].Parse(GetType(FinancialStandardPurchaseType), cmbPurchaseType.SelectedItem), FinancialStandardPurchaseType)
                Select Case purchaseType
                    Case FinancialStandardPurchaseType.NewPurchase
                        Dim purchaseTableToUpdate As TransactionType = TransactionType.GeneralJournal
                        ' The combo holds TransactionType values. Anything other than CashPayment
                        ' posts a general journal.
                        If cmbTransactionToGenerate.SelectedItem.ToString.Equals("CashPayment") Then purchaseTableToUpdate = TransactionType.CashPayment
                        Try
                            ' A failure here is only shown. The asset and its account stay added,
                            ' and the method carries on to the card check and the save.
                            AssetPurchaseHelper.CreatePurchaseTransaction(purchaseTableToUpdate, newAsset, CType(cmbBankAccount.SelectedItem, BankAccount), True)
                        Catch ex As Exception
                            MessageBox.Show(ex.ToString)
                        End Try

                    ' Any purchase type other than a new purchase is handled as a reinvestment:
                    ' DividendReinvestment maps to a dividend and every other type to a
                    ' distribution.
                    Case Else
                        MessageBox.Show("You will now be shown an entry screen to enter the details of this reinvestment.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Dim dividendForm As New FrmDividend()
                        If purchaseType = FinancialStandardPurchaseType.DividendReinvestment Then
                            dividendForm.DividendDistribution = DividendDistributionType.Dividend
                        Else
                            dividendForm.DividendDistribution = DividendDistributionType.Distribution
                        End If
                        ' The dividend form is preset with the purchase date and the new asset's
                        ' account, class and ID, so the reinvestment is booked against this asset.
                        dividendForm.Date = dtePurchase.DateValue
                        dividendForm.AssetAccountNumber = newAsset.AccountNumber
                        dividendForm.DefaultAssetClassNumber = AssetClassNumber
                        dividendForm.IsReinvestment = True
                        dividendForm.DefaultAssetID = newAsset.ID
                        dividendForm.lblInfoLabel.Text = "Please allocate " & cbxCapitalisedCost.Text & " for this " & dividendForm.DividendDistribution.ToString & " reinvestment."

                        ' DialogResult.Yes from the dividend form means details were recorded. Any
                        ' other result gives the user one chance to reopen it; if that also does
                        ' not return Yes, a notice says nothing was posted and the add still
                        ' completes.
                        If dividendForm.ShowDialog <> Windows.Forms.DialogResult.Yes Then
                            If MessageBox.Show("No details for this " & dividendForm.DividendDistribution.ToString & " reinvestment have been entered." & vbCrLf & vbCrLf & "Please ensure that you record at least some details. If you provide details, they can be edited later, but failing to record a " & dividendForm.DividendDistribution.ToString & " will leave the asset's account with a zero balance." & vbCrLf & vbCrLf & "Would you like to go back to the " & dividendForm.DividendDistribution.ToString & " screen to record the details?", "Please try again", Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                                If dividendForm.ShowDialog <> Windows.Forms.DialogResult.Yes Then
                                    Windows.Forms.MessageBox.Show("No transaction has been posted for this reinvestment.", "No transaction", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                End If
                            End If

                        End If
                End Select

            Else
                ' Opening balances are opened as a child of the MDI parent, which must be a
                ' FrmMain for the cast to succeed.
                If MessageBox.Show("Would you like to create Opening Balances for this Asset now?", "Historical Purchase", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    CType(Me.MdiParent, FrmMain).ShowChild(New FrmOpeningBalances())
                End If
            End If

            'Check for presence of business card
            Dim madeBusinessCard As Boolean = False
            ' The card check is skipped entirely when DoNotPromptCodes is Nothing, and for codes
            ' the user asked not to be prompted about.
            If GlobalValues.CurrentEntity.DoNotPromptCodes IsNot Nothing AndAlso Not GlobalValues.CurrentEntity.DoNotPromptCodes.Contains(newAsset.Code) Then
                ' Every card is scanned with no early exit. Any Business card whose card name or
                ' company name equals the asset code counts as a match.
                For Each searchCard As BusinessCard In GlobalValues.CurrentEntity.BusinessCardCollection.Items
                    If searchCard.CardType = BusinessCardType.Business Then
                        ' Cards of type Business are cast to Company, so every such card must be a
                        ' Company. A match on either the card name or its company name counts.
                        If searchCard.CardName.Equals(newAsset.Code) OrElse (CType(searchCard, Company).CompanyName IsNot Nothing AndAlso CType(searchCard, Company).CompanyName.Equals(newAsset.Code)) Then madeBusinessCard = True
                    End If
                Next
                If Not madeBusinessCard Then
                    Dim answer As Windows.Forms.DialogResult = MessageBox.Show("There appears to be no business card representing " & newAsset.Code & " in this entity." & vbCrLf & vbCrLf & "Would you like a card to be added automatically at this time?" & vbCrLf & vbCrLf & "Yes - Add business card" & vbCrLf & "No - Do not add a business card now" & vbCrLf & "Cancel - Do not add a business card now and don't prompt again for this code", "Add Business Card?", Windows.Forms.MessageBoxButtons.YesNoCancel, Windows.Forms.MessageBoxIcon.Question)
                    ' Yes creates a Company card from the asset code and name. Cancel records the
                    ' code, so later adds of the same code skip this prompt. No does nothing.
                    Select Case answer
                        Case Windows.Forms.DialogResult.Yes
                            Dim newCompany As New Company(newAsset.Code, newAsset.Name)
                            GlobalValues.CurrentEntity.BusinessCardCollection.Add(newCompany)
                            MessageBox.Show("A business card has been added for " & newAsset.Code, "Card Added", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Case Windows.Forms.DialogResult.Cancel
                            GlobalValues.CurrentEntity.DoNotPromptCodes.Add(newAsset.Code)
                    End Select
                End If
            End If

            ' After the add, the detail tabs are cleared and disabled and the form returns to View
            ' mode before the tree is redrawn and the entity saved.
            Utilities.ClearControls(tbcMain)
            tbcMain.Enabled = False
            Mode = FormMode.View
            DrawTree()
            objCurrentAsset = Nothing
            Controller.SaveCurrentEntity(False)

            ' Clearing the snapshot and the remembered node stops the next tree selection from
            ' comparing against the cleared form and asking to save.
            FormState = Nothing
            SelectedNode = Nothing
        End If
    End Sub


    ''' <summary>
    ''' Before loading the new selection, compares the current tab controls with the FormState
    ''' snapshot. A difference means unsaved edits, and the user chooses to save, discard or stay on
    ''' the record.
    ''' </summary>
    Private Sub trvItems_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvItems.AfterSelect
        ' Ignores selection changes raised while the tree is being rebuilt.
        If blnDrawingTree Then Return
        If FormState IsNot Nothing Then
            If Not FormState.Equals(Utilities.ControlState(Me.tbcMain)) Then
                Dim answer As Windows.Forms.DialogResult = MessageBox.Show("The contents of this record has been changed." & vbCrLf & "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                If answer = Windows.Forms.DialogResult.Yes Then
                    ' The handler is detached so that saving, and the programmatic reselection
                    ' below, do not re-enter this method. Every path out of this branch reattaches
                    ' it.
                    RemoveHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    If ValidateInformation() Then
                        Me.SaveChanges(True)
                        ' The save redraws the tree, so the clicked lot is selected again to be shown below.
                        For Each trnGroup As TreeNode In trvItems.Nodes
                            ' The tree is three levels deep (group, code, lot) and only lot nodes
                            ' are searched. The match is by reference to the same tag object, so a
                            ' clicked node with no tag selects nothing.
                            For Each trnCode As TreeNode In trnGroup.Nodes
                                For Each trnLot As TreeNode In trnCode.Nodes
                                    If e.Node.Tag IsNot Nothing AndAlso trnLot.Tag Is e.Node.Tag Then trvItems.SelectedNode = trnLot
                                Next
                            Next
                        Next
                    Else
                        ' If validation fails, the previous node is reselected and the method
                        ' stops, leaving the edited values on screen.
                        If SelectedNode IsNot Nothing Then trvItems.SelectedNode = SelectedNode
                        AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                        Exit Sub
                    End If
                    AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                ElseIf answer = Windows.Forms.DialogResult.No Then
                    ' No discards the edits by dropping the snapshot, so the load below goes ahead
                    ' without saving.
                    FormState = Nothing
                ElseIf answer = Windows.Forms.DialogResult.Cancel Then
                    ' Cancel puts the selection back on the previous node with the handler
                    ' detached, so no reload happens.
                    If SelectedNode IsNot Nothing Then
                        RemoveHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                        trvItems.SelectedNode = SelectedNode
                        AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    End If
                    Exit Sub
                End If
            End If
        End If
        ' From here the form shows the tree's current selection. An asset node loads its details;
        ' any other node leaves the tabs cleared and disabled.
        objCurrentAsset = Nothing
        lblAssetDisplay.Text = ""
        btnCloseShortPosition.Visible = False
        If trvItems.SelectedNode IsNot Nothing AndAlso trvItems.SelectedNode.Tag IsNot Nothing AndAlso TypeOf trvItems.SelectedNode.Tag Is FinancialStandard Then
            tbcMain.Enabled = True
            ShowAsset(CType(trvItems.SelectedNode.Tag, FinancialStandard))
            objCurrentAsset = CType(trvItems.SelectedNode.Tag, FinancialStandard)
        Else
            Utilities.ClearControls(Me.tbcMain)
            tbcMain.Enabled = False
        End If

        ' A fresh snapshot of the controls and the node is taken after loading, so the next
        ' selection change can detect edits made from this point.
        FormState = Utilities.ControlState(Me.tbcMain)
        SelectedNode = trvItems.SelectedNode
    End Sub

    ''' <summary>
    ''' Fills every tab from the asset and sets objCurrentAsset to it. The loaders for allocations,
    ''' user values, ownership and closures run after objCurrentAsset is set, which
    ''' LoadShortPositionClosures needs in order to show anything.
    ''' </summary>
    Private Sub ShowAsset(ByVal argAsset As FinancialStandard)
        Dim asset As FinancialStandard = argAsset
        lblAssetDisplay.Text = argAsset.ToString
        objCurrentAsset = argAsset

        txtID.Text = asset.ID
        Dim matchingExchange As Exchange = CType(GlobalValues.CurrentEntity.ExchangeCollection.GetObjectById(asset.ExchangeID), Exchange)
        If matchingExchange IsNot Nothing Then
            cmbExchanges.SelectedItem = matchingExchange
        Else
            ' An unknown exchange ID falls back to the first entry in the list.
            cmbExchanges.SelectedIndex = 0
        End If

        Dim matchingGICS As GICSUnit = GlobalValues.CurrentEntity.GICSCollection.GetByNumber(asset.GICSCode)
        If matchingGICS IsNot Nothing Then
            txtGICS.Text = matchingGICS.ToString
            ' The matching GICS unit is kept on the code box's Tag, which is cleared when none
            ' matches.
            txtCode.Tag = matchingGICS
        Else
            txtGICS.Text = "-- None --"
            txtCode.Tag = Nothing
        End If


        cmbPurchaseType.SelectedItem = asset.PurchaseType.ToString
        dtePurchase.DateValue = asset.PurchaseDate()
        txtCode.Text = asset.Code
        txtName.Text = asset.Name
        txtShortName.Text = asset.ShortName()
        LoadAssetAllocationsTable()
        cbxCostPerUnit.DecimalValue = asset.CostPerUnit
        dtxNumberOfUnits.Text = asset.NumberOfUnitsPurchased

        Dim matchingPurchaseAmountTaxCode As ConsumptionTax = CType(GlobalValues.CurrentEntity.ConsumptionTaxCollection.GetObjectById(asset.TaxIDOnPurchaseAmount), ConsumptionTax)
        If matchingPurchaseAmountTaxCode IsNot Nothing Then
            cmbTaxOnPurchasePrice.SelectedItem = matchingPurchaseAmountTaxCode
        End If

        cbxTaxAmountOnPurchase.DecimalValue = asset.TaxPaidOnPurchaseAmount()
        cbxBrokerage.DecimalValue = asset.BrokerageFee()


        ' The brokerage tax combo is reset to its first entry beforehand, so an unmatched tax ID
        ' leaves that entry selected.
        cmbTaxOnBrokerage.SelectedIndex = 0
        Dim matchingBrockerageTaxCode As ConsumptionTax = CType(GlobalValues.CurrentEntity.ConsumptionTaxCollection.GetObjectById(asset.TaxIDOnBrokerage), ConsumptionTax)
        If matchingBrockerageTaxCode IsNot Nothing Then
            cmbTaxOnBrokerage.SelectedItem = matchingBrockerageTaxCode
        End If

        cbxTaxPaid.DecimalValue = asset.TaxAmountPaidOnBrokerage()

        Dim values As New System.Text.StringBuilder

        ' Revaluation dates are the keys of the collection, sorted ascending so the history lists
        ' the oldest first. Each line shows the value on that date to six decimal places.
        Dim dateArray As New ArrayList(asset.RevaluationCollection.GetAll.Keys)
        dateArray.Sort()
        For Each rvd As Date In dateArray
            values.Append(rvd.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & ": " & Utilities.FormatAsLocalCurrency(asset.GetValueOn(rvd).NewValue, 6) & vbCrLf)
        Next
        txtRevalHistory.Text = values.ToString

        ' Called directly with Nothing for sender and event arguments, once the cost, units,
        ' brokerage and tax fields hold the asset's values.
        Call CapitalisedCostUpdater(Nothing, Nothing)

        bclBroker.Card = GlobalValues.CurrentEntity.BusinessCardCollection.GetCardByID(asset.BrokerID)
        bclFundManager.Card = GlobalValues.CurrentEntity.BusinessCardCollection.GetCardByID(asset.FundManagerID)
        bclAdvisor.Card = GlobalValues.CurrentEntity.BusinessCardCollection.GetCardByID(asset.AdvisorID)

        LoadUserDefinedValues()

        LoadOwnershipRecords()

        LoadOwnershipTable()

        LoadShortPositionClosures()

        ctrAttachments.SetLinkedObject(objCurrentAsset)

        ' The bank account combo is set only when the asset has a bank account ID.
        If Not String.IsNullOrEmpty(asset.BankAccountID) Then
            Dim bankAcct As BankAccount = CType(GlobalValues.CurrentEntity.BankAccountCollection.GetObjectById(asset.BankAccountID), BankAccount)
            cmbBankAccount.SelectedItem = bankAcct
        End If

        cmbTransactionToGenerate.SelectedItem = asset.TransactionGenerated

        ' When the asset's default property at today's date is below zero, the holding is short
        ' and the close button is shown. AfterSelect hides the button before each load.
        If asset(Today) < 0 Then btnCloseShortPosition.Visible = True

        ' The price and holding chart and its date range are reset for every asset shown.
        chtStockPriceAndHolding.Data.Clear()
        chtStockPriceAndHolding.Visible = False
        dteLoadStart.DateValue = Nothing
        dteLoadEnd.DateValue = Nothing

        ' Sold assets are shown with both tab pages disabled.
        If objCurrentAsset.Status = AssetStatus.Sold Then
            Utilities.DisableControls(tbpMain)
            Utilities.DisableControls(tbpAdditional)
            objCurrentAsset = Nothing
        Else
            Utilities.EnableControls(tbpMain)
            Utilities.EnableControls(tbpAdditional)
        End If
        LnkAddMore.Text = "Add More " & argAsset.Code
        LnkAddMore.Visible = True
    End Sub

    ''' <summary>
    ''' Rebuilds the closures panel from objCurrentAsset's short position closings, one display line
    ''' each. With no current asset, the panel is only emptied.
    ''' </summary>
    Public Sub LoadShortPositionClosures()
        pnlShortPositionClosures.Controls.Clear()
        If objCurrentAsset IsNot Nothing Then
            For Each spc As ShortPositionClosing In objCurrentAsset.ShortPositionClosingCollection
                Dim spcl As New ShortPositionClosingDisplayLine()
                spcl.Tag = spc
                spcl.Label1.Text = "Closed " & CType(spc.NumberOfUnits, String) & " on " & Utilities.FormatDateAsString(spc.DateOfTransaction)
                ' Position and shading use the control count before the line is added: the first
                ' line sits at 0 and is shaded, the second at 25 unshaded, the third at 50 shaded,
                ' and so on.
                spcl.Location = New Point(0, pnlShortPositionClosures.Controls.Count * 25)
                If pnlShortPositionClosures.Controls.Count Mod 2 = 0 Then spcl.BackColor = SystemColors.ControlLight
                pnlShortPositionClosures.Controls.Add(spcl)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Saves, then clears the snapshot and the remembered node, so moving to another node
    ''' afterwards does not prompt about unsaved changes.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Call SaveChanges(True)
        FormState = Nothing
        SelectedNode = Nothing
    End Sub

    ''' <summary>
    ''' Checks the form fields in order and returns False at the first failure after showing a
    ''' message. The tax checks only warn and never fail. Returns True when every check passes.
    ''' </summary>
    Private Function ValidateInformation() As Boolean

        If txtCode.Text.Trim.Length = 0 Then
            MessageBox.Show("Please type in a code for this financial asset.", "Blank Code", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCode.Focus()
            Return False
        ElseIf txtShortName.Text.Trim.Length = 0 Then
            MessageBox.Show("Please type in a shortname for this asset." & vbCrLf & vbCrLf & "This is typically the same as the code, and is used to create the Displayed As value", "Blank Shortname", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtShortName.Focus()
            Return False
        ElseIf dtePurchase.DateValue = Nothing Then
            MessageBox.Show("The purchase date field is either empty, or contains an invalid date." & vbCrLf & vbCrLf & "Please change the information in the purchase date field.", "Blank or Impossible Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dtePurchase.Focus()
            Return False
        ElseIf dtePurchase.DateValue > Today Then
            MessageBox.Show("Purchase date must not be in the future." & vbCrLf & vbCrLf & "Please change the purchase date.", "Future Purchase", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        ElseIf dtePurchase.DateValue < GlobalValues.CurrentEntity.DateFormed Then
            MessageBox.Show("Purchase date may not be before the formation date of this entity." & vbCrLf & vbCrLf & "Please change the purchase date or change the date of formation for this entity.", "Purchase Date is before Date Formed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False

        ElseIf CDec(dtxNumberOfUnits.Text) = 0 Then
            ' Zero units are rejected outright.
            MessageBox.Show("Number of Units must be not be equal to zero.", "Illegal Amount", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False

        ElseIf CDec(dtxNumberOfUnits.Text) < 0 AndAlso Mode = FormMode.Add Then
            ' Negative units ask for confirmation only in Add mode, where they open a short
            ' position. In other modes a negative count passes without a prompt.
            If MessageBox.Show("You have entered a negative number of units." & vbCrLf & vbCrLf & "A negative number of units will establish a short position in " & txtCode.Text & "." & vbCrLf & vbCrLf & "Are you sure you wish to proceed with establishing a short position?" & vbCrLf & "(if you entered a negative number by mistake, or do not know what a short position is, click No)", "Establish short position?", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                Return False
            End If
        End If

        If TypeOf cmbTaxOnPurchasePrice.SelectedItem Is ConsumptionTax Then
            Dim selectedTax As ConsumptionTax = CType(cmbTaxOnPurchasePrice.SelectedItem, ConsumptionTax)
            ' Expected purchase tax is units times cost per unit times the rate, rounded to two
            ' places with midpoints rounded to even. For 1000 units at 2.50 and a rate of 10 it is
            ' 250.00; any other entered amount only raises a warning.
            Dim actualTax As Decimal = Decimal.Round(CDec(dtxNumberOfUnits.Text) * cbxCostPerUnit.DecimalValue * (selectedTax.Percentage / 100), 2)
            If cbxTaxAmountOnPurchase.DecimalValue <> actualTax Then
                MessageBox.Show("It looks like tax amount on purchase price has been changed" & vbCrLf & "from " & Utilities.FormatAsLocalCurrency(actualTax, 2) & " to " & Utilities.FormatAsLocalCurrency(cbxTaxAmountOnPurchase.DecimalValue, cbxTaxAmountOnPurchase.ActualDecimalPlaces) & "." & vbCrLf & vbCrLf & "Please note that this transaction may not display correctly when being recalled" & vbCrLf & "in the Cash Payment or General Journal screens." & vbCrLf & vbCrLf & "For full details of this transaction please see the Transaction Reporter screen.", "Tax amount changed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If

        If TypeOf cmbTaxOnBrokerage.SelectedItem Is ConsumptionTax Then
            Dim selectedTax As ConsumptionTax = CType(cmbTaxOnBrokerage.SelectedItem, ConsumptionTax)
            ' Expected brokerage tax is brokerage times the rate, rounded to two places. Brokerage
            ' of 19.99 at a rate of 10 gives 1.999, which rounds to 2.00.
            Dim actualTax As Decimal = Decimal.Round(cbxBrokerage.DecimalValue * (selectedTax.Percentage / 100), 2)
            If cbxTaxPaid.DecimalValue <> actualTax Then
                MessageBox.Show("It looks like tax amount on brokerage has been changed" & vbCrLf & "from " & Utilities.FormatAsLocalCurrency(actualTax, 2) & " to " & Utilities.FormatAsLocalCurrency(cbxTaxPaid.DecimalValue, cbxTaxPaid.ActualDecimalPlaces) & "." & vbCrLf & vbCrLf & "Please note that this transaction may not display correctly when being recalled" & vbCrLf & "in the Cash Payment or General Journal screens." & vbCrLf & vbCrLf & "For full details of this transaction please see the Transaction Reporter screen.", "Tax amount changed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If

        ' Every row in the allocation panel is treated as an AllocationPercentageLine. A negative
        ' row fails at once; otherwise the total must be exactly 0 or 100, so 60 and 40 pass while
        ' 60 and 30 fail.
        Dim allocTotal As Decimal
        For Each child As Control In pnlAssetAllocation.Controls
            Dim row As AllocationPercentageLine = CType(child, AllocationPercentageLine)
            Dim allocValue As Decimal = CDec(row.vtxPercentage.Text)
            If allocValue >= 0 Then
                allocTotal = allocTotal + allocValue
            Else
                MessageBox.Show("Asset Allocation percentage values can not be less than zero.", "Invalid Asset Allocation percentage", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Next
        If allocTotal <> 0 AndAlso allocTotal <> 100 Then
            MessageBox.Show("Total of Asset Allocation percentage values must be 100 or 0.", "Invalid Total of Asset Allocation percentage", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        'Check ownership table
        If txtOwnershipTableTotal.Text.Trim.Length = 0 Then txtOwnershipTableTotal.Text = "0"
        ' A blank ownership total is read as 0, so an empty table passes; otherwise the total must
        ' be exactly 100.
        If Not (CDec(txtOwnershipTableTotal.Text) = 100) AndAlso Not (CDec(txtOwnershipTableTotal.Text) = 0) Then
            MessageBox.Show("The total of the allocations between investors, as entered in the Ownership Table must be either" & vbCrLf & "100 % or 0 %" & vbCrLf & vbCrLf & "Please change the allocations in the Ownership Table.", "Incorrect Ownership Table", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        ' The total check alone would accept rows of 120 and -20, so each row is also checked for
        ' negatives.
        For Each child As Control In pnlOwnershipTable.Controls
            Dim row As OwnershipTableLine = CType(child, OwnershipTableLine)
            If CDec(row.dtxInvestorPercentage.Text) < 0 Then
                MessageBox.Show("One or more of the allocations under the Ownership Table are negative." & vbCrLf & vbCrLf & "This table can only accept non-negative values.", "Negative Percentage", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Next

        'Check chronology
        If objCurrentAsset IsNot Nothing Then
            ' The chronology check runs only when an asset is loaded. A non-empty message from
            ' FinancialAssetActivity.ValidationString rejects the purchase date.
            Dim validMessage As String = FinancialAssetActivity.ValidationString(objCurrentAsset.ID, objCurrentAsset.ToString, AssetClassNumber, dtePurchase.DateValue, "Purchase or update")
            If validMessage.Trim.Length > 0 Then
                MessageBox.Show(validMessage, "Chronological order violated", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        End If

        Return True

    End Function


End Class
