' Handles the fixed-income asset form's add, save, tree-selection and display logic, with
' ValidateInformation gating both adding a new asset and saving when the user switches records.
' btnAdd_Click builds the asset and then registers it, in order, with the entity's assets,
' revaluations, accounts, transactions and business cards, and finally saves the entity.
' trvItems_AfterSelect compares the snapshot in FormState with the current control state to find
' unsaved edits, then loads the chosen lot through ShowAsset. ShowAsset sets objCurrentAsset,
' which LoadShortPositionClosures and ValidateInformation read, so the loaders that read it run
' after that assignment.
Partial Public Class FrmAddManageFixedIncome
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only when validation passes, and registers the new asset step by step so that each
    ''' later step can use the ID and account number that earlier steps assigned.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If ValidateInformation() Then
            ' The object returned by the collection's Add is kept in place of the one passed in,
            ' so that its ID can be used below for the revaluation, the account number and the
            ' card check.
            Dim objAsset As FinancialFixedIncome = Me.CreateItem(True)
            'Add to the asset Entity
            objAsset = CType(CurrentEntity.AssetCollection.Add(objAsset), FinancialFixedIncome)

            'Add Revaluations
            objAsset.RevaluationCollection.AssetID = objAsset.ID
            ' Seeds the revaluation history with one entry at the purchase date, valued at the
            ' cost per unit, so ShowAsset's history lists at least the purchase value.
            objAsset.RevaluationCollection.AddRevaluation(New Revaluation(objAsset.PurchaseDate, objAsset, objAsset.CostPerUnit, Nothing))

            'Create and Add the Asset to the Account Entity
            Dim strAccountNumber As String = CurrentEntity.AssetClassCollection.GetByTypeNumber(Me.AssetClassNumber).GLAccountNumber & " - " & objAsset.ID

            ' The account number joins the asset class's GL account number and the asset ID, so a
            ' GL number X and asset ID Y give "X - Y". The class's GL account is passed as the
            ' parent account, and the asset's AccountNumber is set before the account is added to
            ' the collection.
            Dim objAccount As New Account(strAccountNumber, "", objAsset.ToString(), AccountType.Asset, False, Nothing, objAsset, _
               Nothing, CurrentEntity.AccountCollection.GetAccount(CurrentEntity.AssetClassCollection.GetByTypeNumber(Me.AssetClassNumber).GLAccountNumber), True, False)
            objAsset.AccountNumber = strAccountNumber
            CurrentEntity.AccountCollection.Add(objAccount)

            ' Both bounds are inclusive, so a purchase dated exactly on the first or last day of
            ' the current period still generates a purchase transaction instead of the
            ' opening-balance offer.
            Dim blnUpdateTransactions As Boolean = Me.dtePurchase.DateValue >= CurrentEntity.StartOfPeriod AndAlso Me.dtePurchase.DateValue <= CurrentEntity.EndOfPeriod

            If blnUpdateTransactions Then
                Dim ptyPurchase As FinancialStandardPurchaseType = FinancialStandardPurchaseType.NewPurchase
                Dim Type As TransactionType = TransactionType.GeneralJournal
                ' Only the combo text "CashPayment" produces a cash payment, and any other
                ' selection falls back to a general journal. ShowAsset fills this combo from the
                ' TransactionType enum name, so the two must agree.
                If Me.cmbTransactionToGenerate.SelectedItem.ToString.Equals("CashPayment") Then
                    Type = TransactionType.CashPayment
                End If
                Try
                    ' A failure here only shows the exception text. The asset and its account stay
                    ' added, and the rest of the add still runs, including the entity save.
                    AssetPurchaseHelper.CreatePurchaseTransaction(Type, objAsset, CType(Me.cmbBankAccount.SelectedItem, BankAccount), True, Me.aclAccruedIncome.AccountNumber)
                Catch ex As Exception
                    MessageBox.Show(ex.ToString())
                End Try
            Else
                ' Purchases outside the current period get no transaction. The user can instead
                ' open the opening-balances form as an MDI child, which needs the parent form to
                ' be a FrmMain.
                If MessageBox.Show("Would you like to create Opening Balances for this Asset now?", "Historical Purchase", _
                  MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                    CType(MdiParent, FrmMain).ShowChild(New FrmOpeningBalances())
                End If
            End If

            Dim blnPrompt As Boolean = False

            ' There is no prompt when the entity has no do-not-prompt list or the list already
            ' holds this code. The Cancel branch below therefore always finds the list present.
            If CurrentEntity.DoNotPromptCodes Is Nothing OrElse CurrentEntity.DoNotPromptCodes.Contains(objAsset.Code) Then
                blnPrompt = False
            Else
                blnPrompt = True
            End If

            If blnPrompt Then

                Dim blnCardFound As Boolean = False

                ' Scans every card, not stopping at the first match, and only Business-type cards
                ' take part in the comparison.
                For Each objTempCard As BusinessCard In CurrentEntity.BusinessCardCollection.Items

                    If objTempCard.CardType = BusinessCardType.Business Then
                        ' Business cards are cast to Company. A card counts as a match when either
                        ' its name or its company name equals the asset code.
                        If (objTempCard.CardName.Equals(objAsset.Code) OrElse (CType(objTempCard, Company).CompanyName IsNot Nothing AndAlso CType(objTempCard, Company).CompanyName.Equals(objAsset.Code))) Then
                            blnCardFound = True
                        End If
                    End If
                Next

                ' The three answers map to: add a Company card named by the asset's code and name,
                ' do nothing, or record the code so this prompt is skipped for it from now on.
                If Not blnCardFound Then
                    Dim dtrResults As System.Windows.Forms.DialogResult
                    Dim objReader As BusinessCard

                    dtrResults = MessageBox.Show("There appears to be no business card representing " & objAsset.Code & " in this entity." & vbCrLf & vbCrLf & _
                                                 "Would you like a card to be added automatically at this time?" & vbCrLf & vbCrLf & _
                                                 "Yes - Add business card" & vbCrLf & _
                                                 "No - Do not add a business card now" & vbCrLf & _
                                                 "Cancel - Do not add a business card now and don't prompt again for this code", _
                                                 "Add Business Card?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)


                    Select Case dtrResults

                        Case System.Windows.Forms.DialogResult.Yes
                            objReader = New Company(objAsset.Code, objAsset.Name)

                            CurrentEntity.BusinessCardCollection.Add(objReader)
                            MessageBox.Show("A business card has been added for " & objAsset.Code, "Card Added", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        Case System.Windows.Forms.DialogResult.Cancel
                            CurrentEntity.DoNotPromptCodes.Add(objAsset.Code)

                    End Select
                End If
            End If

            ' Resets the form to view mode with an empty, disabled editor and a redrawn tree, then
            ' saves the entity. Clearing FormState and SelectedNode keeps the next tree selection
            ' from treating the cleared controls as unsaved edits.
            Utilities.ClearControls(Me.tbcMain)
            Me.tbcMain.Enabled = False
            Me.Mode = FormMode.View
            Me.DrawTree()
            Me.objCurrentAsset = Nothing

            Controller.SaveCurrentEntity(False)
            Me.FormState = Nothing
            Me.SelectedNode = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Before switching records, this checks for unsaved edits by comparing the FormState snapshot
    ''' taken at the last load with the controls' current state, and a null snapshot skips the
    ''' check.
    ''' </summary>
    Private Sub trvItems_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvItems.AfterSelect

        If Not Me.FormState Is Nothing Then
            If Not Me.FormState.Equals(Utilities.ControlState(tbcMain)) Then

                Dim dtrResult As DialogResult

                dtrResult = MessageBox.Show("The contents of this record has been changed." & vbCrLf & "Do you wish to save changes?", _
                     "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)

                If dtrResult = Windows.Forms.DialogResult.Yes Then
                    ' The handler is detached while saving and reselecting nodes, because setting
                    ' SelectedNode from code would otherwise re-enter this method. Every path
                    ' below reattaches it before leaving.
                    RemoveHandler trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect

                    If ValidateInformation() Then
                        Me.SaveChanges(True)
                        ' The save redraws the tree, so the clicked lot is selected again to be shown below.
                        For Each nodGroup As TreeNode In Me.trvItems.Nodes
                            For Each nodCode As TreeNode In nodGroup.Nodes
                                For Each nodLot As TreeNode In nodCode.Nodes
                                    If Not e.Node.Tag Is Nothing AndAlso nodLot.Tag Is e.Node.Tag Then Me.trvItems.SelectedNode = nodLot
                                Next
                            Next
                        Next
                    Else
                        ' When validation fails, selection returns to the previously loaded node
                        ' and the method exits, leaving the unsaved edits in place.
                        If Not Me.SelectedNode Is Nothing Then
                            Me.trvItems.SelectedNode = Me.SelectedNode
                        End If
                        AddHandler trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect
                        Exit Sub
                    End If
                    AddHandler trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect

                ElseIf dtrResult = Windows.Forms.DialogResult.No Then
                    ' Answering No drops the snapshot, so the edits are discarded and the clicked
                    ' node loads normally below.
                    Me.FormState = Nothing
                ElseIf dtrResult = Windows.Forms.DialogResult.Cancel Then
                    ' Cancel puts the selection back on the previous node without reloading it,
                    ' with the handler detached so no second prompt appears.
                    If Not Me.SelectedNode Is Nothing Then
                        RemoveHandler trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect
                        Me.trvItems.SelectedNode = Me.SelectedNode
                        AddHandler trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect
                    End If
                    Exit Sub
                End If
            End If
        End If

        Me.objCurrentAsset = Nothing
        Me.lblAssetDisplay.Text = ""
        Me.btnCloseShortPosition.Visible = False

        ' Only nodes whose Tag holds an asset object load into the editor. Group and code nodes
        ' clear and disable it instead.
        If Not Me.trvItems.SelectedNode Is Nothing AndAlso Not Me.trvItems.SelectedNode.Tag Is Nothing _
          AndAlso TypeOf Me.trvItems.SelectedNode.Tag Is FinancialStandard Then
            Me.tbcMain.Enabled = True
            Me.ShowAsset(CType(Me.trvItems.SelectedNode.Tag, FinancialFixedIncome))
            Me.objCurrentAsset = CType(Me.trvItems.SelectedNode.Tag, FinancialFixedIncome)
        Else
            Utilities.ClearControls(Me.tbcMain)
            Me.tbcMain.Enabled = False
        End If
        ' Takes the baseline snapshot of the loaded controls, which the next selection change
        ' compares against.
        Me.FormState = Utilities.ControlState(Me.tbcMain)
        Me.SelectedNode = Me.trvItems.SelectedNode
    End Sub

#Region " Prepare Existing Record for Viewing "

    ''' <summary>
    ''' Copies every stored field of the asset into the tabs, then reloads the dependent panels. For
    ''' sold assets it disables editing and drops objCurrentAsset.
    ''' </summary>
    Private Sub ShowAsset(ByVal argAsset As FinancialFixedIncome)

        Dim objAsset As FinancialFixedIncome = argAsset

        ' objCurrentAsset is set here, before the loaders further down that read it.
        Me.lblAssetDisplay.Text = argAsset.ToString()
        objCurrentAsset = argAsset

        'Main Tab
        Dim objExchange As Exchange = CType(CurrentEntity.ExchangeCollection.GetObjectById(objAsset.ExchangeID), Exchange)
        ' When the stored exchange ID matches no exchange, the first combo entry is shown instead.
        If objExchange IsNot Nothing Then
            cmbExchanges.SelectedItem = objExchange
        Else
            cmbExchanges.SelectedIndex = 0
        End If
        Me.dtePurchase.DateValue = objAsset.PurchaseDate
        Me.txtCUISP.Text = objAsset.CUSIP
        Me.txtISIN.Text = objAsset.ISIN
        Me.txtName.Text = objAsset.Name
        Me.txtShortname.Text = objAsset.Description
        Me.dtePurchase.DateValue = objAsset.PurchaseDate
        Me.dteMaturity.DateValue = objAsset.MaturityDate
        Me.dteFirstCoupon.DateValue = objAsset.FirstCouponDate
        Me.cbxFaceValue.DecimalValue = objAsset.FaceValue
        Me.ctxAcrruedIncomeBought.DecimalValue = objAsset.AccruedIncomeBought
        Me.aclAccruedIncome.AccountNumber = objAsset.AccruedIncomeAccountNumberUsed
        Me.dtxCouponRate.Text = objAsset.CouponRate
        Me.dtxPaymentInterval.Text = objAsset.CouponPaymentIntervalInMonths
        Me.dtxYieldToMaturity.Text = objAsset.YieldToMaturity
        'Asset Allocation
        Me.LoadAssetAllocationsTable()
        Me.cbxCostPerUnit.DecimalValue = objAsset.CostPerUnit
        Me.dtxNumberOfUnits.Text = objAsset.NumberOfUnitsPurchased

        ' The tax combo changes only when the stored tax ID resolves to a ConsumptionTax in the
        ' entity.
        Dim objTaxOnPurchaseAmount As ConsumptionTax = CType(CurrentEntity.ConsumptionTaxCollection.GetObjectById(objAsset.TaxIDOnPurchaseAmount), ConsumptionTax)
        If objTaxOnPurchaseAmount IsNot Nothing Then
            Me.cmbTaxOnPurchasePrice.SelectedItem = objTaxOnPurchaseAmount
        End If

        Me.cbxTaxAmountOnPurchase.DecimalValue = objAsset.TaxPaidOnPurchaseAmount
        Me.cbxBrokerage.DecimalValue = objAsset.BrokerageFee
        ' The brokerage tax combo resets to its first entry first, so an unresolved tax ID leaves
        ' that entry selected.
        Me.cmbTaxOnBrokerage.SelectedIndex = 0

        Dim objTaxOnBroker As ConsumptionTax = CType(CurrentEntity.ConsumptionTaxCollection.GetObjectById(objAsset.TaxIDOnBrokerage), ConsumptionTax)

        If objTaxOnBroker IsNot Nothing Then
            Me.cmbTaxOnBrokerage.SelectedItem = objTaxOnBroker
        End If

        Me.cbxTaxPaid.DecimalValue = objAsset.TaxAmountPaidOnBrokerage

        'Revaluation History
        Dim strReval As New System.Text.StringBuilder

        ' Revaluation keys are dates sorted ascending, and each line shows the entity culture's
        ' short date form with the value on that date at six decimal places.
        Dim lstbyDate As New ArrayList(objAsset.RevaluationCollection.GetAll.Keys)
        lstbyDate.Sort()

        For Each objDate As DateTime In lstbyDate
            strReval.Append(objDate.ToString("d", CurrentEntity.CultureInfo) & ": " & Utilities.FormatAsLocalCurrency(objAsset.GetValueOn(objDate).NewValue, 6) & vbCrLf)
        Next

        Me.txtRevalHistory.Text = strReval.ToString()

        ' Called directly with Nothing for sender and arguments, after the cost, units and fee
        ' fields are filled.
        Me.CapitalisedCostUpdater(Nothing, Nothing)

        'Other Tab
        Me.bclBroker.Card = CurrentEntity.BusinessCardCollection.GetCardByID(objAsset.BrokerID)
        Me.bclFundManager.Card = CurrentEntity.BusinessCardCollection.GetCardByID(objAsset.FundManagerID)
        Me.bclAdvisor.Card = CurrentEntity.BusinessCardCollection.GetCardByID(objAsset.AdvisorID)

        Me.LoadUserDefinedValues()
        Me.LoadOwnershipRecords()
        Me.LoadOwnershipTable()
        Me.LoadShortPositionClosures()
        Me.ctrAttachments.SetLinkedObject(Me.objCurrentAsset)

        ' The bank account combo is only set when the asset stores a non-empty bank account ID.
        If Not String.IsNullOrEmpty(objAsset.BankAccountID) Then
            Dim objBankAccount As BankAccount = CType(CurrentEntity.BankAccountCollection.GetObjectById(objAsset.BankAccountID), BankAccount)
            Me.cmbBankAccount.SelectedItem = objBankAccount
        End If

        Me.cmbTransactionToGenerate.SelectedItem = System.Enum.GetName(GetType(TransactionType), objAsset.TransactionGenerated)

        ' A negative value returned by the asset for today shows the close button.
        ' ValidateInformation describes negative units as a short position.
        If objAsset(Today) < 0 Then
            Me.btnCloseShortPosition.Visible = True
        End If

        ' Both load-range dates are reset to Date.MinValue on every display.
        Me.dteLoadStart.DateValue = Date.MinValue
        Me.dteLoadEnd.DateValue = Date.MinValue

        ' For sold assets both tabs are disabled and objCurrentAsset is cleared. This also skips
        ' the chronological check in ValidateInformation for them.
        If Me.objCurrentAsset.Status = AssetStatus.Sold Then
            Utilities.DisableControls(Me.tbpMain)
            Utilities.DisableControls(Me.tbpAdditional)
            Me.objCurrentAsset = Nothing
        Else
            Utilities.EnableControls(Me.tbpMain)
            Utilities.EnableControls(Me.tbpAdditional)
        End If

        ' The link text uses the asset code from the argument, because objCurrentAsset may have
        ' just been cleared for a sold asset.
        Me.LnkAddMore.Text = "Add More " & argAsset.Code
        Me.LnkAddMore.Visible = True

    End Sub

    ''' <summary>
    ''' Rebuilds the closure list from scratch, one display line per closing of the current asset,
    ''' and leaves the panel empty when no asset is loaded.
    ''' </summary>
    Public Sub LoadShortPositionClosures()
        pnlShortPositionClosures.Controls.Clear()
        If objCurrentAsset IsNot Nothing Then
            For Each objCurrent As ShortPositionClosing In objCurrentAsset.ShortPositionClosingCollection
                Dim uscNew As New ShortPositionClosingDisplayLine
                uscNew.Tag = objCurrent
                uscNew.Label1.Text = "Closed " & objCurrent.NumberOfUnits & " on " & Utilities.FormatDateAsString(objCurrent.DateOfTransaction)
                ' Row position and shading come from the count before the new line is added. Rows
                ' sit 25 pixels apart, and rows 0, 2, 4 are shaded, so the first row sits at y=0
                ' and is shaded and the second sits at y=25 and is not.
                uscNew.Location = New Point(0, pnlShortPositionClosures.Controls.Count * 25)
                If CDec(pnlShortPositionClosures.Controls.Count) Mod 2 = 0 Then
                    uscNew.BackColor = SystemColors.ControlLight
                End If
                pnlShortPositionClosures.Controls.Add(uscNew)
            Next
        End If
    End Sub

#End Region

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Both FormState and SelectedNode are cleared after saving, so the next tree selection
        ' loads without a save prompt.
        Me.SaveChanges(True)
        Me.FormState = Nothing
        Me.SelectedNode = Nothing
    End Sub

    ''' <summary>
    ''' Runs the checks in order and stops at the first failure, which shows a message and returns
    ''' False. The two tax comparisons only warn and never block, and the short-position question
    ''' blocks only when answered No.
    ''' </summary>
    Private Function ValidateInformation() As Boolean

        If txtName.Text.Trim.Length = 0 Then
            MessageBox.Show("Please type in a name for this financial asset.", "Blank Name", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtName.Focus()
            Return False
        End If
        If txtShortname.Text.Trim.Length = 0 Then
            MessageBox.Show("Please type in a shortname for this asset." & vbCrLf & vbCrLf & "This is typically the same as the code, and is used to create the Displayed As value", "Blank Shortname", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtShortname.Focus()
            Return False
        End If
        ' Date.MinValue is what the date control reports when it is empty or holds an invalid
        ' date.
        If Me.dtePurchase.DateValue = Date.MinValue Then
            MessageBox.Show("The purchase date field is either empty, or contains an invalid date." & vbCrLf & vbCrLf & _
                            "Please change the information in the purchase date field.", "Blank or Impossible Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dtePurchase.Focus()
            Return False
        ElseIf Me.dtePurchase.DateValue > Today Then
            MessageBox.Show("Purchase date must not be in the future." & vbCrLf & vbCrLf & _
                      "Please change the purchase date.", "Future Purchase", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        ElseIf Me.dtePurchase.DateValue < CurrentEntity.DateFormed Then
            MessageBox.Show("Purchase date may not be before the formation date of this entity." & vbCrLf & vbCrLf & _
                     "Please change the purchase date or change the date of formation for this entity.", "Purchase Date is before Date Formed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        If CDec(dtxNumberOfUnits.Text) = 0 Then
            MessageBox.Show("Number of Units must be not be equal to zero.", "Illegal Amount", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        ' Any non-zero accrued income, including a negative one, needs an accrued-income account
        ' selected.
        If ctxAcrruedIncomeBought.DecimalValue <> 0 AndAlso aclAccruedIncome.Account Is Nothing Then
            MessageBox.Show("You have entered an amount of accrued income bought, but you have not specified the account to use to record this amount." & vbCrLf & vbCrLf & _
                            "Please specify the account by selecting a value for 'Account for Accrued Income'.", "No account selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        ' The confirmation appears only when adding a record. In edit mode negative units pass
        ' without a question.
        If CDec(Me.dtxNumberOfUnits.Text) < 0 AndAlso Me.Mode = FormMode.Add Then
            Dim dtrResults As System.Windows.Forms.DialogResult

            dtrResults = MessageBox.Show("You have entered a negative number of units." & vbCrLf & vbCrLf & _
                                            "A negative number of units will establish a short position in " & Me.txtCUISP.Text & "." & vbCrLf & vbCrLf & _
                                            "Are you sure you wish to proceed with establishing a short position?" & vbCrLf & _
                                             "(if you entered a negative number by mistake, or do not know what a short position is, click No)", _
                                            "Establish short position?", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)

            If dtrResults = System.Windows.Forms.DialogResult.No Then
                Return False
            End If
        End If

        If TypeOf Me.cmbTaxOnPurchasePrice.SelectedItem Is ConsumptionTax Then
            Dim objTax As ConsumptionTax = CType(Me.cmbTaxOnPurchasePrice.SelectedItem, ConsumptionTax)
            ' The expected tax is units times cost per unit times the percentage, rounded to two
            ' places. For example, 100 units at 9.50 with 10 percent tax gives 95.00, and any
            ' other entered amount triggers the warning.
            Dim decTaxAmount As Decimal = CDec(Me.dtxNumberOfUnits.Text) * Me.cbxCostPerUnit.DecimalValue * (objTax.Percentage / 100)
            ' Math.Round on a Decimal uses banker's rounding by default, so 2.125 becomes 2.12
            ' before the comparison.
            decTaxAmount = Math.Round(decTaxAmount, 2)

            If Me.cbxTaxAmountOnPurchase.DecimalValue <> decTaxAmount Then
                MessageBox.Show("It looks like tax amount on purchase price has been changed" & vbCrLf & "from " & Utilities.FormatAsLocalCurrency(decTaxAmount, 2) & _
                                " to " & Utilities.FormatAsLocalCurrency(Me.cbxTaxAmountOnPurchase.DecimalValue, Me.cbxTaxAmountOnPurchase.ActualDecimalPlaces) & "." & vbCrLf & vbCrLf & _
                           "Please note that this transaction may not display correctly when being recalled" & vbCrLf & "in the Cash Payment or General Journal screens." & vbCrLf & vbCrLf & _
                           "For full details of this transaction please see the Transaction Reporter screen.", _
                           "Tax amount changed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If

        If TypeOf Me.cmbTaxOnBrokerage.SelectedItem Is ConsumptionTax Then
            Dim objTax As ConsumptionTax = CType(Me.cmbTaxOnBrokerage.SelectedItem, ConsumptionTax)
            ' Brokerage tax is the fee times the percentage, so a 50.00 fee at 10 percent is
            ' expected to carry 5.00 tax.
            Dim decTaxAmount As Decimal = Me.cbxBrokerage.DecimalValue * (objTax.Percentage / 100)
            decTaxAmount = Math.Round(decTaxAmount, 2)

            If Me.cbxTaxPaid.DecimalValue <> decTaxAmount Then
                MessageBox.Show("It looks like tax amount on brokerage has been changed" & vbCrLf & "from " & Utilities.FormatAsLocalCurrency(decTaxAmount, 2) & _
                                " to " & Utilities.FormatAsLocalCurrency(Me.cbxTaxPaid.DecimalValue, Me.cbxTaxPaid.ActualDecimalPlaces) & "." & vbCrLf & vbCrLf & _
                         "Please note that this transaction may not display correctly when being recalled" & vbCrLf & "in the Cash Payment or General Journal screens." & vbCrLf & vbCrLf & _
                         "For full details of this transaction please see the Transaction Reporter screen.", _
                         "Tax amount changed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If

        Dim decTotalAllocations As Decimal = 0
        ' Every allocation line must be zero or more, and the total must be exactly 0 or exactly
        ' 100. Lines of 60 and 40 pass, while 60 and 30, totalling 90, are rejected.
        For Each pplAssetAlloc As AllocationPercentageLine In Me.pnlAssetAllocation.Controls
            Dim decCurrent As Decimal = CDec(pplAssetAlloc.vtxPercentage.Text)
            If decCurrent >= 0 Then
                decTotalAllocations += decCurrent
            Else
                MessageBox.Show("Asset Allocation percentage values can not be less than zero.", "Invalid Asset Allocation percentage", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Next

        If decTotalAllocations <> 0 AndAlso decTotalAllocations <> 100 Then
            MessageBox.Show("Total of Asset Allocation percentage values must be 100 or 0.", "Invalid Total of Asset Allocation percentage", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        ' A blank ownership total is written back as "0" so the numeric checks below can read it,
        ' and a total of 0 counts as valid.
        If Me.txtOwnershipTableTotal.Text.Trim.Length = 0 Then
            Me.txtOwnershipTableTotal.Text = "0"
        End If

        If CDec(Me.txtOwnershipTableTotal.Text) <> 100 AndAlso CDec(Me.txtOwnershipTableTotal.Text) <> 0 Then
            MessageBox.Show("The total of the allocations between investors, as entered in the Ownership Table must be either" & vbCrLf & _
                             "100 % or 0 %" & vbCrLf & vbCrLf & _
                            "Please change the allocations in the Ownership Table.", _
                            "Incorrect Ownership Table", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Else
            ' The negative-line check runs only when the total is 0 or 100, so a table like 120
            ' and -20 still fails here.
            For Each lneItem As OwnershipTableLine In Me.pnlOwnershipTable.Controls
                If CDec(lneItem.dtxInvestorPercentage.Text) < 0 Then
                    MessageBox.Show("One or more of the allocations under the Ownership Table are negative." & vbCrLf & vbCrLf & _
                                "This table can only accept non-negative values.", "Negative Percentage", _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            Next
        End If

        ' The chronological-order check runs only for a loaded, unsold asset, and any non-blank
        ' text it returns blocks the save with that text as the message.
        If Not Me.objCurrentAsset Is Nothing Then
            Dim strError As String = FinancialAssetActivity.ValidationString(Me.objCurrentAsset.ID, Me.objCurrentAsset.ToString, Me.AssetClassNumber, Me.dtePurchase.DateValue, "Purchase or update")
            If strError.Trim.Length > 0 Then
                MessageBox.Show(strError, "Chronological order violated", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        End If

        Return True

    End Function

End Class
