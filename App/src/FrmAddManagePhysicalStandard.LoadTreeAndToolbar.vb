' Manages the assets of one asset class as a tree, and lets the user view them or add a new one.
' Load fills the lookup combos, draws the tree and enters View mode. The Mode setter switches the
' buttons, the enabled state of the purchase fields and the auto-update handlers between Add and
' View. Exit and Add New compare the FormState snapshot with ControlState(grpMain) to decide
' whether to ask about saving. btnAdd builds the asset with CreateNewAssetObject, or takes
' ClassVariableObjTempCurrentAsset if it is set, and adds it to the entity. It then creates its
' ledger accounts, revaluation and purchase payment, redraws the tree and saves the entity.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports ManageInvestLib
Imports DravoTec.WinForms
Imports DravoTec.WinForms.Adornments

Partial Public Class FrmAddManagePhysicalStandard

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' AssetClassNumber must already be set when Load runs, because DrawTree and the parent
    ''' selector both read it. GlobalValues.CurrentEntity must also be loaded, since every lookup
    ''' below comes from it.
    ''' </summary>
    Private Sub FrmAddManagePhysicalStandard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objBankAccount As BankAccount
        Dim objPrimeBankAccount As BankAccount
        Dim objConTax As ConsumptionTax

        CascadeHelp(Me, "AddManagePhysicalAssets.htm")
        CascadeHelp(TabMain, "PhysicalAssetMainDetails.htm")
        CascadeHelp(TabInsurance, "InsuranceManagerandTenant.htm")
        CascadeHelp(TabOwnership, "OwnershipTableDescription.htm")

        DrawTree()
        ' Entering View runs RemoveHandler for handlers that were never attached. In VB, removing
        ' a delegate that is not attached does nothing, so this first call is harmless.
        Mode = FormMode.View
        LoadAssetAllocationsTable()
        LoadUserDefinedValues()
        LoadOwnershipTable()

        'Populate transaction to generate list
        cbxTransactionToGenerate.Items.Clear()
        ' The items are plain enum member names, not enum values. CreateNewAssetObject and btnAdd
        ' turn them back with Enum.Parse, so the text must stay exactly the member name. Index 0
        ' makes GeneralJournal the default.
        cbxTransactionToGenerate.Items.Add([Enum].GetName(GetType(TransactionType), TransactionType.GeneralJournal))
        cbxTransactionToGenerate.Items.Add([Enum].GetName(GetType(TransactionType), TransactionType.CashPayment))
        cbxTransactionToGenerate.SelectedIndex = 0

        cboBankAccounts.Items.Clear()

        ' Every bank account is listed. If more than one is flagged primary, the loop keeps
        ' overwriting, so the last one found is selected.
        For Each objBankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
            If objBankAccount.IsPrimary = True Then objPrimeBankAccount = objBankAccount
            cboBankAccounts.Items.Add(objBankAccount)
        Next

        ' objPrimeBankAccount stays Nothing when no account is primary. With no accounts at all,
        ' nothing is selected and SelectedItem stays Nothing.
        If objPrimeBankAccount IsNot Nothing Then
            ' If Prime Account exists select this account in the bank account combo box.
            cboBankAccounts.SelectedItem = objPrimeBankAccount
        Else
            ' If prime account does not exist, select the first account in bank account combo box.
            If cboBankAccounts.Items.Count > 0 Then
                cboBankAccounts.SelectedIndex = 0
            End If
        End If

        cboTaxOnPurchasePrice.Items.Clear()
        ' This placeholder string sits at index 0. Later code treats any selected item that is not
        ' a ConsumptionTax as "no tax", so the placeholder must stay a string.
        cboTaxOnPurchasePrice.Items.Add("-- None --")
        ' Both tax combos are filled from the same collection, so they hold the same
        ' ConsumptionTax instances.
        For Each objConTax In GlobalValues.CurrentEntity.ConsumptionTaxCollection.Items
            cboTaxOnPurchasePrice.Items.Add(objConTax)
        Next

        cboTaxOnPurchasePrice.SelectedIndex = 0

        cboTaxOnCostOfAcquisition.Items.Clear()
        cboTaxOnCostOfAcquisition.Items.Add("-- None --")

        For Each objConTax In GlobalValues.CurrentEntity.ConsumptionTaxCollection.Items
            cboTaxOnCostOfAcquisition.Items.Add(objConTax)
        Next

        cboTaxOnCostOfAcquisition.SelectedIndex = 0

        _AssetParentSelector1.CustomAssetClassNumber = Me.AssetClassNumber
    End Sub

    ''' <summary>
    ''' The getter returns whatever was last assigned to enuMode. The setter configures controls
    ''' only for Add and View; any other value is stored without changing the form.
    ''' </summary>
    Public Property Mode() As FormMode
        Get
            Return enuMode
        End Get
        Set(ByVal Value As FormMode)
            Select Case Value
                Case FormMode.Add 'Setting the form up for an add'
                    btnAdd.Visible = True
                    btnCancel.Visible = True
                    btnAddNew.Visible = False
                    btnExit.Visible = False
                    btnSave.Visible = False
                    btnRemove.Visible = False
                    trvItems.Enabled = False
                    ' grpMain is cleared before the defaults below are written, so the 100.00
                    ' ownership default is not wiped by the clear.
                    Utilities.ClearControls(grpMain)
                    cbxPurchasePrice.Enabled = True
                    cboTaxOnPurchasePrice.Enabled = True
                    cbxTaxAmountOnPurchase.Enabled = True
                    cbxCostOfAcq.Enabled = True
                    cboTaxOnCostOfAcquisition.Enabled = True
                    cbxTaxAmtOnCostOfAcquisition.Enabled = True
                    dctAcquisitionDate.Enabled = True
                    dctInstallAndReadyForUse.Enabled = True
                    Label9.Visible = True
                    Label10.Visible = True
                    cbxTransactionToGenerate.Visible = True
                    cboBankAccounts.Visible = True
                    grpMain.Enabled = True
                    dtxOwnershipPercentage.Text = "100.00"
                    ' False hides the ID field, the partial-payment link, two labels and both
                    ' account lines while adding. The View branch passes True to show them again.
                    ChangeControlsVisibilityForAddMode(False)
                    grpRevaluations.Visible = False
                    ' Auto-update is attached to the four amount boxes and the two tax combos only
                    ' while adding. The View branch removes the same six subscriptions.
                    AddHandler cbxPurchasePrice.TextChanged, AddressOf AutoUpdate_CuBxValue
                    AddHandler cbxTaxAmountOnPurchase.TextChanged, AddressOf AutoUpdate_CuBxValue
                    AddHandler cbxCostOfAcq.TextChanged, AddressOf AutoUpdate_CuBxValue
                    AddHandler cbxTaxAmtOnCostOfAcquisition.TextChanged, AddressOf AutoUpdate_CuBxValue
                    AddHandler cboTaxOnPurchasePrice.SelectedIndexChanged, AddressOf AutoUpdate_CuBxValue
                    AddHandler cboTaxOnCostOfAcquisition.SelectedIndexChanged, AddressOf AutoUpdate_CuBxValue


                ' View locks the purchase fields and disables grpMain, and it enables the tree so
                ' the user can pick an existing asset.
                Case FormMode.View 'Setting the form up for viewing/editing
                    btnAdd.Visible = False
                    btnCancel.Visible = False
                    btnAddNew.Visible = True
                    btnSave.Visible = True
                    btnExit.Visible = True
                    btnRemove.Visible = True
                    Me.trvItems.Enabled = True
                    grpMain.Enabled = False
                    cbxPurchasePrice.Enabled = False
                    cboTaxOnPurchasePrice.Enabled = False
                    cbxTaxAmountOnPurchase.Enabled = False
                    cbxCostOfAcq.Enabled = False
                    cboTaxOnCostOfAcquisition.Enabled = False
                    cbxTaxAmtOnCostOfAcquisition.Enabled = False
                    cbxTransactionToGenerate.Enabled = False
                    dctAcquisitionDate.Enabled = False
                    dctInstallAndReadyForUse.Enabled = False
                    cboBankAccounts.Enabled = False
                    ChangeControlsVisibilityForAddMode(True)
                    ' The short-name control is explicitly enabled and made writable in View mode,
                    ' separately from the other fields.
                    _UclShortName.Enabled = True
                    _UclShortName.ReadOnly = False
                    grpRevaluations.Visible = True
                    RemoveHandler cbxPurchasePrice.TextChanged, AddressOf AutoUpdate_CuBxValue
                    RemoveHandler cbxTaxAmountOnPurchase.TextChanged, AddressOf AutoUpdate_CuBxValue
                    RemoveHandler cbxCostOfAcq.TextChanged, AddressOf AutoUpdate_CuBxValue
                    RemoveHandler cbxTaxAmtOnCostOfAcquisition.TextChanged, AddressOf AutoUpdate_CuBxValue
                    RemoveHandler cboTaxOnPurchasePrice.SelectedIndexChanged, AddressOf AutoUpdate_CuBxValue
                    RemoveHandler cboTaxOnCostOfAcquisition.SelectedIndexChanged, AddressOf AutoUpdate_CuBxValue
            End Select
            ' enuMode is written only after the controls are changed, so any code reached from the
            ' branches above still reads the previous mode.
            enuMode = Value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds the whole tree on every call. The root is " All " plus the class name, with
    ''' "Current" and "Sold" beneath it. Each asset node carries its PhysicalAsset in Tag, so
    ''' selection code can work from the node.
    ''' </summary>
    Private Sub DrawTree()
        Dim mainnode As TreeNode
        Dim currentnode As TreeNode
        Dim soldnode As TreeNode

        trvItems.Nodes.Clear()

        ' If GetByTypeNumber returns Nothing, reading .Name raises a NullReferenceException before
        ' any node is built.
        With GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(AssetClassNumber)

            mainnode = New TreeNode(" All " & .Name)
            currentnode = New TreeNode("Current")
            soldnode = New TreeNode("Sold")

            With GlobalValues.CurrentEntity.AssetCollection
                Dim objPhysicalAsset As PhysicalAsset
                Dim objAsst As Asset
                Dim objCurrentTreeNode As TreeNode
                Dim objSoldTreeNode As TreeNode

                For Each objAsst In .Items
                    ' Check for physical assets.
                    If TypeOf objAsst Is PhysicalAsset AndAlso objAsst.AssetClassNumber = AssetClassNumber Then
                        ' check that asset is master
                        objPhysicalAsset = DirectCast(objAsst, PhysicalAsset)
                        ' Only master assets become top-level entries. A non-master asset appears
                        ' only if it is reachable through some master's DirectImprovements.
                        If objPhysicalAsset.IsMaster Then
                            ' Add asset to corresponding Parent node.
                            If objAsst.Status = AssetStatus.Current Then
                                ' It is a current asset.
                                objCurrentTreeNode = New System.Windows.Forms.TreeNode(objAsst.ShortName)
                                objCurrentTreeNode.Tag = objPhysicalAsset
                                currentnode.Nodes.Add(objCurrentTreeNode)
                                ' Assets whose status is neither Current nor Sold are skipped.
                                ' Improvements are attached beneath the master's node, not under
                                ' Current or Sold directly.
                                AddImprovementNodes(objPhysicalAsset, objCurrentTreeNode)
                            ElseIf objAsst.Status = AssetStatus.Sold Then
                                ' It is a sold asset.
                                objSoldTreeNode = New System.Windows.Forms.TreeNode(objAsst.ShortName)
                                objSoldTreeNode.Tag = objPhysicalAsset
                                soldnode.Nodes.Add(objSoldTreeNode)
                                AddImprovementNodes(objPhysicalAsset, objSoldTreeNode)
                            End If
                        End If
                    End If
                Next

            End With

            mainnode.Nodes.Add(currentnode)
            mainnode.Nodes.Add(soldnode)
            trvItems.Nodes.Add(mainnode)
            ' The tree is expanded fully so every improvement level shows without clicking.
            trvItems.ExpandAll()

        End With

    End Sub

    ''' <summary>
    ''' Walks improvements depth first. For master M with improvement B, which has its own
    ''' improvement C, the tree becomes M &gt; B &gt; C. The Count check only skips the recursive
    ''' call; the loop itself would handle an empty list.
    ''' </summary>
    Private Sub AddImprovementNodes(ByRef ArgsPhysicalAss As PhysicalAsset, ByRef pNode As TreeNode)

        Dim objPhysicalAsset As PhysicalAsset
        Dim objTreeNode As System.Windows.Forms.TreeNode

        ' Add all improvements to corresponding parent node.
        For Each objPhysicalAsset In ArgsPhysicalAss.DirectImprovements
            objTreeNode = New System.Windows.Forms.TreeNode(objPhysicalAsset.ShortName)
            objTreeNode.Tag = objPhysicalAsset
            pNode.Nodes.Add(objTreeNode)

            ' Recursive call, if physical asset has improvements.
            If objPhysicalAsset.DirectImprovements.Count > 0 Then
                AddImprovementNodes(objPhysicalAsset, objTreeNode)
            End If
        Next

    End Sub

    ''' <summary>
    ''' FormState is a snapshot of ControlState(grpMain). Nothing means there is no pending edit,
    ''' and the form closes without asking.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Dim AnswerToSaveDialog As System.Windows.Forms.DialogResult

        If FormState Is Nothing = False Then

            If FormState.Equals(ControlState(grpMain)) = False Then
                AnswerToSaveDialog = MessageBox.Show("The contents of this record has been changed." & vbCrLf & "Do you wish to save changes?", _
                                                          "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                If AnswerToSaveDialog = System.Windows.Forms.DialogResult.Yes Then
                    ' The AfterSelect handler is detached while SaveChanges(True) runs, so tree
                    ' changes made during the save do not start selection logic. It is re-attached
                    ' straight after.
                    RemoveHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    SaveChanges(True)
                    AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    ' If FormState is still set after saving, the save is treated as not completed
                    ' and the form stays open.
                    If FormState Is Nothing = False Then Exit Sub
                ElseIf AnswerToSaveDialog = System.Windows.Forms.DialogResult.No Then
                    ' Choosing No drops the snapshot, so the edits are discarded and the form
                    ' closes.
                    FormState = Nothing
                ElseIf AnswerToSaveDialog = System.Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' True shows the ID field, the partial-payment link, two labels and the two depreciation
    ''' account lines; False hides them. It is called with False when adding and with True when
    ''' returning to View.
    ''' </summary>
    Private Sub ChangeControlsVisibilityForAddMode(ByVal ArgsVisibility As Boolean)

        _UclID.Visible = ArgsVisibility
        lnkLblAddPartialPayment.Visible = ArgsVisibility
        Label15.Visible = ArgsVisibility
        Label26.Visible = ArgsVisibility

        _AccountLineDepreciationExpense.Visible = ArgsVisibility
        _AccountLnAccumulatedDepreciation.Visible = ArgsVisibility

    End Sub

    ''' <summary>
    ''' Enables or disables the purchase amounts, both tax combos, the transaction and bank combos
    ''' and both dates together, as one group.
    ''' </summary>
    Private Sub setAble(ByVal ArgsBool As Boolean)
        cbxPurchasePrice.Enabled = ArgsBool
        cboTaxOnPurchasePrice.Enabled = ArgsBool
        cbxTaxAmountOnPurchase.Enabled = ArgsBool
        cbxCostOfAcq.Enabled = ArgsBool
        cboTaxOnCostOfAcquisition.Enabled = ArgsBool
        cbxTaxAmtOnCostOfAcquisition.Enabled = ArgsBool
        cbxTransactionToGenerate.Enabled = ArgsBool
        cboBankAccounts.Enabled = ArgsBool
        dctAcquisitionDate.Enabled = ArgsBool
        dctInstallAndReadyForUse.Enabled = ArgsBool

    End Sub

    ''' <summary>
    ''' Uses the same unsaved-change prompt as Exit, then prepares a blank Add. Yes with a failed
    ''' save and Cancel both leave the form as it was.
    ''' </summary>
    Private Sub cmdAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        Dim AnswerToSaveDialog As System.Windows.Forms.DialogResult
        Dim objTabpage As TabPage

        If FormState Is Nothing = False Then

            If FormState.Equals(ControlState(grpMain)) = False Then

                AnswerToSaveDialog = MessageBox.Show("The contents of this record has been changed." & vbCrLf & "Do you wish to save changes?", _
                                                          "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                If AnswerToSaveDialog = System.Windows.Forms.DialogResult.Yes Then
                    RemoveHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    SaveChanges(True)
                    AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    If FormState Is Nothing = False Then Exit Sub
                ElseIf AnswerToSaveDialog = System.Windows.Forms.DialogResult.No Then
                    FormState = Nothing
                ElseIf AnswerToSaveDialog = System.Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If
        Mode = FormMode.Add
        ' Clearing both asset fields makes btnAdd build a fresh asset through CreateNewAssetObject
        ' instead of reusing a prepared one.
        ClassVariableobjCurrentAsset = Nothing
        ClassVariableObjTempCurrentAsset = Nothing
        _AssetParentSelector1.CustomAssettoExclude = Nothing
        For Each objTabpage In _TabControl.TabPages
            EnableControls(objTabpage)
        Next

        ChangeControlsVisibilityForAddMode(False)

        ' grpMain is cleared again after the Add branch cleared it. The allocation table is then
        ' reloaded, so its lines start from their loaded values.
        ClearControls(grpMain)
        LoadAssetAllocationsTable()
        dtxOwnershipPercentage.Text = "100.0"
        LnkLblDpSchReqd.Enabled = False

        _UclShortName.Focus()
        ' The snapshot is taken after the defaults are filled in. Only edits made after this point
        ' count as changes for the Exit and Add New prompts.
        FormState = ControlState(grpMain)
        SelectedNode = Nothing
    End Sub

    ''' <summary>
    ''' Cancel abandons the add. FormState is set to Nothing, so a following Exit or Add New does
    ''' not ask about saving.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Mode = FormMode.View
        grpMain.Enabled = False
        ClearControls(grpMain)
        ClassVariableobjCurrentAsset = Nothing

        ChangeControlsVisibilityForAddMode(True)

        FormState = Nothing
        SelectedNode = Nothing

    End Sub

    ''' <summary>
    ''' Copies the control values into a new, unsaved PhysicalAsset; the caller adds it to the
    ''' entity. Each CDec raises InvalidCastException on text that is not numeric, for example an
    ''' empty percentage box.
    ''' </summary>
    Private Function CreateNewAssetObject() As PhysicalAsset
        Dim objNewPhysicalAsset As PhysicalAsset
        Dim objNewAddress As Address
        Dim objAllocationPercentageLine As AllocationPercentageLine
        Dim objAssetAllocItm As AssetAllocationUnit
        Dim objTmpUserDefinedLine As UserDefinedDisplay
        Dim objCard As BusinessCard
        Dim objAssetTenant As AssetTenant
        Dim objAllocationPerLine As AllocationPercentageLine
        Dim objBusinessCard As BusinessCard
        Dim NameKey As String
        Dim objPhysicalAsst As PhysicalAsset

        _AssetParentSelector1.CustomAssettoExclude = Nothing
        objNewPhysicalAsset = New PhysicalAsset

        ' Populating th PhysicalAsset object
        objNewPhysicalAsset.ShortName = _UclShortName.Text
        objNewPhysicalAsset.AssetClassNumber = AssetClassNumber
        ' If no bank account is selected, DirectCast yields Nothing and reading .ID raises a
        ' NullReferenceException.
        objNewPhysicalAsset.BankAccountID = DirectCast(cboBankAccounts.SelectedItem, BankAccount).ID

        'Improvement link allocation section
        If _RBttnImpYes.Checked Then
            ' The parent is set only when the Yes option is checked. Yes with no chosen parent
            ' stores an empty string. When the option is unchecked, ImprovementParentID is left as
            ' the new object holds it.
            If _AssetParentSelector1._Tbx.Tag Is Nothing = False Then
                objPhysicalAsst = DirectCast(_AssetParentSelector1._Tbx.Tag, PhysicalAsset)
                objNewPhysicalAsset.ImprovementParentID = objPhysicalAsst.ID
            Else
                objNewPhysicalAsset.ImprovementParentID = String.Empty
            End If
        End If

        ' Populating the addres object
        objNewAddress = New Address
        objNewAddress.Street = _UclStreet.Text
        objNewAddress.Suburb = _UclSuburb.Text
        objNewAddress.State = _UclState.Text
        objNewAddress.Postcode = _UclPostCode.Text
        objNewAddress.Country = _UclCountry.Text
        objNewPhysicalAsset.Address = objNewAddress

        ' Populating the asset allocation percentage table
        objNewPhysicalAsset.AssetAllocationTable.Clear()
        ' The typed loop variable casts each panel control to AllocationPercentageLine, so any
        ' other control type in the panel raises InvalidCastException.
        For Each objAllocationPercentageLine In pnlAssetAllocation.Controls
            objAssetAllocItm = New AssetAllocationUnit
            objAssetAllocItm.Name = objAllocationPercentageLine.lblAllocationCategoryName.Text
            objAssetAllocItm.Percentage = CDec(objAllocationPercentageLine.vtxPercentage.Text)
            objNewPhysicalAsset.AssetAllocationTable.Add(objAssetAllocItm)
        Next


        ' Populating the asset creation tab
        objNewPhysicalAsset.AcquisitionDate = dctAcquisitionDate.DateValue
        ' The "-- None --" string fails the type test, so the tax ID stays unset when no tax is
        ' chosen.
        If cboTaxOnPurchasePrice.SelectedItem IsNot Nothing AndAlso cboTaxOnPurchasePrice.SelectedItem.GetType() Is GetType(ConsumptionTax) Then
            objNewPhysicalAsset.TaxOnPurchaseID = DirectCast(cboTaxOnPurchasePrice.SelectedItem, ConsumptionTax).ID
        End If
        If cboTaxOnCostOfAcquisition.SelectedItem IsNot Nothing AndAlso cboTaxOnCostOfAcquisition.SelectedItem.GetType() Is GetType(ConsumptionTax) Then
            objNewPhysicalAsset.TaxOnCostID = DirectCast(cboTaxOnCostOfAcquisition.SelectedItem, ConsumptionTax).ID
        End If
        ' Turns the selected enum member name back into a TransactionType value.
        objNewPhysicalAsset.TransactionGenerated = CType([Enum].Parse(GetType(TransactionType), CStr(cbxTransactionToGenerate.SelectedItem)), TransactionType)

        objNewPhysicalAsset.DateBuilt = dctInstallAndReadyForUse.DateValue
        objNewPhysicalAsset.OwnershipPercentage = CDec(dtxOwnershipPercentage.Text)
        objNewPhysicalAsset.DepreciationRequired = chkDepreciationReqd.Checked

        If BusinessCardLine1.Card Is Nothing = False Then
            objNewPhysicalAsset.ManagedByID = BusinessCardLine1.Card.ID
        End If

        If Not (_AccountLineDepreciationExpense.AccountNumber Is Nothing OrElse _AccountLineDepreciationExpense.AccountNumber.Equals("")) Then
            objNewPhysicalAsset.DepreciationExpenseAccountNumber = _AccountLineDepreciationExpense.AccountNumber
        End If

        If BusinessCardLine2.Card Is Nothing = False Then
            objNewPhysicalAsset.InsurerID = BusinessCardLine2.Card.ID
        End If

        objNewPhysicalAsset.InsuredValue = CDec(_CuBxInsuredValue.Text)
        objNewPhysicalAsset.PolicyNumber = _TbxPolicyNumber.Text
        objNewPhysicalAsset.PolicyDescription = _RTBPolicyDescription.Text
        objNewPhysicalAsset.PolicyStartDate = _DCPolicyStartdate.DateValue
        objNewPhysicalAsset.PolicyRenewalDate = _DCPolicyRenewalDate.DateValue
        ' Hashtable.Add throws ArgumentException on a duplicate key, so two user-defined lines
        ' with the same label would stop the build here.
        objNewPhysicalAsset.UserDefinedTable = New Hashtable


        If pnlUserDefined.Controls.Count > 0 Then
            For Each objTmpUserDefinedLine In pnlUserDefined.Controls
                ' A value of Nothing is stored as an empty string, so every listed key ends up in
                ' the table.
                If objTmpUserDefinedLine.txtValue.Text Is Nothing = False Then
                    objNewPhysicalAsset.UserDefinedTable.Add(objTmpUserDefinedLine.lblKey.Text, objTmpUserDefinedLine.txtValue.Text)
                Else
                    objNewPhysicalAsset.UserDefinedTable.Add(objTmpUserDefinedLine.lblKey.Text, "")
                End If
            Next
        End If

        For Each objCard In LbxtenantsInCommon.Items
            objNewPhysicalAsset.TenantInCommonCollection.Add(objCard)
        Next

        For Each objAssetTenant In LBxTenants.Items
            objNewPhysicalAsset.TenantCollection.Add(objAssetTenant)
        Next

        'populate ownership table
        For Each objAllocationPerLine In PnlOwnsershipTable.Controls
            ' Only owners with a share above zero are recorded. The card is found by its displayed
            ' name and stored by its ID; for example, 60 and 40 give two entries.
            If CDec(objAllocationPerLine.vtxPercentage.Text) > 0 Then
                NameKey = objAllocationPerLine.lblAllocationCategoryName.Text
                objBusinessCard = GlobalValues.CurrentEntity.BusinessCardCollection.GetCardByCardName(NameKey)
                objNewPhysicalAsset.SetOwnershipPercentage(objBusinessCard.ID, CDec(objAllocationPerLine.vtxPercentage.Text))
            End If
        Next
        ' Managing attachments
        'populating the attachment list
        atcAttachments.AttachItems(objNewPhysicalAsset)

        objNewPhysicalAsset.Description = _RtbDescription.Text


        Return objNewPhysicalAsset
    End Function

    ''' <summary>
    ''' Runs only when ValidateInformation and GetConfirmationMessage both return True. Each later
    ''' step relies on the asset returned by AssetCollection.Add, so the order of the steps matters.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim objNewPhysicalassetItem As PhysicalAsset
        Dim objNewAccount As Account
        Dim objAssetClsAccount As Account
        Dim objPurchaseItem As PartialPayment
        Dim strNewAccountNumber As String
        Dim ClassAccountNumber As String
        Dim NewAccountNumberInt As Integer
        Dim ObjNewDepreciationItem As DepreciationItem
        Dim decPurchasePrice As Decimal
        Dim objConsumptionTaxOnPurchase As ConsumptionTax
        Dim objConsumptionTaxOnCostOfAcquistion As ConsumptionTax
        Dim AnswerToCreatOpeningBalance As DialogResult
        Dim createdTransactionID As String
        Dim SelectedTransaction As TransactionType


        If ValidateInformation() Then
            If GetConfirmationMessage() Then
                ' A prepared ClassVariableObjTempCurrentAsset is used as it is, and the renewal
                ' reminder is added only to a freshly built asset.
                If ClassVariableObjTempCurrentAsset Is Nothing Then
                    objNewPhysicalassetItem = CreateNewAssetObject()
                    ' if Policy renewal date has been provided, add a notification
                    If objNewPhysicalassetItem.PolicyRenewalDate <> Nothing Then
                        objNewPhysicalassetItem.AddReminder(objNewPhysicalassetItem.PolicyRenewalDate, BusinessCardLine2.Card)
                    End If
                Else
                    objNewPhysicalassetItem = ClassVariableObjTempCurrentAsset
                End If

                ' From here on, the object returned by Add is used, not the local one, so the
                ' later IDs and accounts refer to the stored asset.
                objNewPhysicalassetItem = DirectCast(GlobalValues.CurrentEntity.AssetCollection.Add(objNewPhysicalassetItem), PhysicalAsset)
                If objNewPhysicalassetItem.DepreciationRequired Then
                    For Each ObjNewDepreciationItem In objNewPhysicalassetItem.DepreciationSchedule.Items

                        ' Each depreciation item is stamped with the stored asset's ID.
                        ObjNewDepreciationItem.AssetID = objNewPhysicalassetItem.ID
                    Next
                End If

                'code to send the acq value to revaluation collection new item
                decPurchasePrice = cbxPurchasePrice.DecimalValue + cbxCostOfAcq.DecimalValue
                If TypeOf cboTaxOnPurchasePrice.SelectedItem Is ConsumptionTax Then
                    objConsumptionTaxOnPurchase = DirectCast(cboTaxOnPurchasePrice.SelectedItem, ConsumptionTax)
                    decPurchasePrice = decPurchasePrice + cbxTaxAmountOnPurchase.DecimalValue * (objConsumptionTaxOnPurchase.InputCreditPercent / 100)
                End If
                If TypeOf cboTaxOnCostOfAcquisition.SelectedItem Is ConsumptionTax Then
                    objConsumptionTaxOnCostOfAcquistion = DirectCast(cboTaxOnCostOfAcquisition.SelectedItem, ConsumptionTax)
                    decPurchasePrice = decPurchasePrice + cbxTaxAmtOnCostOfAcquisition.DecimalValue * (objConsumptionTaxOnCostOfAcquistion.InputCreditPercent / 100)
                End If
                ' A new revaluation collection replaces any existing one before the purchase price
                ' is applied to it.
                objNewPhysicalassetItem.RevaluationCollection = New RevaluationCollection(objNewPhysicalassetItem)
                objNewPhysicalassetItem.RevaluationCollection.AdjustPurchasePriceTo(decPurchasePrice)

                ' Creating a new account associated with the new asset.
                ClassAccountNumber = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(AssetClassNumber).GLAccountNumber
                ' The account number is the class GL number joined to the asset ID. For example,
                ' "1200" and ID "15" give "1200 - 15".
                strNewAccountNumber = ClassAccountNumber + " - " + objNewPhysicalassetItem.ID
                ' create a new account associated with the new asset.
                objNewAccount = New Account(strNewAccountNumber, "", objNewPhysicalassetItem.ToString, AccountType.Asset, False, Nothing, _
                    objNewPhysicalassetItem, Nothing, GlobalValues.CurrentEntity.AccountCollection.GetAccount(GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(AssetClassNumber).GLAccountNumber), True, False)
                ' Associating the new account with new Asset item. 
                objNewPhysicalassetItem.AccountNumber = strNewAccountNumber
                GlobalValues.CurrentEntity.AccountCollection.Add(objNewAccount)
                objNewPhysicalassetItem.PartialPayments = New PartialPaymentHistory
                ' The four branches below cover every combination of the two type tests, so this
                ' default is always replaced. An empty string stands in for a tax ID when "-- None
                ' --" is selected, and the tax amounts are still passed.
                objPurchaseItem = New PartialPayment
                If TypeOf cboTaxOnPurchasePrice.SelectedItem Is ConsumptionTax AndAlso TypeOf cboTaxOnCostOfAcquisition.SelectedItem Is ConsumptionTax Then
                    objPurchaseItem = New PartialPayment(dctAcquisitionDate.DateValue, cbxPurchasePrice.DecimalValue, DirectCast(cboTaxOnPurchasePrice.SelectedItem, ConsumptionTax).ID, cbxTaxAmountOnPurchase.DecimalValue, cbxCostOfAcq.DecimalValue, DirectCast(cboTaxOnCostOfAcquisition.SelectedItem, ConsumptionTax).ID, cbxTaxAmtOnCostOfAcquisition.DecimalValue)

                ElseIf TypeOf cboTaxOnPurchasePrice.SelectedItem Is ConsumptionTax AndAlso TypeOf cboTaxOnCostOfAcquisition.SelectedItem Is ConsumptionTax = False Then
                    objPurchaseItem = New PartialPayment(dctAcquisitionDate.DateValue, cbxPurchasePrice.DecimalValue, DirectCast(cboTaxOnPurchasePrice.SelectedItem, ConsumptionTax).ID, cbxTaxAmountOnPurchase.DecimalValue, cbxCostOfAcq.DecimalValue, "", cbxTaxAmtOnCostOfAcquisition.DecimalValue)

                ElseIf TypeOf cboTaxOnPurchasePrice.SelectedItem Is ConsumptionTax = False AndAlso TypeOf cboTaxOnCostOfAcquisition.SelectedItem Is ConsumptionTax Then
                    objPurchaseItem = New PartialPayment(dctAcquisitionDate.DateValue, cbxPurchasePrice.DecimalValue, "", cbxTaxAmountOnPurchase.DecimalValue, cbxCostOfAcq.DecimalValue, DirectCast(cboTaxOnCostOfAcquisition.SelectedItem, ConsumptionTax).ID, cbxTaxAmtOnCostOfAcquisition.DecimalValue)

                ElseIf TypeOf cboTaxOnPurchasePrice.SelectedItem Is ConsumptionTax = False AndAlso TypeOf cboTaxOnCostOfAcquisition.SelectedItem Is ConsumptionTax = False Then
                    objPurchaseItem = New PartialPayment(dctAcquisitionDate.DateValue, cbxPurchasePrice.DecimalValue, "", cbxTaxAmountOnPurchase.DecimalValue, cbxCostOfAcq.DecimalValue, "", cbxTaxAmtOnCostOfAcquisition.DecimalValue)


                End If

                ' Both period bounds are inclusive. Inside the period a transaction is created and
                ' linked. Outside it, TransactionID is left unset and the user is offered the
                ' opening-balances form instead.
                If dctAcquisitionDate.DateValue >= GlobalValues.CurrentEntity.StartOfPeriod AndAlso _
                dctAcquisitionDate.DateValue <= GlobalValues.CurrentEntity.EndOfPeriod Then
                    ' Transaction date is within the current accounting period.
                    SelectedTransaction = CType([Enum].Parse(GetType(TransactionType), CStr(cbxTransactionToGenerate.SelectedItem)), TransactionType)

                    ' Both cases call the same helper and differ only in the transaction type. The
                    ' combo holds only these two names, so one case always matches.
                    Select Case SelectedTransaction
                        Case TransactionType.CashPayment
                            createdTransactionID = AssetPurchaseHelper.CreatePurchaseTransaction(TransactionType.CashPayment, objNewPhysicalassetItem, DirectCast(cboBankAccounts.SelectedItem, BankAccount), objPurchaseItem)

                        Case TransactionType.GeneralJournal
                            createdTransactionID = AssetPurchaseHelper.CreatePurchaseTransaction(TransactionType.GeneralJournal, objNewPhysicalassetItem, DirectCast(cboBankAccounts.SelectedItem, BankAccount), objPurchaseItem)
                    End Select
                    objPurchaseItem.TransactionID = createdTransactionID
                Else

                    AnswerToCreatOpeningBalance = MessageBox.Show("Would you like to create Opening Balances for this Asset now?", "Historical Purchase", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If AnswerToCreatOpeningBalance = DialogResult.Yes Then

                        ' The cast requires this form to be an MDI child of FrmMain.
                        CType(MdiParent, FrmMain).ShowChild(New FrmOpeningBalances())

                    End If

                End If

                ' The purchase payment is recorded under the acquisition date on both paths,
                ' whether or not a transaction was created.
                objNewPhysicalassetItem.PartialPayments.AddPartialPayment(dctAcquisitionDate.DateValue, objPurchaseItem)

                ' create a new accumulated depreciation account.
                If GlobalValues.CurrentEntity.AccountReferences("DREXP-DEXP") Is Nothing = False Then
                    ' When the entity has this account reference, it replaces the depreciation
                    ' expense account chosen on the form.
                    objNewPhysicalassetItem.DepreciationExpenseAccountNumber = CStr(GlobalValues.CurrentEntity.AccountReferences("DREXP-DEXP"))
                End If

                ' The asset class number is added to the header reference. For example, a
                ' reference of "1700" and class 3 give 1703, so the new account is "1703 - 15".
                ' CInt throws if the reference is missing or not numeric.
                NewAccountNumberInt = CInt(CStr(GlobalValues.CurrentEntity.AccountReferences("ACCDEPHDR-ACCDEP"))) + CInt(objNewPhysicalassetItem.AssetClassNumber)

                ' The header-plus-class account supplies the name prefix. If no account has that
                ' number, reading .Name fails.
                objAssetClsAccount = GlobalValues.CurrentEntity.AccountCollection.GetAccount(CStr(NewAccountNumberInt))

                'Whenever you make a new account, put asset class in front of account name
                objNewAccount = New Account(NewAccountNumberInt.ToString + " - " + objNewPhysicalassetItem.ID, "", objAssetClsAccount.Name + " - " + objNewPhysicalassetItem.ShortName, AccountType.Asset, False, "", Nothing, Nothing, objAssetClsAccount, True, False)
                GlobalValues.CurrentEntity.AccountCollection.Add(objNewAccount)
                objNewPhysicalassetItem.AccumulatedDepreciationAccountNumber = NewAccountNumberInt.ToString & " - " & objNewPhysicalassetItem.ID

                ' Update runs after both account numbers are assigned, so the stored asset carries
                ' them.
                GlobalValues.CurrentEntity.AssetCollection.Update(objNewPhysicalassetItem)

                'to Associate  Accumulated depreciation account with corresponding Asset item
                GlobalValues.CurrentEntity.AccountCollection.GetAccount(objNewPhysicalassetItem.AccumulatedDepreciationAccountNumber).Asset = objNewPhysicalassetItem

                ' reset the form
                ClearControls(grpMain)
                grpMain.Enabled = False

                Mode = FormMode.View
                DrawTree()
                ClassVariableobjCurrentAsset = Nothing
                ClassVariableObjTempCurrentAsset = Nothing
                ChangeControlsVisibilityForAddMode(True)

                ' Persists the entity with the new asset, accounts and payment.
                Controller.SaveCurrentEntity(False)
            End If
        End If
        ' These two resets run whether or not the asset was added, including after failed
        ' validation or a declined confirmation.
        FormState = Nothing
        SelectedNode = Nothing
    End Sub

End Class
