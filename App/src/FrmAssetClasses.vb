''' <summary>
''' Maintains the entity's asset classes from a tree of classes, split into Physical and Financial
''' groups, and an edit panel for the selected class. Picking a node fills the panel through
''' ShowAssetClass and snapshots the panel's control state into FormState. Leaving the record by
''' exiting, adding, or picking another node compares that snapshot with the current state and
''' offers to save through SaveChanges. New classes are not created from nothing. Add New claims the
''' first existing class flagged Undefined in the type's number range. Remove only renames a class
''' to Undefined and sets the flag, which frees its number for reuse. A class shows in the edit
''' panel's user-defined area with one line per user-defined field, and in the allocation area with
''' one line per allocation unit plus a final Total line that validation and saving read back.
''' </summary>
Public Class FrmAssetClasses

    ''' <summary>
    ''' Holds the current mode, so the Mode getter can return it; the Mode setter stores it only
    ''' after it has rearranged the buttons for the new mode.
    ''' </summary>
    Private enuMode As FormMode
    ''' <summary>
    ''' The class being edited. SaveChanges writes the panel into this object, and does nothing to a
    ''' class when it is Nothing. Add New points it at a reused Undefined class; picking a node
    ''' points it at that node's Tag.
    ''' </summary>
    Private objCurrentAssetClass As AssetClass

    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ' Declare any form-level variables
    Private NdSelectedNode As TreeNode
    ''' <summary>
    ''' Snapshot from Utilities.ControlState(grpMain), taken when a node is shown. Nothing means
    ''' there is no record with unsaved edits to check, which the exit, add, and select handlers all
    ''' test before prompting. SaveChanges resets it to Nothing only when its update went through,
    ''' so callers read a non-Nothing value afterwards as a save that did not happen.
    ''' </summary>
    Private StrFormState As String

    ''' <summary>
    ''' The node whose class is on screen. The select handler uses it to put the tree back on that
    ''' node when a save is cancelled or fails.
    ''' </summary>
    Public Property SelectedNode() As TreeNode
        Get
            Return NdSelectedNode
        End Get
        Set(ByVal Value As TreeNode)
            NdSelectedNode = Value
        End Set
    End Property
    ' Declare formstate property
    Public Property FormState() As String
        Get
            Return StrFormState
        End Get
        Set(ByVal Value As String)
            StrFormState = Value
        End Set
    End Property

    ''' <summary>
    ''' Fills the exchange list, builds the tree and enters View mode. Entering View mode disables
    ''' the panel until a node is picked.
    ''' </summary>
    Private Sub FrmAssetClasses_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Add context senstitive help
        Utilities.CascadeHelp(Me, "AssetClasses.htm")

        ' Add the exchanges
        cmbDefaultExchange.Items.Clear()
        ' Index 0 is a placeholder that means "no default exchange". The Mode setter,
        ' ShowAssetClass and SaveChanges all treat SelectedIndex 0 as an empty DefaultExchangeID.
        cmbDefaultExchange.Items.Add("--None--")
        For Each objExchange As Exchange In CurrentEntity.ExchangeCollection.Items
            cmbDefaultExchange.Items.Add(objExchange)
        Next
        cmbDefaultExchange.SelectedIndex = 0
        ' Draw the tree
        DrawTree()
        ' Ensure that we are in view mode
        Me.Mode = FormMode.View

    End Sub

    ''' <summary>
    ''' Switches the button set between adding a new class (Add and Cancel) and browsing (Add New,
    ''' Save, Exit and Remove). Add mode disables the tree so that no other class can be selected
    ''' mid-add. It also clears and enables the panel. View mode disables the panel. Any other value
    ''' is only stored.
    ''' </summary>
    Public Property Mode() As FormMode
        Get
            Return enuMode
        End Get
        Set(ByVal Value As FormMode)
            Select Case Value
                Case FormMode.Add
                    btnAdd.Visible = True
                    btnCancel.Visible = True
                    btnAddNew.Visible = False
                    btnExit.Visible = False
                    btnSave.Visible = False
                    btnRemove.Visible = False
                    trvItems.Enabled = False
                    cmbDefaultExchange.SelectedIndex = 0
                    Utilities.ClearControls(grpMain)
                    grpMain.Enabled = True
                Case FormMode.View
                    btnAdd.Visible = False
                    btnCancel.Visible = False
                    btnAddNew.Visible = True
                    btnSave.Visible = True
                    btnExit.Visible = True
                    btnRemove.Visible = True
                    trvItems.Enabled = True
                    cmbDefaultExchange.SelectedIndex = 0
                    grpMain.Enabled = False
            End Select
            enuMode = Value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds the tree from a sorted copy of the class collection, so the collection itself is
    ''' not reordered. Cash classes are skipped. Physical classes go under "Physical", and every
    ''' other type goes under "Financial". Classes flagged Undefined are left out entirely, which is
    ''' how removed classes and unused numbered slots stay hidden. Group nodes get no Tag; the
    ''' select and remove handlers rely on this to tell groups from classes.
    ''' </summary>
    Private Sub DrawTree()

        trvItems.Nodes.Clear()
        ' Create nodes
        Dim ndPhysicalAssets As New TreeNode("Physical")
        Dim ndFinancialAssets As New TreeNode("Financial")

        ' ArrayList.Sort uses the AssetClass objects' own comparison.
        Dim aryAssetClasses As New ArrayList(CurrentEntity.AssetClassCollection.Items)
        aryAssetClasses.Sort()
        ' Add items
        For Each objAssetClass As AssetClass In aryAssetClasses
            Dim ndTemp As TreeNode
            ' Dont add the cash asset to the list
            If objAssetClass.AssetClassType <> AssetClassType.Cash Then
                If objAssetClass.AssetClassType = AssetClassType.Physical Then
                    ' Label is number then name, e.g. class 003 named Land shows as "003-Land".
                    ndTemp = New TreeNode(objAssetClass.Number & "-" & objAssetClass.Name)
                    If objAssetClass.Undefined = False Then
                        ndTemp.Tag = objAssetClass
                        ndPhysicalAssets.Nodes.Add(ndTemp)
                    End If
                Else
                    ndTemp = New TreeNode(objAssetClass.Number & "-" & objAssetClass.Name)
                    If objAssetClass.Undefined = False Then
                        ndTemp.Tag = objAssetClass
                        ndFinancialAssets.Nodes.Add(ndTemp)
                    End If
                End If

            End If

        Next

        ' Add the nodes
        trvItems.Nodes.Add(ndPhysicalAssets)
        trvItems.Nodes.Add(ndFinancialAssets)
        ' Both groups are expanded so every class is visible without clicking.
        ndPhysicalAssets.Expand()
        ndFinancialAssets.Expand()

    End Sub

    ''' <summary>
    ''' Closes the form, but first offers to save if the panel differs from the snapshot taken when
    ''' the record was shown. Yes saves without redrawing, since the form is closing. Cancel keeps
    ''' the form open.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        Dim dr As DialogResult

        ' Check they really want to save if they have changed something
        If FormState IsNot Nothing Then
            If Not FormState.Equals(Utilities.ControlState(grpMain)) Then
                dr = MessageBox.Show("The contents of this record has been changed." & ChrW(13) & ChrW(10) & "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                If dr = Windows.Forms.DialogResult.Yes Then
                    ' Detached so that any AfterSelect raised while saving doesn't re-enter the
                    ' save prompt.
                    RemoveHandler trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect
                    SaveChanges(False)
                    AddHandler trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect
                    ' FormState still set after SaveChanges means its update was skipped, for
                    ' example by failed validation. The form stays open so the user can correct
                    ' the record.
                    If FormState IsNot Nothing Then Exit Sub
                ElseIf dr = Windows.Forms.DialogResult.No Then
                    FormState = Nothing
                ElseIf dr = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If
        ' Close the form
        Me.Close()
    End Sub

    ''' <summary>
    ''' After the same unsaved-changes check, asks for a type. It then reuses the first existing
    ''' class in that type's number range that is flagged Undefined. Financial types use 501 to 999
    ''' and Physical uses 1 to 500. The reused class is shown in Add mode with its name cleared.
    ''' </summary>
    Private Sub cmdAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click


        Dim dr As DialogResult

        ' Check they really want to save if they have changed something
        If FormState IsNot Nothing Then
            If Not FormState.Equals(Utilities.ControlState(grpMain)) Then
                dr = MessageBox.Show("The contents of this record has been changed." & ChrW(13) & ChrW(10) & "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                If dr = Windows.Forms.DialogResult.Yes Then
                    RemoveHandler trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect
                    SaveChanges(True)
                    AddHandler trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect
                    ' A failed save leaves the edited record in place rather than starting an add
                    ' over it.
                    If FormState IsNot Nothing Then Exit Sub
                ElseIf dr = Windows.Forms.DialogResult.No Then
                    FormState = Nothing
                ElseIf dr = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If

        ' Ask the user to choose a type
        Dim FrmType As New FrmChooseType()
        FrmType.ShowDialog()
        ' Add the asset
        If FrmType.DialogResult = Windows.Forms.DialogResult.OK Then
            ' Tell the nature of the asset
            Dim objType As AssetClassType = [Enum].Parse(GetType(AssetClassType), FrmType.cmbType.SelectedItem)

            ' Tell its assetclass number
            Dim strNumber As String = ""

            ' Generate the number
            Select Case objType
                ' Scans upward and stops at the first number whose class exists and is Undefined.
                ' Reaching a number with no class at all ends the scan as out of room. For
                ' example, if 501 and 502 are defined and 503 is Undefined, 503 is used; if 501 to
                ' 504 are defined and 505 has no class, the user is told there is no room.
                Case AssetClassType.DerivativeFinancial, AssetClassType.StandardFinancial
                    Dim strTemp As String = ""
                    For i As Integer = 501 To 999
                        strTemp = Utilities.FormatId(i, 3)
                        If CurrentEntity.AssetClassCollection.GetByTypeNumber(strTemp) IsNot Nothing _
                            AndAlso CurrentEntity.AssetClassCollection.GetByTypeNumber(strTemp).Undefined = True Then
                            strNumber = strTemp
                            ' Adjust the form
                            lblDefaultExchange.Visible = True
                            ' Financial classes can carry a default exchange, so the exchange
                            ' picker is shown for them.
                            cmbDefaultExchange.Visible = True
                            Exit For
                        End If
                        If CurrentEntity.AssetClassCollection.GetByTypeNumber(strTemp) Is Nothing Then
                            MessageBox.Show("There is no more room to add new financial asset classes." & vbNewLine & vbNewLine & _
                                        "You can create room by removing one or more of the existing financial asset classes.", "Out of Room.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                    Next
                ' Same scan as the financial case over 1 to 500. Physical classes have no default
                ' exchange, so the picker is hidden.
                Case AssetClassType.Physical
                    Dim strTemp As String = ""
                    For i As Integer = 1 To 500
                        strTemp = Utilities.FormatId(i, 3)
                        If CurrentEntity.AssetClassCollection.GetByTypeNumber(strTemp) IsNot Nothing _
                            AndAlso CurrentEntity.AssetClassCollection.GetByTypeNumber(strTemp).Undefined = True Then
                            strNumber = strTemp
                            ' Adjust the form
                            lblDefaultExchange.Visible = False
                            cmbDefaultExchange.Visible = False
                            Exit For
                        End If
                        If CurrentEntity.AssetClassCollection.GetByTypeNumber(strTemp) Is Nothing Then
                            MessageBox.Show("There is no more room to add new physical asset classes." & vbNewLine & vbNewLine & _
                                        "You can create room by removing one or more of the existing physical asset classes.", "Out of Room.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                    Next
            End Select
            ' Still empty when every number in the range exists and is defined. It is also empty
            ' for a type with no range here, such as Cash, because that type matches no Case.
            If strNumber = "" Then
                MessageBox.Show("There is no more room to add new asset classes of this type.", "Out of Room.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' Display the new information
            Mode = FormMode.Add
            Utilities.ClearControls(grpMain)
            objCurrentAssetClass = Nothing
            txtNumber.Text = strNumber
            ' The class object already exists in the collection; only its type is set here. Its
            ' other fields are written by SaveChanges when Add is pressed.
            objCurrentAssetClass = CurrentEntity.AssetClassCollection.GetByTypeNumber(strNumber)
            objCurrentAssetClass.AssetClassType = objType
            ShowAssetClass(objCurrentAssetClass)
            ' Clears the "Undefined" name that ShowAssetClass just displayed. Through
            ' txtName_TextChanged, this also unchecks chkUndefined, so the class is saved as
            ' defined.
            txtName.Clear()
            txtName.Focus()
            ' No snapshot is kept in Add mode. The tree is disabled and Cancel or Add end the
            ' mode, so no save prompt is needed.
            FormState = Nothing
            SelectedNode = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Abandons an add or edit: returns to View mode and forgets the current class, snapshot and
    ''' node without writing anything.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Utilities.ClearControls(grpMain)
        Me.Mode = FormMode.View
        grpMain.Enabled = False
        objCurrentAssetClass = Nothing
        FormState = Nothing
        SelectedNode = Nothing
    End Sub

    ''' <summary>
    ''' Validation runs here first so that an invalid entry keeps the form in Add mode with the
    ''' input intact. SaveChanges validates again before writing.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If ValidateInformation() Then
            SaveChanges()
            Utilities.ClearControls(grpMain)
            grpMain.Enabled = False
            Me.Mode = FormMode.View
            ' Redrawn so the newly defined class appears; its Undefined flag is now cleared, so
            ' DrawTree includes it.
            DrawTree()
            objCurrentAssetClass = Nothing
            FormState = Nothing
            SelectedNode = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Runs after the tree has already moved to the clicked node. When the previous record has
    ''' unsaved edits, it saves, discards, or moves the selection back first. It then shows the
    ''' clicked class, or clears and disables the panel for a group node.
    ''' </summary>
    Private Sub trvItems_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvItems.AfterSelect


        Dim dr As DialogResult
        ' Check they really want to save if they have changed something
        If FormState IsNot Nothing Then
            If Not FormState.Equals(Utilities.ControlState(grpMain)) Then
                dr = MessageBox.Show("The contents of this record has been changed." & ChrW(13) & ChrW(10) & "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                If dr = Windows.Forms.DialogResult.Yes Then
                    ' Stays detached through the save, and through re-selecting in the redrawn
                    ' tree, so those selection changes don't trigger this handler again.
                    RemoveHandler trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect
                    SaveChanges(True)
                    If FormState IsNot Nothing Then
                        ' The save did not go through, so the class being edited stays selected.
                        If SelectedNode IsNot Nothing Then trvItems.SelectedNode = SelectedNode
                        AddHandler trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect
                        Exit Sub
                    End If
                    ' The save redraws the tree, so the clicked class is selected again to be shown below.
                    If e.Node.Tag IsNot Nothing Then trvItems.SelectedNode = Utilities.FindNodeByTag(trvItems.Nodes, e.Node.Tag)
                    AddHandler trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect
                ElseIf dr = Windows.Forms.DialogResult.No Then
                    FormState = Nothing
                ElseIf dr = Windows.Forms.DialogResult.Cancel Then
                    If SelectedNode IsNot Nothing Then
                        RemoveHandler trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect
                        ' Undoes the move the tree already made, with the handler detached so the
                        ' undo isn't treated as a new pick.
                        trvItems.SelectedNode = SelectedNode
                        AddHandler trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect
                    End If
                    Exit Sub
                End If
            End If
        End If

        ' Only a node whose Tag is an AssetClass is editable; group nodes have no Tag and fall to
        ' the Else branch.
        objCurrentAssetClass = Nothing
        If trvItems.SelectedNode IsNot Nothing _
            AndAlso trvItems.SelectedNode.Tag IsNot Nothing _
            AndAlso TypeOf trvItems.SelectedNode.Tag Is AssetClass Then
            grpMain.Enabled = True
            ShowAssetClass(trvItems.SelectedNode.Tag)
            objCurrentAssetClass = trvItems.SelectedNode.Tag
            ' The snapshot is taken after ShowAssetClass has filled every control. Any later
            ' difference therefore means the user changed something.
            FormState = Utilities.ControlState(grpMain)
            SelectedNode = trvItems.SelectedNode
        Else
            Utilities.ClearControls(grpMain)
            grpMain.Enabled = False
            FormState = Nothing
            SelectedNode = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the whole panel for one class: fields, exchange choice, one line per user-defined
    ''' field, and one line per allocation unit. The allocation lines are followed by a read-only
    ''' Total line. The Total line is always the last control in pnlAssetAllocation and the only one
    ''' without a Tag; validation, saving and AllocationPercentageChanged depend on that layout.
    ''' </summary>
    Private Sub ShowAssetClass(ByVal argAssetClass As AssetClass)
        Utilities.ClearControls(grpMain)
        With argAssetClass
            txtNumber.Text = .Number
            txtName.Text = .Name
            txtAssetClassType.Text = [Enum].GetName(GetType(AssetClassType), .AssetClassType)
            ' Dealing with no default exchange
            cmbDefaultExchange.SelectedIndex = 0
            If Not .DefaultExchangeID.Equals("") Then
                For Each objExchange As Object In cmbDefaultExchange.Items
                    If TypeOf objExchange Is Exchange AndAlso DirectCast(objExchange, Exchange).ID.Equals(.DefaultExchangeID) Then
                        cmbDefaultExchange.SelectedItem = objExchange
                        Exit For
                    End If
                Next
            End If

            ' Cash and physical classes have no default exchange, so the picker is hidden for
            ' them.
            If .IsPhysical OrElse .IsCash Then
                lblDefaultExchange.Visible = False
                cmbDefaultExchange.Visible = False
            Else
                lblDefaultExchange.Visible = True
                cmbDefaultExchange.Visible = True
            End If

            ' Display any user defined fields associated with this item and allow them to modify the label
            DisposeControls(pnlUserDefinedValues)
            pnlUserDefinedValues.Controls.Clear()
            For Each objUserDefined As UserDefined In .UserDefinedCollection
                Dim udfTemp As New UserDefinedLine
                udfTemp.txtFieldPrompt.Text = objUserDefined.Label
                udfTemp.chkDisplay.Checked = objUserDefined.Displayed
                ' The Tag keeps the original field so that SaveChanges can tell existing lines
                ' from lines added by the link, which have no Tag.
                udfTemp.Tag = objUserDefined
                ' Lines stack 24 pixels apart by their count so far, e.g. the third line goes at y
                ' 48.
                udfTemp.Location = New Point(144, pnlUserDefinedValues.Controls.Count * 24)
                pnlUserDefinedValues.Controls.Add(udfTemp)
            Next
            DisposeControls(pnlAssetAllocation)
            pnlAssetAllocation.Controls.Clear()

            Dim decTotal As Decimal = 0
            Dim aryTemp As New ArrayList(argAssetClass.DefaultAssetAllocationTable.FullTable.Keys)
            ' Sorted by key so the allocation lines appear in a stable order.
            aryTemp.Sort()
            For Each strItem As String In aryTemp
                Dim objTemp As AssetAllocationUnit = argAssetClass.DefaultAssetAllocationTable.FullTable.Item(strItem)
                Dim aplTemp As New AllocationPercentageLine
                aplTemp.lblAllocationCategoryName.Text = objTemp.Name
                aplTemp.vtxPercentage.Text = Utilities.FormatNumber(objTemp.Percentage, 2, True)
                aplTemp.Location = New Point(8, pnlAssetAllocation.Controls.Count * 24)
                aplTemp.Tag = objTemp
                ' Starting total for the Total line; AllocationPercentageChanged keeps it current
                ' afterwards.
                decTotal += objTemp.Percentage
                ' Each edit recomputes the Total line. The Total line itself gets no handler.
                AddHandler aplTemp.vtxPercentage.TextChanged, AddressOf Me.AllocationPercentageChanged
                pnlAssetAllocation.Controls.Add(aplTemp)
            Next

            ' Add the accounts
            aclCapitalGainsTaxable.Account = CurrentEntity.AccountCollection.GetAccount(argAssetClass.CapitalGainTaxableAccountNumber)
            aclCapitalGainsTaxNonTaxable.Account = CurrentEntity.AccountCollection.GetAccount(argAssetClass.CapitalGainNonTaxableAccountNumber)
            aclCarriedFwdCapitalLosses.Account = CurrentEntity.AccountCollection.GetAccount(argAssetClass.CarriedFwdCapitalLossesAccountNumber)
            aclIncreaseInMarketValue.Account = CurrentEntity.AccountCollection.GetAccount(argAssetClass.IncreaseInMarketValueAssetAccountNumber)

            ' Draw a line for the total allocation percentage
            Dim apl As New AllocationPercentageLine
            apl.lblAllocationCategoryName.Text = "Total"
            apl.lblAllocationCategoryName.Font = New Drawing.Font(apl.lblAllocationCategoryName.Font, FontStyle.Bold)
            apl.vtxPercentage.ReadOnly = True
            apl.vtxPercentage.Text = Utilities.FormatNumber(decTotal, 2, True)
            ' Added last, after all unit lines, so index Count - 1 in pnlAssetAllocation always
            ' refers to it.
            apl.Location = New Point(8, pnlAssetAllocation.Controls.Count * 24)
            pnlAssetAllocation.Controls.Add(apl)
        End With
    End Sub

    ''' <summary>
    ''' Disposes every child of argParent. The loop runs over a copied list because disposing a
    ''' control removes it from the live Controls collection, which would break enumerating that
    ''' collection directly.
    ''' </summary>
    Private Sub DisposeControls(ByVal argParent As Control)
        Dim aryOld As New ArrayList(argParent.Controls)
        For Each ctlOld As Control In aryOld
            ctlOld.Dispose()
        Next
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If objCurrentAssetClass IsNot Nothing Then
            SaveChanges()
        Else
            Controller.SaveCurrentEntity(False)
            MessageBox.Show("Entity file has been updated and saved.", "Entity Saved", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
        End If
        If objCurrentAssetClass Is Nothing Then
            FormState = Nothing
            SelectedNode = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Checks the panel before saving. The name must not be blank, no allocation line may be
    ''' negative, and the total must be exactly 100 or 0. User-defined prompts must be unique
    ''' ignoring case and surrounding spaces. On a failure it shows a message, focuses the offending
    ''' control and returns False.
    ''' </summary>
    Private Function ValidateInformation() As Boolean
        Dim decTotal As Decimal
        If txtName.Text.Trim.Length <> 0 Then
            ' If we pass the simple checks then check the allocation percentage table
            For Each objControl As AllocationPercentageLine In pnlAssetAllocation.Controls
                ' The loop also covers the Total line, whose text is a number formatted by
                ' ShowAssetClass or AllocationPercentageChanged.
                If CDec(objControl.vtxPercentage.Text) < 0 Then
                    MessageBox.Show("The default asset allocation table contains a line where the allocation is less than 0.00%" & _
                        vbNewLine & vbNewLine & "This information is not valid.  Please change it to a positive number.", "Negative Allocation.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    objControl.vtxPercentage.Focus()
                    objControl.vtxPercentage.SelectAll()
                    Return False
                End If
            Next
            decTotal = 0
            ' Get the percentage allocation
            decTotal = CType(pnlAssetAllocation.Controls(pnlAssetAllocation.Controls.Count - 1), AllocationPercentageLine).vtxPercentage.Text
            ' Only an exact total passes: 60 + 40 gives 100 and passes, while 33.33 three times
            ' gives 99.99 and is rejected. A total of 0 means no default allocation.
            If decTotal <> 100 AndAlso decTotal <> 0 Then
                MessageBox.Show("The default asset allocations percentages do not add up to 100%, or 0%." & vbNewLine & vbNewLine & _
                    "Please ensure that the allocations add up to either 100% or to 0%.", "Incorrect Allocations.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            ' Check for duplicates for the user defined values
            Dim ary As New ArrayList
            For Each objControl As UserDefinedLine In pnlUserDefinedValues.Controls
                ' Prompts are compared trimmed and upper-cased, so "Region" and " region " count
                ' as duplicates.
                If ary.IndexOf(objControl.txtFieldPrompt.Text.Trim.ToUpper()) <> -1 Then
                    MessageBox.Show("There are two or more user defined values which have the same display prompt. This is not allowed." & vbNewLine & vbNewLine & _
                        "Please change one or more of the display prompts.", "Duplicate.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    objControl.txtFieldPrompt.Focus()
                    objControl.txtFieldPrompt.SelectAll()
                    Return False
                End If
                ary.Add(objControl.txtFieldPrompt.Text.Trim.ToUpper())
            Next

            ' Everything ok so return true
            Return True
        Else
            MessageBox.Show("Please enter a name for this asset class.", "Blank Name.", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            txtName.Focus()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Writes the panel into the current class when there is one and it validates. It also renames
    ''' the linked accounts and activates them, updates the collection and optionally redraws. It
    ''' clears the current class, FormState and SelectedNode only on that path, which is how callers
    ''' detect a save that did not happen. The entity is written out on every call, including when
    ''' the update block was skipped.
    ''' </summary>
    Private Sub SaveChanges(Optional ByVal argRefreshAfter As Boolean = True)
        If objCurrentAssetClass IsNot Nothing AndAlso ValidateInformation() Then
            If Not objCurrentAssetClass Is Nothing Then
                objCurrentAssetClass.Name = txtName.Text.Trim()
                objCurrentAssetClass.Undefined = chkUndefined.Checked
                CurrentEntity.AccountCollection.GetAccount(objCurrentAssetClass.GLAccountNumber).Activate()

                ' Keeps the account name up to the dash plus one character and replaces the rest
                ' with the class name. For example, "1200 - Shares" has its dash at 5, so the text
                ' from 7, "Shares", becomes the new name, giving "1200 - Bonds".
                Dim index As Integer = CurrentEntity.AccountCollection.GetAccount(objCurrentAssetClass.GLAccountNumber).Name.IndexOf("-") + 2
                Dim strnew As String = CurrentEntity.AccountCollection.GetAccount(objCurrentAssetClass.GLAccountNumber).Name.Substring(index)
                Dim strFinal As String = CurrentEntity.AccountCollection.GetAccount(objCurrentAssetClass.GLAccountNumber).Name.Replace(strnew, objCurrentAssetClass.Name)

                CurrentEntity.AccountCollection.GetAccount(objCurrentAssetClass.GLAccountNumber).Name = strFinal
                ' Reads the type back from the text ShowAssetClass filled with the enum member
                ' name.
                objCurrentAssetClass.AssetClassType = [Enum].Parse(GetType(AssetClassType), txtAssetClassType.Text)

                If cmbDefaultExchange.SelectedIndex = 0 Then
                    objCurrentAssetClass.DefaultExchangeID = ""
                Else
                    objCurrentAssetClass.DefaultExchangeID = CType(cmbDefaultExchange.SelectedItem, Exchange).ID
                End If

                Dim decTotal As Decimal = 0
                decTotal = CType(pnlAssetAllocation.Controls(pnlAssetAllocation.Controls.Count - 1), AllocationPercentageLine).vtxPercentage.Text
                ' The table is rebuilt only when the total is 100 or 0, so a bad total never
                ' replaces the stored allocation. The Total line is skipped because it is not a
                ' unit.
                If decTotal = 100 OrElse decTotal = 0 Then
                    ' Recreate the default asset allocation table
                    objCurrentAssetClass.DefaultAssetAllocationTable = New AssetAllocationTable
                    For Each objControl As AllocationPercentageLine In pnlAssetAllocation.Controls
                        If Not objControl.Equals(pnlAssetAllocation.Controls(pnlAssetAllocation.Controls.Count - 1)) Then
                            objCurrentAssetClass.DefaultAssetAllocationTable.Add(New AssetAllocationUnit(objControl.lblAllocationCategoryName.Text, objControl.vtxPercentage.Text))
                        End If
                    Next
                End If

                For Each objControl As UserDefinedLine In pnlUserDefinedValues.Controls
                    ' First check whether this was a new item or an existing one
                    If Not objControl.Tag Is Nothing Then
                        ' Item is an existing one. Check if it is to be modified
                        If CType(objControl.Tag, UserDefined).Label.Equals(objControl.txtFieldPrompt.Text) _
                            AndAlso CType(objControl.Tag, UserDefined).Displayed.Equals(objControl.chkDisplay.Checked) Then
                            ' No change is needed
                        Else
                            ' A changed field is replaced by its old label and re-added with the
                            ' new prompt, display flag and an empty second argument.
                            objCurrentAssetClass.UserDefinedCollection.Remove(CType(objControl.Tag, UserDefined).Label)
                            objCurrentAssetClass.UserDefinedCollection.AddUserDefined(New UserDefined(objControl.txtFieldPrompt.Text, "", objControl.chkDisplay.Checked))
                        End If
                    Else
                        ' Must be a new Item
                        objCurrentAssetClass.UserDefinedCollection.AddUserDefined(New UserDefined(objControl.txtFieldPrompt.Text, "", objControl.chkDisplay.Checked))
                    End If
                Next

                ' Save any account changes
                If aclCapitalGainsTaxable.Account IsNot Nothing Then
                    ' Each chosen account's number is stored and the account is activated and
                    ' written back. No choice stores an empty number.
                    objCurrentAssetClass.CapitalGainTaxableAccountNumber = aclCapitalGainsTaxable.Account.Number
                    ' Make sure we make the AC declared (for Accpac)
                    Dim objAccount As Account = CurrentEntity.AccountCollection.GetAccount(objCurrentAssetClass.CapitalGainTaxableAccountNumber)
                    If objAccount IsNot Nothing Then
                        objAccount.Activate()
                        CurrentEntity.AccountCollection.Update(objAccount)
                    End If
                Else
                    objCurrentAssetClass.CapitalGainTaxableAccountNumber = ""
                End If
                If aclCapitalGainsTaxNonTaxable.Account IsNot Nothing Then
                    objCurrentAssetClass.CapitalGainNonTaxableAccountNumber = aclCapitalGainsTaxNonTaxable.Account.Number
                    ' Make sure we make the AC declared (for Accpac)
                    Dim objAccount As Account = CurrentEntity.AccountCollection.GetAccount(objCurrentAssetClass.CapitalGainNonTaxableAccountNumber)
                    If objAccount IsNot Nothing Then
                        objAccount.Activate()
                        CurrentEntity.AccountCollection.Update(objAccount)
                    End If
                Else
                    objCurrentAssetClass.CapitalGainNonTaxableAccountNumber = ""
                End If
                If aclCarriedFwdCapitalLosses.Account IsNot Nothing Then
                    objCurrentAssetClass.CarriedFwdCapitalLossesAccountNumber = aclCarriedFwdCapitalLosses.Account.Number
                    ' Make sure we make the AC declared (for Accpac)
                    Dim objAccount As Account = CurrentEntity.AccountCollection.GetAccount(objCurrentAssetClass.CarriedFwdCapitalLossesAccountNumber)
                    If objAccount IsNot Nothing Then
                        objAccount.Activate()
                        CurrentEntity.AccountCollection.Update(objAccount)
                    End If
                Else
                    objCurrentAssetClass.CarriedFwdCapitalLossesAccountNumber = ""
                End If
                If aclIncreaseInMarketValue.Account IsNot Nothing Then
                    objCurrentAssetClass.IncreaseInMarketValueAssetAccountNumber = aclIncreaseInMarketValue.Account.Number
                    ' Make sure we make the AC declared (for Accpac)
                    Dim objAccount As Account = CurrentEntity.AccountCollection.GetAccount(objCurrentAssetClass.IncreaseInMarketValueAssetAccountNumber)
                    If objAccount IsNot Nothing Then
                        objAccount.Activate()
                        CurrentEntity.AccountCollection.Update(objAccount)
                    End If
                Else
                    objCurrentAssetClass.IncreaseInMarketValueAssetAccountNumber = ""
                End If

                ' Add the accounts
                ' Generate the accountNumber
                If objCurrentAssetClass.IsPhysical Then
                    Dim intCounter As Integer
                    ' The physical class's account number is the stored reference number plus the
                    ' class number, e.g. 1500 + 3 = 1503. That account's "Undefined" text is then
                    ' swapped for the class name and the account is activated.
                    Dim strCounter As String = CStr(CurrentEntity.AccountReferences.Item("ACCDEPHDR-ACCDEP"))
                    intCounter = CInt(strCounter) + CInt(objCurrentAssetClass.Number)
                    Dim objAccount As Account = CurrentEntity.AccountCollection.GetAccount(CStr(intCounter))

                    objAccount.Name = objAccount.Name.Replace("Undefined", objCurrentAssetClass.Name)
                    objAccount.Activate()
                End If

                ' Save the updated asset class information back to the entity object
                CurrentEntity.AssetClassCollection.Update(objCurrentAssetClass)
                ' Callers that re-select a node, or that are closing or starting an add, decide
                ' whether the tree is redrawn and the mode reset.
                If argRefreshAfter = True Then
                    ' Redraw our tree
                    Utilities.ClearControls(grpMain)
                    DrawTree()
                    Mode = FormMode.View
                End If
            End If
            objCurrentAssetClass = Nothing
            Me.FormState = Nothing
            Me.SelectedNode = Nothing
        End If

        ' Save all changes
        Controller.SaveCurrentEntity(False)

    End Sub

    ''' <summary>
    ''' Keeps the checkbox tied to the name so the user cannot toggle it. It is checked only when
    ''' the trimmed name is "undefined" in any case.
    ''' </summary>
    Private Sub chkUndefined_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUndefined.CheckedChanged
        ' Turn it back to what it was and prevent it to be changed
        ' Prevent infinite recursion by disabling event handler temporarily 
        RemoveHandler chkUndefined.CheckedChanged, AddressOf Me.chkUndefined_CheckedChanged
        If txtName.Text.Trim.ToUpper().Equals("UNDEFINED") Then
            chkUndefined.Checked = True
        Else
            chkUndefined.Checked = False
        End If
        AddHandler chkUndefined.CheckedChanged, AddressOf Me.chkUndefined_CheckedChanged
    End Sub

    ''' <summary>
    ''' Any spelling of "undefined" is normalised to "Undefined" and checks the box; any other name
    ''' unchecks it. That flag is what SaveChanges stores as the class's Undefined value.
    ''' </summary>
    Private Sub txtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        ' Check for any attempt to name it undefined and set history accordingly
        If txtName.Text.Trim.ToUpper().Equals("UNDEFINED") Then
            ' Setting the box raises chkUndefined_CheckedChanged, which recomputes the same value
            ' from the name.
            chkUndefined.Checked = True
            'Prevent infine recursion by disabling event handler temporarily
            RemoveHandler txtName.TextChanged, AddressOf Me.txtName_TextChanged
            txtName.Text = "Undefined"
            AddHandler txtName.TextChanged, AddressOf Me.txtName_TextChanged
        Else
            chkUndefined.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Re-adds every tagged line, which is every line except Total, and writes the sum into the
    ''' Total line. Text that is not a number is reset to 0.00. That reset raises this handler
    ''' again, and the second pass now sums cleanly.
    ''' </summary>
    Private Sub AllocationPercentageChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim decTotal As Decimal = 0
        For Each objControl As AllocationPercentageLine In pnlAssetAllocation.Controls
            If objControl.Tag IsNot Nothing Then
                ' Exclude the last one (which is the total)
                Try
                    decTotal += CDec(objControl.vtxPercentage.Text)
                Catch
                    ' Reset the percentage if it could not be read
                    objControl.vtxPercentage.Text = Utilities.FormatNumber(0D, 2, True)
                End Try
            End If
        Next
        CType(pnlAssetAllocation.Controls(pnlAssetAllocation.Controls.Count - 1), AllocationPercentageLine).vtxPercentage.Text = Utilities.FormatNumber(decTotal, 2, True)
    End Sub

    ''' <summary>
    ''' Removes a class by marking it Undefined rather than deleting it. This hides it from the tree
    ''' and lets Add New claim its number again. It is refused while any asset's class number equals
    ''' this class's number.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click

        ' Group nodes have no Tag, so selecting one counts as nothing selected.
        If trvItems.SelectedNode Is Nothing OrElse trvItems.SelectedNode.Tag Is Nothing Then
            MessageBox.Show("Please select the asset class you wish to remove.", "None Selected.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' A class that any asset still refers to by number cannot be removed. The number compared
        ' is that of the class on the selected node.
        Dim objRemoveClass As AssetClass = CType(trvItems.SelectedNode.Tag, AssetClass)
        For Each asset As Asset In CurrentEntity.AssetCollection.Items
            If asset.AssetClassNumber.Equals(objRemoveClass.Number) Then
                MessageBox.Show(CType(trvItems.SelectedNode.Tag, AssetClass).Name & " asset class cannot be removed because it contains one or more assets.", "Asset class not empty", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                Exit Sub
            End If
        Next

        If MessageBox.Show("Are you sure you wish to remove " & CType(trvItems.SelectedNode.Tag, AssetClass).Name & "?", "Remove?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            objRemoveClass.Name = "Undefined"
            objRemoveClass.Undefined = True

            Utilities.ClearControls(grpMain)
            DrawTree()
            Mode = FormMode.View
            objCurrentAssetClass = Nothing
            FormState = Nothing
            SelectedNode = Nothing
        End If
    End Sub

    Private Sub lnkAddNewUserDef_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddNewUserDef.LinkClicked
        If pnlUserDefinedValues.Controls.Count > 0 Then
            ' Scrolling the last line into view first makes its Location reflect the current
            ' scroll, so the new line is placed directly under it.
            pnlUserDefinedValues.ScrollControlIntoView(pnlUserDefinedValues.Controls(pnlUserDefinedValues.Controls.Count - 1))
        End If
        Dim usdLine As New UserDefinedLine
        If pnlUserDefinedValues.Controls.Count > 0 Then
            usdLine.Location = New Point(144, pnlUserDefinedValues.Controls(pnlUserDefinedValues.Controls.Count - 1).Location.Y + 24)
        Else
            usdLine.Location = New Point(144, 0)
        End If
        usdLine.txtFieldPrompt.Text = "User Defined " & CStr(pnlUserDefinedValues.Controls.Count + 1)
        pnlUserDefinedValues.Controls.Add(usdLine)
        pnlUserDefinedValues.ScrollControlIntoView(pnlUserDefinedValues.Controls(pnlUserDefinedValues.Controls.Count - 1))
    End Sub

End Class
