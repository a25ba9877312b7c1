' Shows a financial derivative in the edit form, checks the form's entries and builds a new
' FinancialDerivative from them. ShowDerivative copies each stored field into its control. It
' turns stored IDs and numbers back into exchange, asset class, tax, bank account and business
' card objects through the GlobalValues.CurrentEntity collections. CreateItem relies on
' ValidateInformation having passed, because it parses combo text as enum names and casts the bank
' account selection without checking it. The save button either saves the selected asset or saves
' the whole entity file, then clears FormState and SelectedNode.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class FrmAddManageFinancialDerivative
    Inherits System.Windows.Forms.Form

    Private Sub ShowDerivative(ByVal argFinDerivative As FinancialDerivative)
        ' objCurrentAsset comes from the tree's selected node, not from argFinDerivative.
        ' SelectedNode must not be Nothing, and its Tag must be Nothing or a FinancialDerivative,
        ' or this line fails.
        objCurrentAsset = CType(trvItems.SelectedNode.Tag, FinancialDerivative)
        With argFinDerivative

            cmbAction.SelectedItem = System.Enum.GetName(GetType(DerivativeAction), .DerivativeAction)

            If .AssociationsIDs.Count > 0 Then
                ' Each ID is placed in front of the text already in the box. With IDs A then B,
                ' the box reads "B, A, " followed by whatever it held before the loop.
                For Each strNewAsset As String In .AssociationsIDs
                    Me.txtAssociations.Text = strNewAsset & ", " & Me.txtAssociations.Text
                Next
            Else
                ' The placeholder text is shown only when the derivative has no associations.
                Me.txtAssociations.Text = "-- none --"
            End If

            cmbPutCall.SelectedItem = .DerivativeTypeCallOrPut.ToString
            cmbStyle.SelectedItem = .DerivativeStyleEuroOrAmerican.ToString

            ' An empty BankAccountID leaves the bank account combo's selection as it was.
            If Not String.IsNullOrEmpty(.BankAccountID) Then
                Dim bnkBankAccount As BankAccount = GlobalValues.CurrentEntity.BankAccountCollection.GetObjectById(.BankAccountID)
                cmbBankAccountToUse.SelectedItem = bnkBankAccount
            End If
            ' The enum value itself is selected here, whereas CreateItem reads this combo's
            ' selection back as text and parses it as a TransactionType name.
            cmbTransactionToGenerate.SelectedItem = .TransactionGenerated

            Me.txtDerivativeCode.Text = .Code
            Me.txtDisplayedAs.Text = .DisplayedAs

            Dim ExchangeObj As Exchange = GlobalValues.CurrentEntity.ExchangeCollection.GetObjectById(.ExchangeID)
            ' When the lookup gives no exchange, the combo keeps its current selection; the
            ' underlying exchange, asset class and both tax combos follow the same rule below.
            If Not ExchangeObj Is Nothing Then
                Me.cmbDerivativeExchange.SelectedItem = ExchangeObj
            End If

            ' Both counts are shown as plain decimal text, and CreateItem converts them back with
            ' CDec.
            Me.dtxNumberOfContracts.Text = .NumberOfUnitsPurchased.ToString
            Me.dtxUnitsCoveredPerContract.Text = .NumberOfUnitsInUnderlyingCoveredPerContract.ToString

            ' The two date controls are compared with Date.MinValue in ValidateInformation, so a
            ' stored Date.MinValue shows up there as a missing date.
            Me.dctDateTakenWritten.DateValue = .DateTakenOrWritten
            Me.dctExpiryDate.DateValue = .ExpiryDate

            Me.ctxStrikePrice.Text = .StrikePrice.ToString
            Me.ctxMarketValue.Text = .MarketValuePerContract.ToString


            ' The underlying asset class is stored by its type number and not by an ID, so it is
            ' looked up with GetByTypeNumber.
            Dim AssetClassObj As AssetClass = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(.UnderlyingSecutityAssetClassNumber)
            If Not AssetClassObj Is Nothing Then
                cmbUnderlyingAssetClass.SelectedItem = AssetClassObj
            End If

            txtUnderlyingCodeOrShortname.Text = .UnderlyingSecurityCodeOrShortname

            Dim ExchangeAssetObj As Exchange = GlobalValues.CurrentEntity.ExchangeCollection.GetObjectById(.UnderlyingSecurityExchangeID)
            If Not ExchangeAssetObj Is Nothing Then
                cmbUnderlyingExchange.SelectedItem = ExchangeAssetObj
            End If

            ' The chart's combo holds the action names, as cmbAction does.
            cmbChartAction.SelectedItem = .DerivativeAction.ToString
            ' Premium and brokerage amounts go into the DecimalValue of the currency boxes, while
            ' strike price and market value were set through Text.
            Me.ctxTotalPremium.DecimalValue = .PremiumPaidOrReceived
            Dim TaxPremiumObj As ConsumptionTax = GlobalValues.CurrentEntity.ConsumptionTaxCollection.GetObjectById(.TaxIdOnPremiumPaidOrReceived)
            If Not TaxPremiumObj Is Nothing Then
                cmbTaxOnPremium.SelectedItem = TaxPremiumObj
            End If
            Me.ctxTaxAmountOnPremium.DecimalValue = .TaxAmountOnPremiumPaidOrReceived
            Me.ctxBrokerage.DecimalValue = .BrokerageFee
            Dim TaxBrokerageObj As ConsumptionTax = GlobalValues.CurrentEntity.ConsumptionTaxCollection.GetObjectById(.TaxIDOnBrokerage)
            If Not TaxBrokerageObj Is Nothing Then
                cmbTaxOnBrokerage.SelectedItem = TaxBrokerageObj
            End If
            Me.ctxTaxAmountOnBrokerage.DecimalValue = .TaxAmountPaidOnBrokerage

            Dim sbHistoryString As New System.Text.StringBuilder

            ' The revaluation dates are copied from the collection's keys and sorted in ascending
            ' order, so the history lists the oldest entry first. With one earlier and one later
            ' revaluation, the earlier date's line is written first. Each line holds the date in
            ' the entity culture's short date format, then the value GetValueOn returns for that
            ' date, ended with CR LF.
            Dim aclHistory As New ArrayList(.RevaluationCollection.GetAll.Keys)
            aclHistory.Sort()
            For Each datDate As Date In aclHistory
                sbHistoryString.Append(datDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & ": " & FormatAsLocalCurrency(.GetValueOn(datDate).NewValue, 6) & Chr(13) & Chr(10))
            Next
            Me.txtRevalHistory.Text = sbHistoryString.ToString

            ' The broker, fund manager and advisor are stored as card IDs and are turned back into
            ' cards by looking each one up in the entity's card collection.
            Me.bclBroker.Card = GlobalValues.CurrentEntity.BusinessCardCollection.GetCardByID(.BrokerID)
            Me.bclFundManager.Card = GlobalValues.CurrentEntity.BusinessCardCollection.GetCardByID(.FundManagerID)
            Me.bclAdvisor.Card = GlobalValues.CurrentEntity.BusinessCardCollection.GetCardByID(.AdvisorID)

            ' The stored income account number is shown only while the income account control is
            ' visible.
            If Me.aclIncome.Visible Then
                aclIncome.AccountNumber = .IncomeAccountNumberUsed
            End If

            'Save Alternate ID
            Me.txtID.Text = .ID

            LoadUserDefinedValues()
            LoadAssetAllocationsTable()
            LoadOwnershipRecords()
            LoadOwnershipTable()

            ' Attachments are linked to objCurrentAsset, the object taken from the tree node,
            ' rather than to the argument.
            Me.ctrAttachments.SetLinkedObject(CType(objCurrentAsset, ManageInvestObjectBase))

            ' For a sold asset, both tabs are disabled after all fields are filled, and
            ' objCurrentAsset ends as Nothing.
            If objCurrentAsset.Status = AssetStatus.Sold Then
                'this asset has been sold, disable all controls in tabs
                DisableControls(tbpMain)
                DisableControls(tbpAdditional)
                objCurrentAsset = Nothing
            End If

        End With
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' A selected node that carries a Tag means an asset is being edited, so only that asset's
        ' changes are saved.
        If trvItems.SelectedNode IsNot Nothing AndAlso trvItems.SelectedNode.Tag IsNot Nothing Then
            SaveChanges(True)
        Else
            'No asset is currently selected or displayed.
            'Assume user wants to save Entity file.
            Controller.SaveCurrentEntity(False)
            MessageBox.Show("Entity file has been updated and saved.", "Save Entity", MessageBoxButtons.OK,
                            MessageBoxIcon.Information)
        End If

        ' Both are cleared on either path after the save.
        FormState = Nothing
        SelectedNode = Nothing
    End Sub

    ''' <summary>
    ''' Runs the checks in a fixed order and stops at the first one that fails. It shows a message
    ''' and, for combos, opens the drop-down list. It returns True only when every check passes.
    ''' Index 0 of each checked combo counts as no selection.
    ''' </summary>
    Private Function ValidateInformation() As Boolean
        If Me.cmbUnderlyingAssetClass.SelectedIndex = 0 Then
            MessageBox.Show("Please select an asset class for the underlying asset", "No asset class selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.cmbUnderlyingAssetClass.DroppedDown = True
            Return False
        ElseIf Me.txtUnderlyingCodeOrShortname.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter the code or short name of the underlying asset", "No code or short name entered.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtUnderlyingCodeOrShortname.Focus()
            Return False
        ElseIf Me.cmbAction.SelectedIndex = 0 Then
            MessageBox.Show("Please select an action that describes what happened in this event", "No action specified", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.cmbAction.DroppedDown = True
            Return False
        ElseIf Me.cmbPutCall.SelectedIndex = 0 Then
            MessageBox.Show("Please select whether this is a put or call", "Required information missing", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.cmbPutCall.DroppedDown = True
            Return False
        ElseIf Me.cmbStyle.SelectedIndex = 0 Then
            MessageBox.Show("Please the style of the derivative", "No style selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.cmbStyle.DroppedDown = True
            Return False
        ElseIf txtDerivativeCode.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter a code for this derivative", "No derivative code entered", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtDerivativeCode.Focus()
            Return False
        ElseIf Me.dctDateTakenWritten.DateValue = Date.MinValue Then
            MessageBox.Show("Please enter the date derivative was taken or written by the entity", "No date entered", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        ElseIf Me.dctExpiryDate.DateValue = Date.MinValue Then
            MessageBox.Show("Please enter the expiry date for this derivative", "No expiry date entered", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        ElseIf Me.dctExpiryDate.DateValue < Me.dctDateTakenWritten.DateValue Then
            MessageBox.Show("The expiry date entered falls before the derivative was taken or written. Please change one or both of those dates and try again", "Invalid date sequence", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        ' Applies only to the write action, and the name is compared in lower case, so "Write"
        ' matches. A premium tax with no CollectedAccountNumber is rejected. If the premium tax
        ' combo does not hold a ConsumptionTax, this check is skipped.
        If CStr(Me.cmbAction.SelectedItem).ToLower.Equals("write") Then
            If TypeOf (Me.cmbTaxOnPremium.SelectedItem) Is ConsumptionTax Then
                Dim CollectionTax As ConsumptionTax = CType(Me.cmbTaxOnPremium.SelectedItem, ConsumptionTax)
                If String.IsNullOrEmpty(CollectionTax.CollectedAccountNumber) Then
                    MessageBox.Show(CollectionTax.ToString & " was selected for tax on premium collected, but this tax does not have an account to record collection." & vbNewLine & vbNewLine & "Please assign a 'Collected account' for this tax via the Consumption Tax screen or select a different consumption tax.", "No tax collected account defined for " & CollectionTax.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            End If
        End If

        ' An income account is required only while the income account control is shown.
        If Me.aclIncome.Visible AndAlso Me.aclIncome.Account Is Nothing Then
            MessageBox.Show("Please choose a destination account for the premium received for the writing of this derivative", "Income account not specified", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        ElseIf Me.cmbTransactionToGenerate.SelectedIndex = 0 Then
            MessageBox.Show("Please choose a transaction type to generate", "No transaction type selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.cmbTransactionToGenerate.DroppedDown = True
            Return False
        ElseIf Me.cmbBankAccountToUse.SelectedItem Is Nothing OrElse Not TypeOf (Me.cmbBankAccountToUse.SelectedItem) Is BankAccount Then
            MessageBox.Show("Please select a bank account to use for this transaction", "No bank account selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.cmbBankAccountToUse.DroppedDown = True
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Builds a new FinancialDerivative from the controls instead of changing an existing one. CDec
    ''' throws on text that is not a number, and Enum.Parse throws on text that is not a member
    ''' name. So the numeric boxes must hold numbers, and the combos must hold real member names as
    ''' the checks in ValidateInformation require.
    ''' </summary>
    Private Function CreateItem() As FinancialDerivative
        Dim objNewDerivative As New FinancialDerivative(Me.strAssetClassNumber, True)

        With objNewDerivative
            ' The action, put/call and style combos hold enum member names as strings, and each is
            ' parsed back into its enum here.
            .DerivativeAction = CType([Enum].Parse(GetType(DerivativeAction), CType(Me.cmbAction.SelectedItem, String)), DerivativeAction)
            .DerivativeTypeCallOrPut = CType([Enum].Parse(GetType(DerivativeType), CType(Me.cmbPutCall.SelectedItem, String)), DerivativeType)
            .DerivativeStyleEuroOrAmerican = CType([Enum].Parse(GetType(DerivativeStyle), CType(Me.cmbStyle.SelectedItem, String)), DerivativeStyle)
            .Code = Me.txtDerivativeCode.Text
            .DisplayedAs = Me.txtDisplayedAs.Text

            ' An exchange combo with no Exchange selected stores an empty ID. The underlying
            ' class, underlying exchange and both tax combos follow the same rule.
            If TypeOf (Me.cmbDerivativeExchange.SelectedItem) Is Exchange Then
                .ExchangeID = (CType(Me.cmbDerivativeExchange.SelectedItem, Exchange)).ID
            Else
                .ExchangeID = ""
            End If

            .MarketValuePerContract = Me.ctxMarketValue.DecimalValue
            ' The contract count is recorded as units owned on the date taken or written, and the
            ' same count is also saved as the units purchased.
            .NumberOfUnitsOwned(Me.dctDateTakenWritten.DateValue) = CDec(Me.dtxNumberOfContracts.Text)

            'Save number of units/contracts purchased
            .NumberOfUnitsPurchased = CDec(Me.dtxNumberOfContracts.Text)
            'Save number of units in underlying covered per contract
            .NumberOfUnitsInUnderlyingCoveredPerContract = CDec(Me.dtxUnitsCoveredPerContract.Text)
            .DateTakenOrWritten = Me.dctDateTakenWritten.DateValue
            .ExpiryDate = Me.dctExpiryDate.DateValue
            .StrikePrice = Me.ctxStrikePrice.DecimalValue


            If TypeOf (Me.cmbUnderlyingAssetClass.SelectedItem) Is AssetClass Then
                .UnderlyingSecutityAssetClassNumber = CType(Me.cmbUnderlyingAssetClass.SelectedItem, AssetClass).Number
            Else
                .UnderlyingSecutityAssetClassNumber = ""
            End If

            .UnderlyingSecurityCodeOrShortname = Me.txtUnderlyingCodeOrShortname.Text
            ' The short name always mirrors the underlying security's code or short name.
            .ShortName = .UnderlyingSecurityCodeOrShortname

            If TypeOf (Me.cmbUnderlyingExchange.SelectedItem) Is Exchange Then
                .UnderlyingSecurityExchangeID = (CType(Me.cmbUnderlyingExchange.SelectedItem, Exchange)).ID
            Else
                .UnderlyingSecurityExchangeID = ""
            End If

            ' The income account number is kept only when the control is visible and an account is
            ' chosen; otherwise an empty string is stored.
            If Me.aclIncome.Visible AndAlso Me.aclIncome.Account IsNot Nothing Then
                .IncomeAccountNumberUsed = Me.aclIncome.AccountNumber
            Else
                .IncomeAccountNumberUsed = ""
            End If

            .PremiumPaidOrReceived = Me.ctxTotalPremium.DecimalValue

            If TypeOf (Me.cmbTaxOnPremium.SelectedItem) Is ConsumptionTax Then
                .TaxIdOnPremiumPaidOrReceived = (CType(Me.cmbTaxOnPremium.SelectedItem, ConsumptionTax)).ID
            Else
                .TaxIdOnPremiumPaidOrReceived = ""
            End If

            .TaxAmountOnPremiumPaidOrReceived = Me.ctxTaxAmountOnPremium.DecimalValue
            .BrokerageFee = Me.ctxBrokerage.DecimalValue

            If TypeOf (Me.cmbTaxOnBrokerage.SelectedItem) Is ConsumptionTax Then
                .TaxIDOnBrokerage = (CType(Me.cmbTaxOnBrokerage.SelectedItem, ConsumptionTax)).ID
            Else
                .TaxIDOnBrokerage = ""
            End If

            .TaxAmountPaidOnBrokerage = Me.ctxTaxAmountOnBrokerage.DecimalValue

            'Save asset allocation table
            .AssetAllocationTable.Clear()
            For Each objAssetAllocationLine As AllocationPercentageLine In Me.pnlAssetAllocation.Controls
                .AssetAllocationTable.Add(New AssetAllocationUnit(objAssetAllocationLine.lblAllocationCategoryName.Text, CDec(objAssetAllocationLine.vtxPercentage.Text)))
            Next

            'Save user defined fields
            For Each objUserDefLine As UserDefinedDisplay In Me.pnlUserDefined.Controls
                'Remove key if it is already in collection, to avoid causing an exception
                .UserDefinedTable.Remove(objUserDefLine.lblKey)
                ' Each value is stored trimmed and keyed by the label's text.
                .UserDefinedTable.Add(objUserDefLine.lblKey.Text, objUserDefLine.txtValue.Text.Trim)
            Next

            'Save ownership table
            .OwnershipTable = New Hashtable
            For Each objOwnershipLine As OwnershipTableLine In Me.pnlOwnershipTable.Controls
                If objOwnershipLine.Tag Is Nothing Then
                    MessageBox.Show("tag is nothing")
                End If
                .OwnershipTable.Add(CType(objOwnershipLine.Tag, ManageInvestObjectBase).ID, CDec(objOwnershipLine.dtxInvestorPercentage.Text))
            Next

            'Save attachments
            Me.ctrAttachments.AttachItems(objNewDerivative)

            'Save Broker card
            If Me.bclBroker.Card IsNot Nothing Then
                .BrokerID = Me.bclBroker.Card.ID
            Else
                .BrokerID = ""
            End If

            'Save fund manager card
            If Me.bclFundManager.Card IsNot Nothing Then
                .FundManagerID = Me.bclFundManager.Card.ID
            Else
                .FundManagerID = ""
            End If

            'Save adviser card
            If Me.bclAdvisor.Card IsNot Nothing Then
                .AdvisorID = Me.bclAdvisor.Card.ID
            Else
                .AdvisorID = ""
            End If

            'Save settlement details
            .SettlementDetails = txtSettlement.Text

            'Save the transaction to generate and bank account to use (for accounting integration)
            .TransactionGenerated = CType([Enum].Parse(GetType(TransactionType), CStr(Me.cmbTransactionToGenerate.SelectedItem)), TransactionType)
            ' This cast is not checked here, because ValidateInformation has already made sure a
            ' BankAccount is selected.
            .BankAccountID = CType(Me.cmbBankAccountToUse.SelectedItem, BankAccount).ID

        End With
        ' The new object goes back to the caller; no collection or tree node is changed here.
        Return objNewDerivative
    End Function

    Private Function FillUpItemFromScreen(ByRef ArgsAssetClassObj As AssetClass) As AssetClass
        With ArgsAssetClassObj

        End With
        Return ArgsAssetClassObj
    End Function

End Class
