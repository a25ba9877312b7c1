' Lets the user browse, add, edit and remove the financial assets of one asset class, chosen
' through AssetClassNumber, which must be set before the form loads. Frm_Load fills the header,
' the asset tree and the lookup combos, then builds the allocation, user-defined and ownership
' panels from either the current asset or the class defaults. The Mode property switches the
' buttons and controls between Add and View states. FormState holds a snapshot of the tab control
' taken by Utilities.ControlState, and the Exit and Add New handlers compare it with the live
' state to decide whether to offer a save first.
Partial Public Class FrmAddManageFixedIncome
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Must be set before the form is shown: Frm_Load closes the form with an error when it is
    ''' Nothing or empty, and DrawTree, the allocation defaults and the user-defined fields all look
    ''' up the class by this number.
    ''' </summary>
    Public Property AssetClassNumber() As String
        Get
            Return strAssetClassNumber
        End Get
        Set(ByVal Value As String)
            strAssetClassNumber = Value
        End Set
    End Property
    ''' <summary>
    ''' Snapshot of the tab control's state from Utilities.ControlState(tbcMain). Nothing means
    ''' there is no baseline, so the Exit and Add New handlers skip the "save changes?" prompt.
    ''' </summary>
    Public Property FormState() As String
        Get
            Return StrFormState

        End Get
        Set(ByVal Value As String)
            StrFormState = Value

        End Set
    End Property
    ''' <summary>
    ''' The currently selected Tree Node
    ''' </summary>
    Public Property SelectedNode() As TreeNode
        Get
            Return NdSelectedNode
        End Get
        Set(ByVal Value As TreeNode)
            NdSelectedNode = Value
        End Set
    End Property

    ''' <summary>
    ''' The order matters here: Mode is set first, the class number is checked before anything uses
    ''' it, and the cost handlers are wired last.
    ''' </summary>
    Private Sub Frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Utilities.CascadeHelp(Me, "AddManageFinancialAssets.htm")
        Utilities.CascadeHelp(tbpMain, "FinancialAssetMainDetails.htm")
        Utilities.CascadeHelp(tbpAdditional, "AdditionalInformation.htm")

        ' Starts in View, so the tab control is disabled until a tree node or Add New is chosen.
        ' LoadOwnershipTable below therefore never applies its single-investor 100% default during
        ' load.
        Me.Mode = FormMode.View

        If strAssetClassNumber Is Nothing OrElse strAssetClassNumber.Length = 0 Then
            MessageBox.Show("No Asset Class Number has been assigned.", "Error", _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        Else
            ' A single "&" in a label's text is read as a mnemonic marker, so it is doubled to
            ' show a literal ampersand in the class name.
            Me.lblHeader.Text = "Add / Manage " & _
                GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(Me.AssetClassNumber).Name.Replace("&", "&&")
        End If

        Me.DrawTree()

        Me.cmbExchanges.Items.Clear()
        Me.cmbExchanges.Items.Add("-- None --")
        ' Copied into an ArrayList so it can be sorted by the exchanges' own comparison without
        ' reordering the entity's collection. "-- None --" stays at index 0 and is selected.
        Dim ArlExchanges As New ArrayList(GlobalValues.CurrentEntity.ExchangeCollection.Items)
        ArlExchanges.Sort()
        For Each Hndexchange As Exchange In ArlExchanges
            Me.cmbExchanges.Items.Add(Hndexchange)
        Next
        Me.cmbExchanges.SelectedIndex = 0

        Me.cmbTaxOnBrokerage.Items.Clear()
        Me.cmbTaxOnBrokerage.Items.Add("-- None --")
        For Each hndConsumptionTax As ConsumptionTax In GlobalValues.CurrentEntity.ConsumptionTaxCollection.Items
            Me.cmbTaxOnBrokerage.Items.Add(hndConsumptionTax)
        Next
        Me.cmbTaxOnBrokerage.SelectedIndex = 0

        Me.cmbTaxOnPurchasePrice.Items.Clear()
        Me.cmbTaxOnPurchasePrice.Items.Add("-- None --")
        For Each hndConsumptionTax As ConsumptionTax In GlobalValues.CurrentEntity.ConsumptionTaxCollection.Items
            Me.cmbTaxOnPurchasePrice.Items.Add(hndConsumptionTax)
        Next
        Me.cmbTaxOnPurchasePrice.SelectedIndex = 0

        Me.cmbTransactionToGenerate.Items.Clear()
        Me.cmbTransactionToGenerate.Items.Add(TransactionType.GeneralJournal)
        Me.cmbTransactionToGenerate.Items.Add(TransactionType.CashPayment)
        Me.cmbTransactionToGenerate.SelectedIndex = 0

        Me.cmbBankAccount.Items.Clear()
        ' If more than one account is marked primary, the last one wins. With no primary, the
        ' first account is used. With no accounts at all, nothing is selected.
        Dim hndDefaultAccount As BankAccount
        For Each hndBankAccount As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
            If hndBankAccount.IsPrimary Then hndDefaultAccount = hndBankAccount
            Me.cmbBankAccount.Items.Add(hndBankAccount)
        Next
        If hndDefaultAccount IsNot Nothing Then
            Me.cmbBankAccount.SelectedItem = hndDefaultAccount
        ElseIf Me.cmbBankAccount.Items.Count > 0 Then
            Me.cmbBankAccount.SelectedIndex = 0
        End If

        Me.LoadAssetAllocationsTable()
        Me.LoadUserDefinedValues()
        Me.LoadOwnershipTable()
        ' Wired only after the combos are filled and given their first selection, so those initial
        ' assignments do not run CapitalisedCostUpdater.
        AddHandler Me.cbxCostPerUnit.TextChanged, AddressOf Me.CapitalisedCostUpdater
        AddHandler Me.dtxNumberOfUnits.TextChanged, AddressOf Me.CapitalisedCostUpdater
        AddHandler Me.cbxBrokerage.TextChanged, AddressOf Me.CapitalisedCostUpdater
        AddHandler Me.cbxTaxPaid.TextChanged, AddressOf Me.CapitalisedCostUpdater
        AddHandler Me.cmbTaxOnBrokerage.SelectedIndexChanged, AddressOf Me.CapitalisedCostUpdater

    End Sub
    ''' <summary>
    ''' Mode of the form 
    ''' </summary>
    Public Property Mode() As FormMode
        Get
            Return enuMode
        End Get
        Set(ByVal Value As FormMode)
            ' Only Add and View change the controls; any other value is just stored in enuMode.
            Select Case Value
                Case FormMode.Add
                    btnAdd.Visible = True
                    btnCancel.Visible = True
                    btnAddNew.Visible = False
                    btnExit.Visible = False
                    btnSave.Visible = False
                    btnRemove.Visible = False
                    trvItems.Enabled = False
                    ' In Add mode the tab control is cleared and enabled, and the tree is disabled
                    ' so the selection cannot change while a new asset is being entered.
                    Utilities.ClearControls(tbcMain)
                    tbcMain.Enabled = True

                    LnkAddMore.Visible = False

                    ' Same primary-account rule as Frm_Load: the last primary wins, otherwise the
                    ' first account, otherwise no selection.
                    Dim objPrimaryBankAccount As BankAccount
                    For Each objBankAccount As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
                        If objBankAccount.IsPrimary Then objPrimaryBankAccount = objBankAccount
                    Next
                    If objPrimaryBankAccount IsNot Nothing Then
                        cmbBankAccount.SelectedItem = objPrimaryBankAccount
                    ElseIf cmbBankAccount.Items.Count > 0 Then
                        cmbBankAccount.SelectedIndex = 0
                    End If
                    cmbExchanges.SelectedIndex = 0
                    cmbTaxOnBrokerage.SelectedIndex = 0
                    cmbTransactionToGenerate.SelectedIndex = 0
                    lblAssetDisplay.Text = ""

                    grpRevaluations.Visible = False
                    btnCloseShortPosition.Visible = False
                    Utilities.EnableControls(tbpMain)
                    Utilities.EnableControls(tbpAdditional)

                Case FormMode.View
                    btnAdd.Visible = False
                    btnCancel.Visible = False
                    btnAddNew.Visible = True
                    btnSave.Visible = True
                    btnExit.Visible = True
                    btnRemove.Visible = True
                    trvItems.Enabled = True
                    ' View mode locks the tab control and unlinks the attachments control, so a
                    ' record becomes editable only when it is loaded.
                    tbcMain.Enabled = False
                    Me.lblAssetDisplay.Text = ""
                    ctrAttachments.ClearLinkedObject()

                    grpRevaluations.Visible = True
                    Me.btnCloseShortPosition.Visible = False
                    LnkAddMore.Visible = False

            End Select


            enuMode = Value
        End Set
    End Property


    ''' <summary>
    ''' Rebuilds the tree from scratch as three roots: Current, Sold and Short plus the class name.
    ''' Assets are grouped under one node per Code, and each leaf's Tag holds its Asset object.
    ''' </summary>
    Private Sub DrawTree()
        Me.trvItems.Nodes.Clear()

        Dim strTerminology As String
        strTerminology = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(strAssetClassNumber).Name

        Dim nodCurrentAssets As New TreeNode("Current " & strTerminology)
        Dim nodSoldAssets As New TreeNode("Sold " & strTerminology)
        Dim nodShortAssets As New TreeNode("Short " & strTerminology)
        Dim nodSubNode As TreeNode

        Dim CurrentAssetHash As New Hashtable
        Dim SoldAssetHash As New Hashtable
        Dim ShortAssetHash As New Hashtable

        '[Added for sort]
        Dim arlAssets As New ArrayList(GlobalValues.CurrentEntity.AssetCollection.Items)
        ' Sorting first means the leaves under each code node appear in the assets' own sort
        ' order.
        arlAssets.Sort()

        For Each hndAsset As Asset In arlAssets
            If hndAsset.AssetClassNumber.Equals(Me.AssetClassNumber) Then
                ' Every asset of this class is cast to FinancialStandard, so an asset of another
                ' type with this class number would throw InvalidCastException here.
                Dim hndFinancialAsset As FinancialStandard = CType(hndAsset, FinancialStandard)

                nodSubNode = New TreeNode(hndAsset.ToString)
                nodSubNode.Tag = hndAsset

                ' Example: two current assets with Code "ABC" produce one "ABC" node under Current
                ' with two leaves. Assets whose status is not Current, Sold or Short are left out
                ' of the tree.
                If hndFinancialAsset.Status = AssetStatus.Current Then
                    If CurrentAssetHash.ContainsKey(hndFinancialAsset.Code) Then
                        CType(CurrentAssetHash(hndFinancialAsset.Code), TreeNode).Nodes.Add(nodSubNode)
                    Else
                        CurrentAssetHash.Add(hndFinancialAsset.Code, New TreeNode(hndFinancialAsset.Code))
                        CType(CurrentAssetHash(hndFinancialAsset.Code), TreeNode).Nodes.Add(nodSubNode)
                    End If

                ElseIf hndFinancialAsset.Status = AssetStatus.Sold Then
                    If SoldAssetHash.ContainsKey(hndFinancialAsset.Code) Then
                        CType(SoldAssetHash(hndFinancialAsset.Code), TreeNode).Nodes.Add(nodSubNode)
                    Else
                        SoldAssetHash.Add(hndFinancialAsset.Code, New TreeNode(hndFinancialAsset.Code))
                        CType(SoldAssetHash(hndFinancialAsset.Code), TreeNode).Nodes.Add(nodSubNode)
                    End If

                ElseIf hndFinancialAsset.Status = AssetStatus.Short Then
                    If ShortAssetHash.ContainsKey(hndFinancialAsset.Code) Then
                        CType(ShortAssetHash(hndFinancialAsset.Code), TreeNode).Nodes.Add(nodSubNode)
                    Else
                        ShortAssetHash.Add(hndFinancialAsset.Code, New TreeNode(hndFinancialAsset.Code))
                        CType(ShortAssetHash(hndFinancialAsset.Code), TreeNode).Nodes.Add(nodSubNode)
                    End If

                End If
            End If
        Next

        Dim strKey As String
        For Each strKey In CurrentAssetHash.Keys
            nodCurrentAssets.Nodes.Add(CType(CurrentAssetHash(strKey), TreeNode))
        Next
        For Each strKey In SoldAssetHash.Keys
            nodSoldAssets.Nodes.Add(CType(SoldAssetHash(strKey), TreeNode))
        Next
        For Each strKey In ShortAssetHash.Keys
            nodShortAssets.Nodes.Add(CType(ShortAssetHash(strKey), TreeNode))
        Next

        ' The Current and Sold roots are always shown, even when empty, while Short appears only
        ' when at least one short asset exists. Only Current starts expanded.
        Me.trvItems.Nodes.Add(nodCurrentAssets)
        Me.trvItems.Nodes.Add(nodSoldAssets)
        If nodShortAssets.Nodes.Count > 0 Then Me.trvItems.Nodes.Add(nodShortAssets)

        nodCurrentAssets.Expand()

    End Sub

    ''' <summary>
    ''' Builds one percentage row for each allocation category in the entity's table. It then fills
    ''' the rows from the current asset's table, or from the class defaults when no asset is loaded.
    ''' </summary>
    Private Sub LoadAssetAllocationsTable()
        Me.pnlAssetAllocation.Controls.Clear()
        Me.txtTotal.Text = "0.00"

        For Each objAAU As AssetAllocationUnit In GlobalValues.CurrentEntity.AssetAllocationTable.SortedList
            Dim hndAssetAllocationSetting As New AllocationPercentageLine
            hndAssetAllocationSetting.lblAllocationCategoryName.Text = objAAU.Name
            hndAssetAllocationSetting.vtxPercentage.Text = "0.00"
            ' Controls.Count before the Add equals the new row's index, so row n sits at y = 24n.
            ' For example, the third row is placed at y = 48.
            hndAssetAllocationSetting.Location = New Point(0, Me.pnlAssetAllocation.Controls.Count * 24)

            ' Rows at even indexes (0, 2, 4, ...) get the light background, which alternates the
            ' shading.
            If (Me.pnlAssetAllocation.Controls.Count Mod 2D) = 0 Then hndAssetAllocationSetting.BackColor = SystemColors.ControlLight

            ' Attached before the percentages are assigned below, so each value filled from the
            ' defaults or the asset also raises AllocationChaged.
            AddHandler hndAssetAllocationSetting.vtxPercentage.TextChanged, AddressOf Me.AllocationChaged
            pnlAssetAllocation.Controls.Add(hndAssetAllocationSetting)
        Next

        If Me.objCurrentAsset Is Nothing Then
            Dim hndAssetClass As AssetClass
            hndAssetClass = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(strAssetClassNumber)

            ' Rows are matched to units by exact name. A category with no matching unit keeps
            ' "0.00".
            For Each hndDefaultAssetAllocationUnit As AssetAllocationUnit In hndAssetClass.DefaultAssetAllocationTable.SortedList
                For Each hndAssetPercentSetting As AllocationPercentageLine In Me.pnlAssetAllocation.Controls
                    If hndAssetPercentSetting.lblAllocationCategoryName.Text.Equals(hndDefaultAssetAllocationUnit.Name) Then

                        hndAssetPercentSetting.vtxPercentage.Text = hndDefaultAssetAllocationUnit.Percentage

                    End If
                Next

            Next
        Else
            For Each hndAssetAllocationUnit As AssetAllocationUnit In objCurrentAsset.AssetAllocationTable.SortedList

                For Each hndAssetPercentSetting As AllocationPercentageLine In Me.pnlAssetAllocation.Controls
                    If hndAssetPercentSetting.lblAllocationCategoryName.Text.Equals(hndAssetAllocationUnit.Name) Then
                        hndAssetPercentSetting.vtxPercentage.Text = hndAssetAllocationUnit.Percentage
                    End If

                Next

            Next
        End If
    End Sub

    ''' <summary>
    ''' Shows one key/value row for each user-defined field of the class that is flagged Displayed,
    ''' in collection order. Hidden fields get no row and so are never loaded or shown.
    ''' </summary>
    Private Sub LoadUserDefinedValues()

        Me.pnlUserDefined.Controls.Clear()

        Dim hndAssetClass As AssetClass = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(Me.AssetClassNumber)

        For Each hndUserDefined As UserDefined In hndAssetClass.UserDefinedCollection
            If hndUserDefined.Displayed Then
                Dim hndAssetPercentSetting As New UserDefinedDisplay
                hndAssetPercentSetting.lblKey.Text = hndUserDefined.Label
                hndAssetPercentSetting.Location = New Point(0, Me.pnlUserDefined.Controls.Count * 24)
                Me.pnlUserDefined.Controls.Add(hndAssetPercentSetting)
            End If
        Next

        If Not Me.objCurrentAsset Is Nothing Then
            Dim strResult As String
            For Each hndUserDefinedDisplay As UserDefinedDisplay In Me.pnlUserDefined.Controls
                ' Values are looked up by the row's label text. When the lookup returns Nothing,
                ' the text box is left at its new empty value.
                strResult = objCurrentAsset.UserDefinedTable.Item(hndUserDefinedDisplay.lblKey.Text)
                If Not strResult Is Nothing Then hndUserDefinedDisplay.txtValue.Text = strResult
            Next
        End If

        ' An empty panel, meaning no displayed fields, is replaced by an explanatory label instead
        ' of blank space.
        If pnlUserDefined.Controls.Count = 0 Then
            Me.lblUserDefInfo.Text = "(none of the fields are assigned to be displayed)"
            Me.lblUserDefInfo.Visible = True
        Else
            Me.lblUserDefInfo.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Loads current ownership records
    ''' </summary>
    Public Sub LoadOwnershipRecords()
        Me.pnlOwnership.Controls.Clear()

        If Not Me.objCurrentAsset Is Nothing Then

            Dim alOwnershipDates As New ArrayList(objCurrentAsset.OwnershipRecord.Records.Keys)
            alOwnershipDates.Sort()

            For Each dtmOwnershipDate As Date In alOwnershipDates
                Dim lblOwnership As New Label

                lblOwnership.Width = 300
                lblOwnership.Text = "On " & dtmOwnershipDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & " " & _
                    Utilities.FormatNumber(CDec(objCurrentAsset.OwnershipRecord.Records.Item(dtmOwnershipDate)), 6, True) & " units owned"
                ' Rows are spaced 23 pixels apart, using the same count-before-add indexing as the
                ' other panels.
                lblOwnership.Location = New Point(0, Me.pnlOwnership.Controls.Count * 23)
                pnlOwnership.Controls.Add(lblOwnership)

            Next
        End If

    End Sub
    ''' <summary>
    ''' Builds one line per investor business card, each tagged with its card. Percentages come from
    ''' the asset's ownership table, keyed by card ID, when one exists, and are "0" otherwise.
    ''' </summary>
    Private Sub LoadOwnershipTable()
        Me.pnlOwnershipTable.Controls.Clear()
        Dim decTotalPercentage As Decimal = 0

        If Not Me.objCurrentAsset Is Nothing AndAlso Not Me.objCurrentAsset.OwnershipTable Is Nothing Then
            For Each hndBusinessCard As BusinessCard In GlobalValues.CurrentEntity.BusinessCardCollection.InvestorsOnly
                Dim ucOwnershipTableLine = New OwnershipTableLine
                AddHandler ucOwnershipTableLine.dtxInvestorPercentage.TextChanged, AddressOf Me.OwnershipTableChanged
                ucOwnershipTableLine.Tag = hndBusinessCard
                ucOwnershipTableLine.lblInvestorName.Text = hndBusinessCard.CardName

                If objCurrentAsset.OwnershipTable.ContainsKey(hndBusinessCard.ID) Then
                    ' An investor missing from the asset's table is shown as "0", so investors
                    ' added after the asset was saved still get a line.
                    ucOwnershipTableLine.dtxInvestorPercentage.Text = objCurrentAsset.OwnershipTable(hndBusinessCard.ID)
                Else
                    ucOwnershipTableLine.dtxInvestorPercentage.Text = "0"
                End If
                decTotalPercentage += objCurrentAsset.OwnershipTable(hndBusinessCard.ID)

                ucOwnershipTableLine.Location = New Point(0, Me.pnlOwnershipTable.Controls.Count * 24)
                Me.pnlOwnershipTable.Controls.Add(ucOwnershipTableLine)
            Next
        Else
            For Each hndBusinessCard As BusinessCard In GlobalValues.CurrentEntity.BusinessCardCollection.InvestorsOnly
                Dim ucOwnershipTableLine = New OwnershipTableLine
                AddHandler ucOwnershipTableLine.dtxInvestorPercentage.TextChanged, AddressOf Me.OwnershipTableChanged
                ucOwnershipTableLine.Tag = hndBusinessCard
                ucOwnershipTableLine.lblInvestorName.Text = hndBusinessCard.CardName

                ucOwnershipTableLine.dtxInvestorPercentage.Text = "0"
                ucOwnershipTableLine.Location = New Point(0, Me.pnlOwnershipTable.Controls.Count * 24)

                Me.pnlOwnershipTable.Controls.Add(ucOwnershipTableLine)
            Next
            ' When a new asset is being added and there is exactly one investor, that investor
            ' defaults to 100.00%. This applies from Add New, which sets Mode to Add before
            ' calling this method.
            If Mode = FormMode.Add AndAlso GlobalValues.CurrentEntity.BusinessCardCollection.InvestorsOnly.Count = 1 Then
                CType(pnlOwnershipTable.Controls(0), OwnershipTableLine).dtxInvestorPercentage.Text = "100.00"
            End If
        End If

        ' Called directly once every line is in place, so the total is worked out from the
        ' finished table whatever the individual TextChanged events did.
        OwnershipTableChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Offers to save only when a baseline exists and the live state differs from it. Choosing
    ''' Cancel, or a failed validation, leaves the form open.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        If Not Me.FormState Is Nothing Then
            If Not Me.FormState.Equals(Utilities.ControlState(tbcMain)) Then
                Dim drResult As DialogResult = _
                MessageBox.Show("The contents of this record has been changed." & vbCrLf & _
                                "Do you wish to save changes?", _
                                "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)

                If drResult = DialogResult.Yes Then
                    ' AfterSelect is detached during validation and saving, so any tree selection
                    ' change they cause does not run the selection handler. It is reattached on
                    ' both the success and the failure path.
                    RemoveHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    If ValidateInformation() Then
                        SaveChanges(True)
                    Else
                        AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                        Exit Sub
                    End If
                    AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                ElseIf drResult = DialogResult.No Then
                    ' Discarding clears the baseline before the form closes.
                    Me.FormState = Nothing
                ElseIf drResult = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' Resets the form for a new asset once any pending changes have been saved or discarded. A
    ''' failed validation or Cancel aborts and leaves the current record as it is.
    ''' </summary>
    Private Sub cmdAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        ' Checks to see if there is a need to save the contents of the record first
        If Not Me.FormState Is Nothing Then
            If Not Me.FormState.Equals(Utilities.ControlState(tbcMain)) Then
                Dim drResult As DialogResult = _
                MessageBox.Show("The contents of this record has been changed." & vbCrLf & _
                                "Do you wish to save changes?", _
                                "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)

                If drResult = DialogResult.Yes Then
                    RemoveHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    If ValidateInformation() Then
                        SaveChanges(True)
                    Else
                        AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                        Exit Sub
                    End If
                    AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                ElseIf drResult = DialogResult.No Then
                    Me.FormState = Nothing
                ElseIf drResult = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If

        'Sets the default controls for Save
        Me.objCurrentAsset = Nothing
        Utilities.ClearControls(Me.tbcMain)
        Mode = FormMode.Add

        LoadAssetAllocationsTable()
        txtOwnershipTableTotal.Text = Utilities.FormatNumber(0D, 2, True)
        LoadOwnershipTable()
        ' Returns to the first tab so data entry starts on the main details.
        tbcMain.SelectedIndex = 0

        ' Preselects the class's default exchange by ID. When the class has none, the dropdown is
        ' opened instead so the user picks one straight away.
        Dim strExchangeID As String = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(strAssetClassNumber).DefaultExchangeID
        If strExchangeID.Trim.Length > 0 Then
            For Each objOption As Object In Me.cmbExchanges.Items
                If TypeOf objOption Is Exchange AndAlso CType(objOption, Exchange).ID.Equals(strExchangeID) Then
                    Me.cmbExchanges.SelectedItem = objOption
                    Exit For
                End If
            Next
        Else
            Me.cmbExchanges.DroppedDown = True
        End If

        ' The baseline is taken after every default is applied, so the defaults alone do not count
        ' as unsaved changes when the user exits or clicks Add New again.
        Me.FormState = Utilities.ControlState(tbcMain)
        Me.SelectedNode = Nothing
    End Sub

    ''' <summary>
    ''' Abandons the new entry with no prompt. Clearing the current asset, the baseline and the
    ''' selected node means later Exit or Add New clicks find nothing to save.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Utilities.ClearControls(Me.tbcMain)
        Mode = FormMode.View
        tbcMain.Enabled = False
        objCurrentAsset = Nothing
        Me.FormState = Nothing
        Me.SelectedNode = Nothing
    End Sub

End Class
