''' <summary>
''' Edits the current entity's capital gain rules through a tree that lists each rule and a detail
''' panel (grpMain) bound to one rule at a time. Selecting a tree node copies its rule into the
''' controls. Add, Save and Remove write the controls back into the rule, into the entity's rule
''' collection and into the saved entity through Controller. When a rule is loaded, a string
''' snapshot of grpMain is stored in FormState. Before the selection changes, a new rule starts or
''' the form closes, that snapshot is compared with the live controls and the user is asked whether
''' to save. Mode switches between the Add and View button layouts, while objCurrentCapitalGainRule
''' and SelectedNode track which rule and node the panel currently shows.
''' </summary>
Public Class FrmCapitalGainsRulesAndCalculationsEditor

    ''' <summary>
    ''' Backing value for Mode; only Add and View change the layout, and any other value is just
    ''' stored.
    ''' </summary>
    Private enuMode As FormMode
    ''' <summary>
    ''' Rule whose details fill grpMain, taken from the selected node's Tag, so it is the same
    ''' object held in the entity's rule collection and saving edits it in place; Nothing while
    ''' adding or when no rule is selected.
    ''' </summary>
    Private objCurrentCapitalGainRule As CapitalGainRule

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Tree node of the rule loaded into the panel, used to put the selection back when the user
    ''' cancels or a save fails validation.
    ''' </summary>
    Private NdSelectedNode As TreeNode
    ''' <summary>
    ''' Snapshot of grpMain from Utilities.ControlState, taken when the panel was loaded or cleared
    ''' for adding; Nothing turns off the unsaved-change prompt.
    ''' </summary>
    Private StrFormState As String

    Public Property SelectedNode() As TreeNode
        Get
            Return NdSelectedNode
        End Get
        Set(ByVal Value As TreeNode)
            NdSelectedNode = Value
        End Set
    End Property

    Public Property FormState() As String
        Get
            Return StrFormState
        End Get
        Set(ByVal Value As String)
            StrFormState = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds the tree and enters View mode, which leaves the panel disabled until a rule is
    ''' picked, then fills the two combo boxes that ShowCapitalGainRule later matches against.
    ''' </summary>
    Private Sub FrmCapitalGainRulees_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "CapitalGainsCalculationRule.htm")
        DrawTree()
        Me.Mode = FormMode.View
        LoadAppliesTo()
        LoadEnityTypes()
        ToolTip1.SetToolTip(_DecCIndexationToApply, "Enter the indexation amount if applicable. Indexation is applied to the cost base of the asset" & Environment.NewLine &
        "For example, if the indexation level is 1.20 then taxable capital gains will be calculated from 120% of the asset's cost base")
    End Sub

    ''' <summary>
    ''' Index 0 is a placeholder and index 1 is "All"; ValidateInformation swaps a placeholder left
    ''' selected for "All", and FillUpCapitalGainRule stores the chosen item's text as
    ''' EntityTypeAllowed.
    ''' </summary>
    Private Sub LoadEnityTypes()
        _CmBxEntityTypeAllowed.Items.Clear()
        _CmBxEntityTypeAllowed.Items.Add("-- Select --")
        _CmBxEntityTypeAllowed.Items.Add("All")
        _CmBxEntityTypeAllowed.Items.AddRange(Controller.LoadEntityTypes(GlobalValues.CurrentEntity.CultureInfo).ToArray())
        _CmBxEntityTypeAllowed.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Items are a placeholder at index 0, then each CapitalGainRuleAppliesTo name as a string,
    ''' then each asset class not marked Undefined as an AssetClass object; a rule stores the choice
    ''' as text, so both kinds are matched by their string form.
    ''' </summary>
    Private Sub LoadAppliesTo()
        _CombxAppliesTo.Items.Clear()
        _CombxAppliesTo.Items.Add("-- Select --")
        _CombxAppliesTo.Items.AddRange([Enum].GetNames(GetType(CapitalGainRuleAppliesTo)))

        For Each objAssetClass As AssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
            If Not objAssetClass.Undefined Then
                _CombxAppliesTo.Items.Add(objAssetClass)
            End If
        Next
        _CombxAppliesTo.SelectedIndex = 0
    End Sub

    Public Property Mode() As FormMode
        Get
            Return Me.enuMode
        End Get
        Set(ByVal Value As FormMode)
            ' Add hides the navigation buttons, locks the tree and opens a cleared panel; View
            ' restores navigation and locks the panel.
            Select Case Value

                Case FormMode.Add
                    Me.btnAdd.Visible = True
                    Me.btnCancel.Visible = True

                    Me.btnAddNew.Visible = False
                    Me.btnExit.Visible = False
                    Me.btnSave.Visible = False
                    Me.btnRemove.Visible = False


                    Me.trvItems.Enabled = False

                    Utilities.ClearControls(Me.grpMain)
                    Me.grpMain.Enabled = True


                Case FormMode.View
                    Me.btnAdd.Visible = False
                    Me.btnCancel.Visible = False
                    Me.btnAddNew.Visible = True
                    Me.btnSave.Visible = True
                    Me.btnExit.Visible = True
                    Me.btnRemove.Visible = True

                    Me.trvItems.Enabled = True

                    Me.grpMain.Enabled = False

            End Select
            enuMode = Value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds from scratch: one root node with no Tag, and a child per rule whose Tag is the rule
    ''' itself, so a rule named Discount applying to Shares reads "Discount-Applies To:Shares".
    ''' Selecting the root therefore clears the panel.
    ''' </summary>
    Private Sub DrawTree()

        trvItems.Nodes.Clear()

        Dim tnNode As New TreeNode("All Capital Gain Rules")
        For Each objCapitalGainRule As CapitalGainRule In GlobalValues.CurrentEntity.CapitalGainRuleCollection.Items
            Dim tnSubNode As New TreeNode(objCapitalGainRule.NameOfMethod & "-Applies To:" & objCapitalGainRule.AssetClasses)
            tnSubNode.Tag = objCapitalGainRule
            tnNode.Nodes.Add(tnSubNode)
        Next
        trvItems.Nodes.Add(tnNode)
        trvItems.ExpandAll()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click


        ' There is nothing to compare when no rule is loaded; otherwise a differing snapshot means
        ' unsaved edits.
        If Not FormState Is Nothing Then
            If Not FormState.Equals(Utilities.ControlState(grpMain)) Then
                Dim dlgResult As DialogResult = MessageBox.Show("The contents of this record has been changed." & ChrW(13) & ChrW(10) &
                "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                If dlgResult = DialogResult.Yes Then
                    ' The handler is detached so that any tree selection change during the save
                    ' and redraw does not re-enter trvItems_AfterSelect and prompt again.
                    RemoveHandler trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect
                    SaveChanges()

                    AddHandler trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect
                    ' SaveChanges resets FormState to Nothing except when validation fails, so a
                    ' remaining snapshot means the save was rejected and the form stays open.
                    If Not FormState Is Nothing Then
                        Exit Sub
                    End If

                ElseIf dlgResult = DialogResult.No Then
                    FormState = Nothing
                ElseIf dlgResult = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If

        Me.Close()
    End Sub

    Private Sub cmdAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click

        ' Same unsaved-change check as on exit; Cancel or a rejected save leaves the current rule
        ' on screen.
        If Not FormState Is Nothing Then
            If Not FormState.Equals(Utilities.ControlState(grpMain)) Then
                Dim dlgResult As DialogResult = MessageBox.Show("The contents of this record has been changed." & ChrW(13) & ChrW(10) &
                "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                If dlgResult = DialogResult.Yes Then

                    RemoveHandler trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect
                    SaveChanges()

                    AddHandler trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect
                    If Not FormState Is Nothing Then
                        Exit Sub
                    End If

                ElseIf dlgResult = DialogResult.No Then
                    FormState = Nothing
                ElseIf dlgResult = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If

        Mode = FormMode.Add
        objCurrentCapitalGainRule = Nothing

        Utilities.ClearControls(Me.grpMain)

        ' The snapshot of the blank panel becomes the baseline for detecting edits to the new
        ' rule.
        FormState = Utilities.ControlState(grpMain)

        SelectedNode = Nothing

    End Sub


    ''' <summary>
    ''' Discards the panel contents and returns to View without writing anything to a rule.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Mode = FormMode.View
        Me.grpMain.Enabled = False
        Utilities.ClearControls(Me.grpMain)

        objCurrentCapitalGainRule = Nothing

        FormState = Nothing
        SelectedNode = Nothing
    End Sub

    ''' <summary>
    ''' A valid panel becomes a new CapitalGainRule appended to the entity's collection, then the
    ''' tree is redrawn so the rule appears as a node.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        If ValidateInformation() Then
            GlobalValues.CurrentEntity.CapitalGainRuleCollection.Add(CreateItem())
            Utilities.ClearControls(grpMain)
            Me.grpMain.Enabled = False
            Mode = FormMode.View
            DrawTree()
            objCurrentCapitalGainRule = Nothing
            FormState = Nothing
            SelectedNode = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Raised both for user clicks and for code that sets trvItems.SelectedNode, which is why the
    ''' handler is detached here before the selection is changed in code.
    ''' </summary>
    Private Sub trvItems_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvItems.AfterSelect

        If Not FormState Is Nothing Then
            If Not FormState.Equals(Utilities.ControlState(grpMain)) Then
                Dim dlgResult As DialogResult = MessageBox.Show("The contents of this record has been changed." & ChrW(13) & ChrW(10) &
                 "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                If dlgResult = DialogResult.Yes Then
                    RemoveHandler trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect
                    ' False skips DrawTree, so the node the user just clicked still belongs to the
                    ' tree and can be loaded below.
                    SaveChanges(False)
                    ' A save that fails its check keeps the edited rule selected.
                    If Not FormState Is Nothing Then trvItems.SelectedNode = SelectedNode
                    AddHandler trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect
                    ' After a successful save, control falls through to load the newly clicked
                    ' rule.
                    If Not FormState Is Nothing Then Exit Sub
                ElseIf dlgResult = DialogResult.No Then
                    FormState = Nothing
                ElseIf dlgResult = DialogResult.Cancel Then

                    ' Cancel puts the highlight back on the node whose rule is still in the panel;
                    ' detaching the handler stops this reselection from being handled as a new
                    ' choice.
                    If Not SelectedNode Is Nothing Then
                        RemoveHandler trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect
                        trvItems.SelectedNode = SelectedNode
                        AddHandler trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect

                    End If
                    Exit Sub
                End If
            End If
        End If
        ' Cleared first so that a click on the root node leaves no rule for Save or Remove to act
        ' on.
        objCurrentCapitalGainRule = Nothing
        If Not trvItems.SelectedNode Is Nothing AndAlso
            Not trvItems.SelectedNode.Tag Is Nothing AndAlso
            TypeOf (trvItems.SelectedNode.Tag) Is CapitalGainRule Then

            Me.grpMain.Enabled = True
            ShowCapitalGainRule(CType(trvItems.SelectedNode.Tag, CapitalGainRule))

            objCurrentCapitalGainRule = CType(trvItems.SelectedNode.Tag, CapitalGainRule)
            ' The snapshot is taken after the controls are filled, so the later check sees only
            ' the user's edits.
            FormState = Utilities.ControlState(grpMain)
            SelectedNode = trvItems.SelectedNode
        Else
            Utilities.ClearControls(grpMain)
            Me.grpMain.Enabled = False
            FormState = Nothing
            SelectedNode = Nothing
        End If

    End Sub


    ''' <summary>
    ''' Start dates of 1 Jan 0001 and end dates of 31 Dec 9999 mean no limit and are shown as empty
    ''' pickers; FillUpCapitalGainRule turns empty pickers back into those values.
    ''' </summary>
    Private Sub ShowCapitalGainRule(ByVal argCapitalGainRule As CapitalGainRule)

        With argCapitalGainRule

            If .PurchaseOfAsset_StartDateTime <> New Date(1, 1, 1) Then
                _DCPurchaseStart.DateValue = .PurchaseOfAsset_StartDateTime
            Else
                _DCPurchaseStart.DateValue = Nothing
            End If


            If .PurchaseOfAsset_EndDateTime <> New Date(9999, 12, 31) Then
                _DCPurchaseEnd.DateValue = .PurchaseOfAsset_EndDateTime
            Else
                _DCPurchaseEnd.DateValue = Nothing
            End If

            If .SaleOfAsset_StartDateTime <> New Date(1, 1, 1) Then
                _DCSaleStart.DateValue = .SaleOfAsset_StartDateTime
            Else
                _DCSaleStart.DateValue = Nothing
            End If


            If .SaleOfAsset_EndDateTime <> New Date(9999, 12, 31) Then
                _DCSaleEnd.DateValue = .SaleOfAsset_EndDateTime
            Else
                _DCSaleEnd.DateValue = Nothing
            End If

            If .Install_And_Ready_For_Use_DateTime_Start <> New Date(1, 1, 1) Then
                _DTCInstallReadyForUseControlEarliest.DateValue = .Install_And_Ready_For_Use_DateTime_Start
            Else
                _DTCInstallReadyForUseControlEarliest.DateValue = Nothing
            End If


            If .Install_And_Ready_For_Use_DateTime_End <> New Date(9999, 12, 31) Then
                _DTCInstallReadyForUseControlLatest.DateValue = .Install_And_Ready_For_Use_DateTime_End
            Else
                _DTCInstallReadyForUseControlLatest.DateValue = Nothing
            End If


            ' Selects the item whose text equals the stored AssetClasses, whether that text is an
            ' enum name or an AssetClass's ToString; if nothing matches, the previous selection
            ' stays.
            For Each objItem As Object In _CombxAppliesTo.Items
                If TypeOf (objItem) Is String Then
                    If CStr(objItem).Equals(.AssetClasses) Then
                        _CombxAppliesTo.SelectedItem = objItem
                        Exit For
                    End If
                ElseIf TypeOf (objItem) Is AssetClass Then
                    If CType(objItem, AssetClass).ToString.Equals(.AssetClasses) Then
                        _CombxAppliesTo.SelectedItem = objItem
                        Exit For
                    End If
                End If
            Next

            ' The stored entity type text is matched the same way, so a stored "All" selects index
            ' 1.
            For Each objItem As Object In _CmBxEntityTypeAllowed.Items
                If CStr(objItem).Equals(.EntityTypeAllowed) Then
                    _CmBxEntityTypeAllowed.SelectedItem = objItem
                    Exit For
                End If
            Next

            _TBxNameOfMethod.Text = .NameOfMethod
            _DecCIndexationToApply.Text = .IndexationToApply

            _DecCDiscountPercentage.Text = .DiscountPercentage
            _DecCFixedFee.Text = .FixedAmount
            _CurrbXCostbaseMinimum.DecimalValue = .CostBaseMinimum
            _CurrBxCostBasemaximum.DecimalValue = .CostBaseMaximum

            _DecTbxOwnerShipLengthMinimumdays.Text = .OwnershipLengthMinimum
            _DecTbxOwnerShipLengthMaximumdays.Text = .OwnershipLengthMaximum

            AttachmentsControl1.SetLinkedObject(argCapitalGainRule)

        End With
    End Sub

    ''' <summary>
    ''' SaveChanges either commits the panel to the loaded rule or, with the panel disabled, just
    ''' saves the entity; when the panel ends up disabled, the edit context is cleared.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveChanges()
        If Not grpMain.Enabled Then
            FormState = Nothing
            SelectedNode = Nothing
        End If
    End Sub


    ''' <summary>
    ''' Checks run in order and stop at the first failure: a name that is not blank after trimming,
    ''' then a real AppliesTo choice, whose list is dropped down for the user. An unset entity type
    ''' is not an error; it is silently set to index 1, "All", so callers see a changed combo after
    ''' a successful check.
    ''' </summary>
    Private Function ValidateInformation() As Boolean

        If _TBxNameOfMethod.Text.Trim.Length = 0 Then
            MessageBox.Show("Name of capital gains rule can not be blank.", "Name not supplied", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        If _CombxAppliesTo.SelectedIndex = 0 Then
            MessageBox.Show("Please select a value to indicate the asset class(es) that this rule applies to.", "Asset Class(es) not selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            _CombxAppliesTo.DroppedDown = True
            Return False

        End If

        If _CmBxEntityTypeAllowed.SelectedIndex = 0 Then
            _CmBxEntityTypeAllowed.SelectedIndex = 1
        End If

        Return True
    End Function

    ''' <summary>
    ''' Creates a new rule and fills it from the panel; only btnAdd_Click calls this.
    ''' </summary>
    Private Function CreateItem() As CapitalGainRule
        Dim CapitalGainsRuleTemp As New CapitalGainRule
        Return FillUpCapitalGainRule(CapitalGainsRuleTemp)

    End Function

    ''' <summary>
    ''' Writes each panel value onto cgr and returns that same object. Empty date pickers become the
    ''' open-ended sentinel dates; for example, an empty sale-end picker stores 31 Dec 9999.
    ''' </summary>
    Private Function FillUpCapitalGainRule(ByRef cgr As CapitalGainRule) As CapitalGainRule
        With cgr

            If _DCPurchaseStart.DateValue = Nothing Then
                .PurchaseOfAsset_StartDateTime = New Date(1, 1, 1)
            Else
                .PurchaseOfAsset_StartDateTime = _DCPurchaseStart.DateValue
            End If


            If _DCPurchaseEnd.DateValue = Nothing Then
                .PurchaseOfAsset_EndDateTime = New Date(9999, 12, 31)
            Else
                .PurchaseOfAsset_EndDateTime = _DCPurchaseEnd.DateValue
            End If

            If _DCSaleStart.DateValue = Nothing Then
                .SaleOfAsset_StartDateTime = New Date(1, 1, 1)
            Else
                .SaleOfAsset_StartDateTime = _DCSaleStart.DateValue
            End If


            If _DCSaleEnd.DateValue = Nothing Then
                .SaleOfAsset_EndDateTime = New Date(9999, 12, 31)
            Else
                .SaleOfAsset_EndDateTime = _DCSaleEnd.DateValue
            End If

            If _DTCInstallReadyForUseControlEarliest.DateValue = Nothing Then
                .Install_And_Ready_For_Use_DateTime_Start = New Date(1, 1, 1)
            Else
                .Install_And_Ready_For_Use_DateTime_Start = _DTCInstallReadyForUseControlEarliest.DateValue
            End If


            If _DTCInstallReadyForUseControlLatest.DateValue = Nothing Then
                .Install_And_Ready_For_Use_DateTime_End = New Date(9999, 12, 31)
            Else
                .Install_And_Ready_For_Use_DateTime_End = _DTCInstallReadyForUseControlLatest.DateValue
            End If

            ' AppliesTo is stored as text: an enum name directly, an asset class through ToString.
            ' With the placeholder selected, neither branch runs and the old value is kept, though
            ' ValidateInformation rejects that case first.
            If (_CombxAppliesTo.SelectedIndex <> 0) AndAlso TypeOf (_CombxAppliesTo.SelectedItem) Is String Then
                .AssetClasses = CStr(_CombxAppliesTo.SelectedItem)
            ElseIf TypeOf (_CombxAppliesTo.SelectedItem) Is AssetClass Then
                .AssetClasses = CType(_CombxAppliesTo.SelectedItem, AssetClass).ToString
            End If

            ' The placeholder leaves EntityTypeAllowed unchanged; after ValidateInformation it can
            ' no longer be selected.
            If _CmBxEntityTypeAllowed.SelectedIndex <> 0 Then
                .EntityTypeAllowed = CStr(_CmBxEntityTypeAllowed.SelectedItem)
            End If


            .NameOfMethod = _TBxNameOfMethod.Text
            .IndexationToApply = _DecCIndexationToApply.Text()
            .DiscountPercentage = _DecCDiscountPercentage.Text()
            .FixedAmount = _DecCFixedFee.Text()
            .CostBaseMinimum = _CurrbXCostbaseMinimum.DecimalValue
            .CostBaseMaximum = _CurrBxCostBasemaximum.DecimalValue
            .OwnershipLengthMinimum = _DecTbxOwnerShipLengthMinimumdays.Text
            .OwnershipLengthMaximum = _DecTbxOwnerShipLengthMaximumdays.Text

            AttachmentsControl1.AttachItems(cgr)


        End With
        Return cgr
    End Function

    ''' <summary>
    ''' With the panel enabled, a failed validation returns early and leaves FormState and
    ''' SelectedNode set, which callers read as a rejected save. A valid panel is written into the
    ''' loaded rule, and BlnDrawTree False keeps the tree and mode as they are for a caller that is
    ''' mid-selection. With the panel disabled, only the entity is saved and a confirmation is
    ''' shown.
    ''' </summary>
    Private Sub SaveChanges(Optional ByVal BlnDrawTree As Boolean = True)

        If grpMain.Enabled = True Then
            If Not ValidateInformation() Then
                Exit Sub
            End If


            ' Without a loaded rule nothing is copied from the panel, but the entity is still
            ' saved.
            If Not objCurrentCapitalGainRule Is Nothing Then


                objCurrentCapitalGainRule = FillUpCapitalGainRule(objCurrentCapitalGainRule)

                Utilities.ClearControls(grpMain)
                If BlnDrawTree Then
                    DrawTree()
                    Mode = FormMode.View
                End If

            End If

            Controller.SaveCurrentEntity(False)
        Else
            Controller.SaveCurrentEntity(False)
            MessageBox.Show("Entity file has been updated and saved.", "Save Entity", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' Reached on every path except a failed validation, which ends the unsaved-change check.
        FormState = Nothing

        SelectedNode = Nothing


    End Sub


    ''' <summary>
    ''' Needs a rule loaded from the tree. After confirmation the rule is removed from the entity's
    ''' collection and the tree is rebuilt, leaving View mode with an empty, disabled panel.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click


        If Not objCurrentCapitalGainRule Is Nothing Then

            If MessageBox.Show("Are you sure you wish to remove this capital gain rule?", "Remove Capital Gain Rule", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                GlobalValues.CurrentEntity.CapitalGainRuleCollection.Remove(objCurrentCapitalGainRule)
                Utilities.ClearControls(grpMain)
                DrawTree()
                Mode = FormMode.View
                FormState = Nothing
                SelectedNode = Nothing

            End If
        Else
            MessageBox.Show("Please select a Capital Gain Rule and try again.", "ManageInvest", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

End Class
