' Displays a physical asset picked in a tree, checks the edited values and writes them back to the
' asset before saving the whole entity. Selecting a node compares the FormState snapshot of
' grpMain with its current control state and offers to save, discard or cancel. It then clears the
' controls, fills them through ShowAsset and records a new snapshot together with SelectedNode.
' SaveChanges runs ValidateInformation, copies the form's fields, tables and lists into
' ClassVariableobjCurrentAsset, updates the asset collection, optionally redraws the tree and
' saves the entity. It then clears FormState and SelectedNode so that the next selection finds no
' pending changes. GetConfirmationMessage builds a summary of the purchase details and returns the
' user's Yes or No.
Imports Microsoft.VisualBasic.CompilerServices
Partial Public Class FrmAddManagePhysicalStandard
    Inherits System.Windows.Forms.Form

#Region "Methods"

    ''' <summary>
    ''' Builds a multi-line summary and returns True only when the user answers Yes.
    ''' SelectedItem.ToString is called on the tax, transaction and bank account combo boxes, so
    ''' each of them needs a selection before this is called.
    ''' </summary>
    Private Function GetConfirmationMessage() As Boolean

        Dim strMessage As New System.Text.StringBuilder
        ' AppendLine already ends each line, so the extra ControlChars.NewLine adds a blank line
        ' that separates the groups of values.
        strMessage.AppendLine("The details of the asset are as follows:" & ControlChars.NewLine)
        strMessage.AppendLine("Asset: " & Me._UclShortName.Text & ControlChars.NewLine)
        ' The "d" format with the entity's culture gives that culture's short date pattern, which
        ' is the same way ShowAsset formats revaluation dates.
        strMessage.AppendLine("Acquisition date: " & Me.dctAcquisitionDate.DateValue.ToString("d", GlobalValues.CurrentEntity.CultureInfo))

        strMessage.AppendLine("Purchase Price(ex Tax): " & Me.cbxPurchasePrice.Text)
        strMessage.AppendLine("Tax on Purchase: " & Me.cboTaxOnPurchasePrice.SelectedItem.ToString)
        strMessage.AppendLine("Tax Amount on Purchase: " & Me.cbxTaxAmountOnPurchase.Text & ControlChars.NewLine)

        strMessage.AppendLine("Cost of Acquisition(ex Tax): " & Me.cbxCostOfAcq.Text)
        strMessage.AppendLine("Tax on Cost: " & Me.cboTaxOnCostOfAcquisition.SelectedItem.ToString)
        strMessage.AppendLine("Tax Amount on Cost: " & Me.cbxTaxAmtOnCostOfAcquisition.Text & ControlChars.NewLine)

        strMessage.AppendLine("Transaction: " & Me.cbxTransactionToGenerate.SelectedItem.ToString)
        strMessage.AppendLine("Bank Account: " & Me.cboBankAccounts.SelectedItem.ToString)

        strMessage.AppendLine("Install and Ready to use date: " & Me.dctInstallAndReadyForUse.DateValue.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & ControlChars.NewLine & ControlChars.NewLine)
        strMessage.AppendLine("Are you sure you wish to add this Asset?")

        If MessageBox.Show(strMessage.ToString, "Confirm Addition", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Runs after the user picks a node. Any unsaved edits to the previous asset are handled first,
    ''' and only then is the new node's asset loaded.
    ''' </summary>
    Private Sub trvItems_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvItems.AfterSelect

        If (Not Me.FormState Is Nothing) Then
            ' FormState holds the control state taken when the previous asset was shown, so any
            ' difference means the user edited something since then.
            If Not Me.FormState.Equals(ControlState(Me.grpMain)) Then
                Dim result As DialogResult = MessageBox.Show("The contents of this record has been changed." & vbNewLine & "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                If result = Windows.Forms.DialogResult.Yes Then
                    ' The handler is detached so that the node changes made by SaveChanges and
                    ' below do not re-enter this method while a decision is still pending.
                    RemoveHandler Me.trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect
                    Me.SaveChanges()
                    ' SaveChanges only resets FormState when validation passes; otherwise keep the
                    ' previous node and the unsaved edits on screen.
                    If Me.FormState IsNot Nothing AndAlso Me.SelectedNode IsNot Nothing Then
                        trvItems.SelectedNode = Me.SelectedNode
                    End If
                    ' The save redraws the tree, so the clicked asset is selected again to be shown below.
                    If Me.FormState Is Nothing AndAlso e.Node.Tag IsNot Nothing Then
                        ' The lookup is by Tag because e.Node belongs to the nodes that existed
                        ' before the save.
                        trvItems.SelectedNode = Utilities.FindNodeByTag(trvItems.Nodes, e.Node.Tag)
                    End If
                    AddHandler Me.trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect
                    ' A non-empty FormState here means validation failed, so the method stops
                    ' before the controls are cleared and the user's edits are lost.
                    If Me.FormState IsNot Nothing Then
                        Return
                    End If
                ElseIf result = Windows.Forms.DialogResult.No Then
                    ' Dropping the snapshot discards the edits; the code below then loads the
                    ' clicked node as normal.
                    Me.FormState = Nothing
                ElseIf result = Windows.Forms.DialogResult.Cancel Then
                    ' The old node is selected again with the handler detached, so this reverted
                    ' selection does not reopen the prompt and the edits stay on screen.
                    If Not Me.SelectedNode Is Nothing Then
                        RemoveHandler Me.trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect
                        trvItems.SelectedNode = Me.SelectedNode
                        AddHandler Me.trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect
                    End If
                    Return
                End If
            End If
        End If

        ' The controls and the current asset are reset before anything is loaded, so a node
        ' without an asset leaves nothing from the previous one behind.
        ClearControls(grpMain)
        Me.ClassVariableobjCurrentAsset = Nothing

        ' Only nodes whose Tag is an Asset show details; a missing Tag or a Tag of another type
        ' disables grpMain instead.
        If trvItems.SelectedNode IsNot Nothing AndAlso trvItems.SelectedNode.Tag IsNot Nothing AndAlso TypeOf (trvItems.SelectedNode.Tag) Is Asset Then

            grpMain.Enabled = True
            Me.ShowAsset(DirectCast(Me.trvItems.SelectedNode.Tag, Asset))

            ' ShowAsset sets ClassVariableobjCurrentAsset to Nothing for sold assets, so it is
            ' assigned again here. The cast needs the Tag to be a PhysicalAsset and throws for any
            ' other Asset subtype.
            Me.ClassVariableobjCurrentAsset = DirectCast(Me.trvItems.SelectedNode.Tag, PhysicalAsset)

            ' The selected asset's own ID is handed to the parent selector as
            ' CustomAssettoExclude.
            Me._AssetParentSelector1.CustomAssettoExclude = DirectCast(Me.trvItems.SelectedNode.Tag, Asset).ID

            ' Sold assets are made read-only on every tab page; any other status re-enables them,
            ' because a sold asset shown earlier may have left them disabled.
            If Me.ClassVariableobjCurrentAsset.Status = AssetStatus.Sold Then
                For Each tp As TabPage In Me._TabControl.TabPages
                    Utilities.DisableControls(tp)
                Next
            Else
                For Each tp As TabPage In Me._TabControl.TabPages
                    Utilities.EnableControls(tp)
                Next
                Me.setAble(False)
                ChangeControlsVisibilityForAddMode(True)
            End If

            ' The depreciation schedule link follows the checkbox that ShowAsset has just set.
            If Me.chkDepreciationReqd.Checked = True Then
                LnkLblDpSchReqd.Enabled = True
            Else
                LnkLblDpSchReqd.Enabled = False
            End If

        Else
            Utilities.ClearControls(grpMain)
            grpMain.Enabled = False
            Me._AssetParentSelector1.CustomAssettoExclude = Nothing
        End If

        ' The snapshot is taken only after everything is loaded, so a later comparison detects
        ' changes the user makes and not those made while loading.
        Me.FormState = ControlState(Me.grpMain)
        Me.SelectedNode = trvItems.SelectedNode

    End Sub

    ''' <summary>
    ''' Copies one physical asset into the controls. The argument must be a PhysicalAsset because of
    ''' the DirectCast. The asset's partial payments are summed into the four price and tax boxes.
    ''' </summary>
    Private Sub ShowAsset(ByVal argAsset As Asset)

        Dim objCurrentAsset As PhysicalAsset

        objCurrentAsset = DirectCast(argAsset, PhysicalAsset)
        Me.ClassVariableobjCurrentAsset = objCurrentAsset

        Me.LoadAssetAllocationsTable()
        Me.LoadUserDefinedValues()
        Me.LoadOwnershipTable()

        ' The tax combos are set only when an ID is present; an empty or missing ID leaves the
        ' combo in whatever state the earlier clearing left it.
        If Not (objCurrentAsset.TaxOnPurchaseID Is Nothing OrElse objCurrentAsset.TaxOnPurchaseID.Equals(String.Empty)) Then
            Me.cboTaxOnPurchasePrice.SelectedItem = DirectCast(GlobalValues.CurrentEntity.ConsumptionTaxCollection.GetObjectById(objCurrentAsset.TaxOnPurchaseID), ConsumptionTax)
        End If

        If Not (objCurrentAsset.TaxOnCostID Is Nothing OrElse objCurrentAsset.TaxOnCostID.Equals(String.Empty)) Then
            Me.cboTaxOnCostOfAcquisition.SelectedItem = DirectCast(GlobalValues.CurrentEntity.ConsumptionTaxCollection.GetObjectById(objCurrentAsset.TaxOnCostID), ConsumptionTax)
        End If

        Me._UclShortName.Text = ClassVariableobjCurrentAsset.ShortName
        Me.cboBankAccounts.SelectedItem = GlobalValues.CurrentEntity.BankAccountCollection.GetObjectById(objCurrentAsset.BankAccountID)

        ' The combo holds enum names as strings, so the name is selected. Only CashPayment and
        ' GeneralJournal are mapped; any other value leaves the selection unchanged.
        Select Case objCurrentAsset.TransactionGenerated
            Case TransactionType.CashPayment
                Me.cbxTransactionToGenerate.SelectedItem = System.Enum.GetName(GetType(TransactionType), TransactionType.CashPayment)
            Case TransactionType.GeneralJournal
                Me.cbxTransactionToGenerate.SelectedItem = System.Enum.GetName(GetType(TransactionType), TransactionType.GeneralJournal)
        End Select

        Me._UclStreet.Text = ClassVariableobjCurrentAsset.Address.Street
        Me._UclSuburb.Text = ClassVariableobjCurrentAsset.Address.Suburb
        Me._UclState.Text = ClassVariableobjCurrentAsset.Address.State
        Me._UclCountry.Text = objCurrentAsset.Address.Country
        Me._UclPostCode.Text = objCurrentAsset.Address.Postcode

        Me.dctAcquisitionDate.DateValue = objCurrentAsset.AcquisitionDate


        ' A master asset selects the "No" improvement option. Otherwise the parent is looked up by
        ' ImprovementParentID and stored in the selector's text box Tag, which is where
        ' SaveChanges reads it back from.
        If objCurrentAsset.IsMaster Then
            Me._RBttnImpNO.Checked = True
        Else
            Me._RBttnImpYes.Checked = True
            Dim LParent As PhysicalAsset
            LParent = DirectCast(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(objCurrentAsset.ImprovementParentID), PhysicalAsset)
            Me._AssetParentSelector1._Tbx.Tag = LParent
            Me._AssetParentSelector1._Tbx.Text = LParent.ShortName
        End If

        Dim objPartialPayment As PartialPayment
        Dim dclAmount, dclTaxAmountOnAmount, dclFee, dclTaxAmountOnFee As Decimal
        ' Each box shows a total across all partial payments. For example, payments of 1000 and
        ' 500 with fees of 20 and 10 show a purchase price of 1500 and a cost of acquisition of
        ' 30.
        For Each objPartialPayment In objCurrentAsset.PartialPayments.FullTable.Values
            dclAmount += objPartialPayment.Amount
            dclTaxAmountOnAmount += objPartialPayment.TaxOnAmount
            dclFee += objPartialPayment.Fee
            dclTaxAmountOnFee += objPartialPayment.TaxAmountOnFee
        Next

        Dim dtmRevalDate As Date
        Dim StrBuilder As New Text.StringBuilder
        ' The revaluation keys are copied and sorted so the history is listed in ascending date
        ' order. The loop reads each key as a Date, so every key must be a date.
        Dim aryKeyList As New ArrayList(objCurrentAsset.RevaluationCollection.GetAll.Keys)
        aryKeyList.Sort()

        For Each dtmRevalDate In aryKeyList
            StrBuilder.Append(dtmRevalDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & ": " & Utilities.FormatAsLocalCurrency(objCurrentAsset.GetValueOn(dtmRevalDate).NewValue, 6) & ControlChars.NewLine)
        Next
        Me.txtRevalHistory.Text = StrBuilder.ToString

        Me.cbxPurchasePrice.DecimalValue = dclAmount
        Me.cbxTaxAmountOnPurchase.DecimalValue = dclTaxAmountOnAmount
        Me.cbxCostOfAcq.DecimalValue = dclFee
        Me.cbxTaxAmtOnCostOfAcquisition.DecimalValue = dclTaxAmountOnFee

        Me.dctInstallAndReadyForUse.DateValue = objCurrentAsset.DateBuilt
        ' CStr converts using the current culture, and ValidateInformation later converts this
        ' text back with CType.
        Me.dtxOwnershipPercentage.Text = CStr(objCurrentAsset.OwnershipPercentage)

        Me.chkDepreciationReqd.Checked = objCurrentAsset.DepreciationRequired

        If Me.chkDepreciationReqd.Checked = True Then
            LnkLblDpSchReqd.Enabled = True
        Else
            LnkLblDpSchReqd.Enabled = False
        End If

        'Insurance
        If objCurrentAsset.ManagedByID IsNot Nothing Then
            ' The card lines are set only when an ID is stored, so with no ID they keep their
            ' state from before this call.
            Me.BusinessCardLine1.Card = GlobalValues.CurrentEntity.BusinessCardCollection.GetCardByID(objCurrentAsset.ManagedByID)
        End If

        Me._AccountLineDepreciationExpense.Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(objCurrentAsset.DepreciationExpenseAccountNumber)
        Me._AccountLnAccumulatedDepreciation.Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(objCurrentAsset.AccumulatedDepreciationAccountNumber)

        If objCurrentAsset.InsurerID IsNot Nothing Then
            Me.BusinessCardLine2.Card = GlobalValues.CurrentEntity.BusinessCardCollection.GetCardByID(objCurrentAsset.InsurerID)
        End If

        Me._CuBxInsuredValue.DecimalValue = objCurrentAsset.InsuredValue
        Me._TbxPolicyNumber.Text = objCurrentAsset.PolicyNumber
        Me._RTBPolicyDescription.Text = objCurrentAsset.PolicyDescription

        Me._DCPolicyStartdate.DateValue = objCurrentAsset.PolicyStartDate
        Me._DCPolicyRenewalDate.DateValue = objCurrentAsset.PolicyRenewalDate

        Dim objCard As BusinessCard
        ' The list boxes are cleared before they are refilled, so moving from one asset to another
        ' does not add to the entries already there.
        Me.LbxtenantsInCommon.Items.Clear()
        For Each objCard In objCurrentAsset.TenantInCommonCollection
            Me.LbxtenantsInCommon.Items.Add(objCard)
        Next

        Dim objAssetTenant As AssetTenant
        Me.LBxTenants.Items.Clear()

        For Each objAssetTenant In objCurrentAsset.TenantCollection
            Me.LBxTenants.Items.Add(objAssetTenant)
        Next

        Me.atcAttachments.lstAttachments.Items.Clear()
        ' The old attachment entries are cleared before the control is linked to this asset.
        Me.atcAttachments.SetLinkedObject(CType(ClassVariableobjCurrentAsset, ManageInvestObjectBase))

        Me._RtbDescription.Text = objCurrentAsset.Description

        ' A sold asset has its main, insurance and ownership tabs disabled and the current asset
        ' cleared. When this is reached from trvItems_AfterSelect, that handler assigns the asset
        ' again right after this call.
        If ClassVariableobjCurrentAsset.Status = AssetStatus.Sold Then
            Utilities.DisableControls(TabMain)
            Utilities.DisableControls(TabInsurance)
            Utilities.DisableControls(TabOwnership)
            Me.ClassVariableobjCurrentAsset = Nothing
        End If
        objCurrentAsset = Nothing

    End Sub

    ''' <summary>
    ''' A full asset save happens only when a node with a Tag is selected, an asset is loaded and
    ''' TabMain is enabled. In every other case only the entity file is saved.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If Not Me.trvItems.SelectedNode Is Nothing AndAlso _
          Not Me.trvItems.SelectedNode.Tag Is Nothing AndAlso _
          Not (Me.ClassVariableobjCurrentAsset Is Nothing) AndAlso _
          Me.TabMain.Enabled = True Then

            Me.SaveChanges()
            ' Both fields are reset after the asset save, whatever the result of validation inside
            ' SaveChanges.
            Me.FormState = Nothing
            Me.SelectedNode = Nothing
        Else
            ' Saves the entity without touching any asset and then confirms the save to the user.
            Controller.SaveCurrentEntity(False)
            Me.FormState = Nothing
            Me.SelectedNode = Nothing
            MessageBox.Show("Entity file has been updated and saved.", "Entity Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

    End Sub

    ''' <summary>
    ''' Validates the information captured on the form
    ''' </summary>
    Private Function ValidateInformation() As Boolean

        ' The checks run in order, and the first failure shows its own message and returns False,
        ' so at most one error is reported for each save.
        Dim dtmAcquisitionDate As Date = Me.dctAcquisitionDate.DateValue

        If Me._UclShortName.Text.Trim.Length = 0 Then
            MessageBox.Show("Short Name may not be blank.", "Value Not Supplied Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        ' Date.MinValue is treated as a date that was not entered.
        If dtmAcquisitionDate = Date.MinValue Then
            MessageBox.Show("Date of Acquisition may not be blank.", "Date not supplied Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        If dtmAcquisitionDate < GlobalValues.CurrentEntity.DateFormed Then

            MessageBox.Show("Date of Acquisition can not be before Date of Formation. Please either change the Date of Acquisition " & FormatDateAsString(dtmAcquisitionDate) & " or change the Date of Formation " & FormatDateAsString(GlobalValues.CurrentEntity.DateFormed) & " .", "Invalid Date supplied Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False

        End If
        ' Comparing with tomorrow at midnight lets any time on today's date pass, while any date
        ' from tomorrow onward is rejected.
        If dtmAcquisitionDate >= Date.Today.AddDays(1) Then
            MessageBox.Show("Date of Acquisition can not be in the future.", "Invalid Date Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        Dim asaLine As AllocationPercentageLine
        Dim VarPercentageValue As Decimal
        Dim dcTotalAllocations As Decimal = 0

        ' Every control in the panel is read as an AllocationPercentageLine. Blank or non-numeric
        ' percentage text makes CType throw instead of returning False.
        For Each asaLine In pnlAssetAllocation.Controls
            VarPercentageValue = CType(asaLine.vtxPercentage.Text, Decimal)
            If VarPercentageValue >= 0 Then
                dcTotalAllocations += VarPercentageValue
            Else
                MessageBox.Show("Asset Allocation percentage values can not be less than zero.", "Invalid Asset Allocation percentage", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Next

        ' Allocations must total exactly 0 or 100. For example, 60 and 40 pass, while 60 and 30
        ' give 90 and fail.
        If Not (dcTotalAllocations = 0 OrElse dcTotalAllocations = 100) Then
            MessageBox.Show("Total of Asset Allocation percentage values must be 100 or 0.", "Invalid Total of Asset Allocation percentage", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        Dim ownLine As AllocationPercentageLine
        Dim dcOwnShipVarPercentage As Decimal
        Dim dcTotalOwnership As Decimal = 0
        ' Ownership lines follow the same rule: none may be negative, and the total must be 0 or
        ' 100.
        For Each ownLine In PnlOwnsershipTable.Controls

            dcOwnShipVarPercentage = CDec(ownLine.vtxPercentage.Text)

            If dcOwnShipVarPercentage >= 0 Then
                dcTotalOwnership += dcOwnShipVarPercentage
            Else
                MessageBox.Show("Please ensure individual ownership percentages are greater than 0 and try again.", "Invalid Ownership Percentage Total", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Next

        If Not (dcTotalOwnership = 100 OrElse dcTotalOwnership = 0) Then
            MessageBox.Show("Please ensure that the ownership percentage total is 0 or 100 and try again.", "Invalid Ownership Percentage Total", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        ' This asset's own ownership percentage must lie above 0 and at most 100. A value of 0
        ' fails, 100 passes and 100.5 fails.
        If CType(Me.dtxOwnershipPercentage.Text, Decimal) <= 0 Then
            MessageBox.Show("Please ensure ownership percentage of this asset is greater than 0 and try again.", "Invalid Ownership Percentage value", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        If CType(Me.dtxOwnershipPercentage.Text, Decimal) > 100 Then
            MessageBox.Show("Please ensure individual ownership percentages are not greater than 100 and try again.", "Invalid Ownership Percentage", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        ' Zero passes each of the amount checks that follow; only negative values are rejected.
        If CType(Me.cbxPurchasePrice.Text, Decimal) < 0 Then
            MessageBox.Show("Purchase Price value can not be negative.", "Invalid Purchase Price value", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        If CType(Me.cbxTaxAmountOnPurchase.Text, Decimal) < 0 Then
            MessageBox.Show("Please ensure tax amount on purchase price is a positive value and try again.", "Invalid Tax Amount on Purchase", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        If CType(Me.cbxCostOfAcq.Text, Decimal) < 0 Then
            MessageBox.Show("Please ensure Cost of Acquisition(ex Tax) is greater than 0 and try again.", _
                           "Invalid Cost of Acquisition(ex Tax) value supplied Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        If CType(Me.cbxTaxAmtOnCostOfAcquisition.Text, Decimal) < 0 Then
            MessageBox.Show("Please ensure Tax Amount on Cost value is greater than 0 and try again.", "Invalid Tax Amount on Cost", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        If CType(Me._CuBxInsuredValue.Text, Decimal) < 0 Then
            MessageBox.Show("Please sure insured value is greater than 0 and try again.", "Invalid Insured value", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If


        Return True

    End Function

    ''' <summary>
    ''' Writes the form back into ClassVariableobjCurrentAsset. Passing False for BlnDrawTree skips
    ''' the tree redraw and the switch to View mode, although the controls are still cleared.
    ''' </summary>
    Private Sub SaveChanges(Optional ByVal BlnDrawTree As Boolean = True)

        ' If validation fails, nothing is written and FormState and SelectedNode keep their
        ' values, which trvItems_AfterSelect checks after calling this method.
        If ValidateInformation() = True Then

            ' With no current asset, only the entity save at the end of this method runs.
            If Not ClassVariableobjCurrentAsset Is Nothing Then
                With ClassVariableobjCurrentAsset
                    .ShortName = Me._UclShortName.Text
                    .AssetClassNumber = AssetClassNumber
                    ' The asset's ledger account is renamed to match the new short name.
                    GlobalValues.CurrentEntity.AccountCollection.GetAccount(.AccountNumber).Name = .ShortName.ToString

                    'Handle AccumulatedDepreciationAccountNumber account
                    Dim dclARef As String
                    Dim intAccNumber As Integer
                    Dim objAccountResultHeader As Account ' added new account
                    Dim objAccountExisting As Account ' existing
                    dclARef = CStr(GlobalValues.CurrentEntity.AccountReferences.Item("ACCDEPHDR-ACCDEP")) 'Accumulated depreciation
                    ' The per-asset account number is the referenced header number plus the asset
                    ' class. For example, a reference of 1700 and class 3 give 1703, and the
                    ' per-asset key is "1703 - " followed by the asset ID.
                    intAccNumber = CInt(dclARef) + CInt(.AssetClassNumber)

                    objAccountExisting = GlobalValues.CurrentEntity.AccountCollection.GetAccount(CStr(intAccNumber))

                    objAccountResultHeader = GlobalValues.CurrentEntity.AccountCollection.GetAccount(intAccNumber.ToString & " - " & .ID)
                    ' If the asset already points at its own per-asset account, that account is
                    ' renamed to the header account's name plus the short name. Otherwise the
                    ' number is taken from the account line on the form.
                    If Not .AccumulatedDepreciationAccountNumber Is Nothing AndAlso _
                      .AccumulatedDepreciationAccountNumber.Equals(intAccNumber.ToString & " - " & .ID) Then
                        ' let it carry
                        objAccountResultHeader.Name = objAccountExisting.Name & " - " & .ShortName

                    Else
                        .AccumulatedDepreciationAccountNumber = _AccountLnAccumulatedDepreciation.AccountNumber
                    End If

                    ' An empty account line keeps the stored expense account instead of blanking
                    ' it.
                    If Not (_AccountLineDepreciationExpense.AccountNumber Is Nothing OrElse _AccountLineDepreciationExpense.AccountNumber.Equals("")) Then
                        .DepreciationExpenseAccountNumber = _AccountLineDepreciationExpense.AccountNumber
                    End If

                    'Added this code section to set the improvement parent
                    If _RBttnImpYes.Checked = True Then
                        ' The parent comes from the Tag that ShowAsset or the selector set. If
                        ' that Tag is empty, ImprovementParentID stays as it was.
                        If Me._AssetParentSelector1._Tbx.Tag IsNot Nothing Then
                            Dim parentAsset As PhysicalAsset = DirectCast(Me._AssetParentSelector1._Tbx.Tag, PhysicalAsset)
                            .ImprovementParentID = parentAsset.ID
                            Debug.WriteLine("improvement assigned")
                        Else
                            Debug.WriteLine("Me._AssetParentSelector1.Tag is nothing ")
                        End If
                    Else
                        '' the improvement parenttag could be nulled
                        .ImprovementParentID = ""
                    End If


                    ' A new Address object replaces the old one rather than the stored one being
                    ' changed in place.
                    Dim objAddress As New Address
                    objAddress.Street = Me._UclStreet.Text
                    objAddress.Suburb = Me._UclSuburb.Text
                    objAddress.State = Me._UclState.Text
                    objAddress.Postcode = Me._UclPostCode.Text
                    objAddress.Country = Me._UclCountry.Text
                    .Address = objAddress

                    ' The allocation table is rebuilt from the panel, and lines at 0 percent are
                    ' left out, so a table totalling 0 is saved as empty.
                    .AssetAllocationTable.Clear()

                    Dim asaLine As AllocationPercentageLine
                    Dim objAssetA As AssetAllocationUnit

                    For Each asaLine In pnlAssetAllocation.Controls

                        If CType(asaLine.vtxPercentage.Text, Decimal) > 0 Then
                            objAssetA = New AssetAllocationUnit
                            objAssetA.Name = asaLine.lblAllocationCategoryName.Text
                            objAssetA.Percentage = CType(asaLine.vtxPercentage.Text, Decimal)
                            .AssetAllocationTable.Add(objAssetA)
                        End If
                    Next

                    .AcquisitionDate = Me.dctAcquisitionDate.DateValue
                    .DateBuilt = Me.dctInstallAndReadyForUse.DateValue

                    .OwnershipPercentage = CType(Me.dtxOwnershipPercentage.Text, Decimal)
                    .DepreciationRequired = Me.chkDepreciationReqd.Checked

                    ' Every schedule item is stamped with this asset's ID, but only while
                    ' depreciation is required.
                    If .DepreciationRequired = True Then
                        Dim objDepitem As DepreciationItem
                        For Each objDepitem In .DepreciationSchedule.Items
                            objDepitem.AssetID = .ID
                        Next
                    End If

                    ' Insurance
                    'Save the managed by ID
                    If Me.BusinessCardLine1.Card IsNot Nothing Then
                        .ManagedByID = BusinessCardLine1.Card.ID
                    Else
                        System.Console.WriteLine("ManagedByID was not set")
                    End If

                    If Not (Me._AccountLineDepreciationExpense.AccountNumber Is Nothing OrElse Me._AccountLineDepreciationExpense.AccountNumber.Equals("")) Then
                        .DepreciationExpenseAccountNumber = Me._AccountLineDepreciationExpense.AccountNumber
                    End If

                    If Me.BusinessCardLine2.Card IsNot Nothing Then
                        .InsurerID = BusinessCardLine2.Card.ID
                    Else
                        System.Console.WriteLine("InsurerID was not set")
                    End If

                    ' CType can throw on text that is not numeric, but ValidateInformation has
                    ' already converted this same text without error.
                    .InsuredValue = CType(Me._CuBxInsuredValue.Text, Decimal)
                    .PolicyNumber = Me._TbxPolicyNumber.Text
                    .PolicyDescription = Me._RTBPolicyDescription.Text
                    .PolicyStartDate = Me._DCPolicyStartdate.DateValue
                    .PolicyRenewalDate = Me._DCPolicyRenewalDate.DateValue

                    ' User-defined values are rebuilt with each line's label text as the key.
                    .UserDefinedTable.Clear()

                    If Me.pnlUserDefined.Controls.Count > 0 Then
                        Dim udfLine As UserDefinedDisplay
                        For Each udfLine In pnlUserDefined.Controls
                            ClassVariableobjCurrentAsset.UserDefinedTable(udfLine.lblKey.Text) = udfLine.txtValue.Text
                        Next
                    End If

                    ' Both tenant collections are cleared and refilled from the list boxes, so
                    ' removing an item from a list removes it from the asset.
                    .TenantInCommonCollection.Clear()

                    Dim crd As BusinessCard
                    For Each crd In Me.LbxtenantsInCommon.Items
                        .TenantInCommonCollection.Add(crd)
                    Next

                    .TenantCollection.Clear()

                    Dim asstnt As AssetTenant
                    For Each asstnt In Me.LBxTenants.Items
                        .TenantCollection.Add(asstnt)
                    Next

                    'ownership table
                    .OwnershipTable.Clear()
                    Dim ownLine As AllocationPercentageLine
                    Dim dcPartyName As String
                    Dim objOwner As BusinessCard
                    ' Owners are found by matching the line's label to a business card name. The
                    ' lookup must find a card, because its ID is read straight away.
                    For Each ownLine In PnlOwnsershipTable.Controls
                        If CDbl(ownLine.vtxPercentage.Text) > 0 Then
                            dcPartyName = ownLine.lblAllocationCategoryName.Text
                            objOwner = GlobalValues.CurrentEntity.BusinessCardCollection.GetCardByCardName(dcPartyName)
                            .SetOwnershipPercentage(objOwner.ID, CType(ownLine.vtxPercentage.Text, Decimal))
                        End If
                    Next
                    ' Attachments are cleared first so that the attachment control alone decides
                    ' which items the asset keeps.
                    .Attachments.Clear()

                    atcAttachments.AttachItems(ClassVariableobjCurrentAsset)

                    .Description = Me._RtbDescription.Text

                End With

                ' The asset collection is updated before the controls are cleared and the tree is
                ' redrawn from the new values.
                GlobalValues.CurrentEntity.AssetCollection.Update(ClassVariableobjCurrentAsset)
                ClearControls(Me.grpMain)
                If BlnDrawTree = True Then
                    Me.DrawTree()
                    Me.Mode = FormMode.View
                End If
            End If

            ' The entity is saved even when no asset was loaded. Clearing FormState and
            ' SelectedNode stops the next selection from prompting about changes that are already
            ' saved.
            Controller.SaveCurrentEntity(False)
            Me.FormState = Nothing
            Me.SelectedNode = Nothing

        End If


    End Sub

#End Region

End Class
