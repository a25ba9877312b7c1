''' <summary>
''' Form to manage watchlist in the entity
''' Add/Update/Delete watchlist that is in GlobalValues.CurrentEntity.WatchListCollection dictionary
''' Stores values in the current selected entity
''' </summary>
''' <remarks></remarks>
Public Class FrmAddManageWatchList

#Region "Properties"

    ''' <summary>
    ''' Backing field for Mode. SaveChanges reads Mode to choose between renaming the loaded list
    ''' (View) and creating a new one (Add).
    ''' </summary>
    Private enuMode As FormMode
    ''' <summary>
    ''' Snapshot of the edit group's controls, taken by SelectWatchList once a list is loaded. The
    ''' handlers compare it with a fresh snapshot to detect unsaved edits. Nothing means no
    ''' tracking, so no save prompt appears.
    ''' </summary>
    Private StrFormState As String
    ''' <summary>
    ''' The list being edited. It holds the same object that is stored in the entity's dictionary,
    ''' so edits change that entry directly. Add mode sets it to Nothing.
    ''' </summary>
    Private ObjSelectedWatchlist As WatchList
    Public Property SelectedWatchList() As WatchList
        Get
            Return ObjSelectedWatchlist
        End Get
        Set(ByVal value As WatchList)
            ObjSelectedWatchlist = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing is the normal state after a load, a save, a discard or a mode switch. A string is
    ''' present only while a list is loaded from the tree.
    ''' </summary>
    Public Property FormState() As String
        Get
            Return StrFormState
        End Get
        Set(ByVal value As String)
            StrFormState = value
        End Set
    End Property

    ''' <summary>
    ''' View or Edit mode
    ''' </summary>
    ''' <value>FormMode enum value</value>
    ''' <returns>FormMode enum value</returns>
    ''' <remarks></remarks>
    Public Property Mode() As FormMode
        Get
            Return enuMode
        End Get
        Set(ByVal Value As FormMode)
            ' Only Add and View change the UI here. Any other value is just stored. Both branches
            ' reset the fields and clear FormState, so switching mode never triggers a save
            ' prompt.
            Select Case Value
                Case FormMode.Add 'Add mode
                    btnAdd.Visible = True
                    btnCancel.Visible = True
                    btnAddNew.Visible = False
                    btnExit.Visible = False
                    btnSave.Visible = False
                    btnRemove.Visible = False
                    trvItems.Enabled = False

                    TxtName.Text = ""
                    ' Index 0 exists only after LoadComboExchanges has added the placeholder. On
                    ' an empty combo this assignment would throw, which is why the load handler
                    ' fills the combo first.
                    CmbExchange.SelectedIndex = 0
                    ' SaveChanges takes the add path only when this is Nothing.
                    Me.SelectedWatchList = Nothing

                    GrpMain.Enabled = True
                    ' With no snapshot, the dirty checks in the other handlers are skipped while a
                    ' new list is being typed.
                    Me.FormState = Nothing
                Case FormMode.View 'View mode
                    btnAdd.Visible = False
                    btnCancel.Visible = False

                    TxtName.Text = ""
                    CmbExchange.SelectedIndex = 0

                    btnAddNew.Visible = True
                    btnSave.Visible = True
                    btnExit.Visible = True
                    btnRemove.Visible = True
                    trvItems.Enabled = True
                    ' The group stays disabled until a list node is selected. The tree handler
                    ' enables it again.
                    GrpMain.Enabled = False

                    Me.FormState = Nothing
            End Select
            Me.enuMode = Value
        End Set
    End Property

#End Region

#Region "Form Functions"

    ''' <summary>
    ''' Load combo exchanges
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadComboExchanges()
        ' Clearing first keeps repeated loads from duplicating entries.
        CmbExchange.Items.Clear()
        ' The placeholder is a string, not an Exchange, so the type checks in SaveChanges ignore
        ' it.
        CmbExchange.Items.Add("--- Select ---")
        For Each ObjExchange As Exchange In GlobalValues.CurrentEntity.ExchangeCollection.Items
            CmbExchange.Items.Add(ObjExchange)
        Next
        CmbExchange.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Form load
    ''' Defaults to View Mode
    ''' </summary>
    ''' <param name="sender">Object sender</param>
    ''' <param name="e">Event arguments</param>
    ''' <remarks></remarks>
    Private Sub FrmAddManageWatchList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ''Help Cascade
        Utilities.CascadeHelp(Me, "Watchlists.htm")
        '' End Help

        LoadComboExchanges()
        ' This must come after LoadComboExchanges, because the View branch sets the combo's
        ' SelectedIndex to 0.
        Mode = FormMode.View ' Set mode to View Mode
        DrawTree()
    End Sub

    ''' <summary>
    ''' Draw the tree view in the form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DrawTree()
        Dim NewNodeParent As TreeNode = Nothing
        trvItems.Nodes.Clear()
        ' The dictionary is created on first use, so the loops below and the save code can assume
        ' it exists.
        If GlobalValues.CurrentEntity.WatchListCollection Is Nothing Then GlobalValues.CurrentEntity.WatchListCollection = New Generic.Dictionary(Of String, WatchList)

        ' An empty collection adds no root node. NewNodeParent then stays Nothing, and the Expand
        ' call below is skipped.
        If GlobalValues.CurrentEntity.WatchListCollection.Values.Count > 0 Then
            NewNodeParent = New TreeNode("Watchlists")
            NewNodeParent.Tag = Nothing

            For Each objWL As WatchList In GlobalValues.CurrentEntity.WatchListCollection.Values

                ' Portfolio watchlists never get a node, so this form cannot select, rename or
                ' remove them.
                If objWL.IsPortfolioWatchList = False Then
                    Dim NewNodeChild As New TreeNode(objWL.ToString)
                    ' The Tag carries the WatchList object itself. The select, remove and reselect
                    ' code all rely on this, and the root node's Tag of Nothing is how they tell
                    ' it apart.
                    NewNodeChild.Tag = objWL
                    NewNodeParent.Nodes.Add(NewNodeChild)
                End If
            Next
            trvItems.Nodes.Add(NewNodeParent)

        End If
        NumRefresh.Value = GlobalValues.CurrentEntity.WatchListRefreshTime
        If NewNodeParent Is Nothing = False Then
            NewNodeParent.Expand()
        End If
    End Sub

    ''' <summary>
    ''' tree view selection event 
    ''' </summary>
    ''' <param name="sender">Object Sender</param>
    ''' <param name="e">Event arguments</param>
    ''' <remarks></remarks>
    Private Sub trvItems_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvItems.AfterSelect
        If Me.FormState Is Nothing = False AndAlso Me.FormState.Equals(Utilities.ControlState(GrpMain)) = False Then
            Dim theResult As DialogResult = MessageBox.Show("The contents of this record has been changed." & Chr(13) & Chr(10) & "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If theResult = Windows.Forms.DialogResult.Yes Then
                ' Detaching the handler keeps the tree clearing, redrawing and deselecting done
                ' inside SaveChanges from re-entering this method mid-save.
                RemoveHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                SaveChanges()
                AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                ' A save that did not go through keeps the edited list's fields, as Cancel does.
                If Not Me.FormState Is Nothing Then Return
                ' Reselect the clicked list in the redrawn tree so that it is loaded.
                For Each ObjNode As TreeNode In trvItems.Nodes
                    For Each ObjChild As TreeNode In ObjNode.Nodes
                        ' DrawTree built new nodes, so e.Node belongs to the old tree. The match
                        ' is by reference on the shared WatchList in Tag. Setting SelectedNode
                        ' raises AfterSelect again, which loads that list. A click on the root
                        ' node has no Tag, so nothing is reselected.
                        If Not e.Node.Tag Is Nothing AndAlso ObjChild.Tag Is e.Node.Tag Then trvItems.SelectedNode = ObjChild
                    Next
                Next
            ElseIf theResult = Windows.Forms.DialogResult.No Then
                ' The edits are discarded. Dropping the snapshot stops further prompts, and
                ' SelectWatchList below overwrites the fields.
                Me.FormState = Nothing
            ElseIf theResult = Windows.Forms.DialogResult.Cancel Then
                Return
            End If
        End If
        ' Root-node clicks fail the Tag test and leave the fields as they are.
        If Not trvItems.SelectedNode Is Nothing AndAlso Not trvItems.SelectedNode.Tag Is Nothing AndAlso TypeOf trvItems.SelectedNode.Tag Is WatchList Then
            GrpMain.Enabled = True
            Dim ObjectList As WatchList = DirectCast(trvItems.SelectedNode.Tag, WatchList)
            SelectWatchList(ObjectList)
        End If
    End Sub

    ''' <summary>
    '''Function to select the watchlist and load item to the form
    ''' </summary>
    ''' <param name="ArgList">WatchList</param>
    ''' <remarks></remarks>
    Private Sub SelectWatchList(ByVal ArgList As WatchList)
        TxtName.Text = ArgList.WatchListName
        ' The placeholder is used when the list has no default exchange.
        If Not ArgList.DefaultExchange Is Nothing Then CmbExchange.SelectedItem = ArgList.DefaultExchange Else CmbExchange.SelectedIndex = 0
        Me.SelectedWatchList = ArgList
        ' The snapshot is taken after the fields are filled, so it matches what was loaded. Any
        ' later edit in the group makes the comparison differ.
        Me.FormState = Utilities.ControlState(GrpMain)
        NumRefresh.Value = GlobalValues.CurrentEntity.WatchListRefreshTime
    End Sub

    ''' <summary>
    ''' Add New button click
    ''' </summary>
    ''' <param name="sender">Object sender</param>
    ''' <param name="e">Event arguments</param>
    ''' <remarks></remarks>
    Private Sub btnAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        ' This is the same unsaved-changes check as the tree selection. Yes saves first, No
        ' discards and Cancel keeps the current record.
        If Me.FormState Is Nothing = False AndAlso Me.FormState.Equals(Utilities.ControlState(GrpMain)) = False Then
            Dim theResult As DialogResult = MessageBox.Show("The contents of this record has been changed." & Chr(13) & Chr(10) & "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If theResult = Windows.Forms.DialogResult.Yes Then
                RemoveHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                SaveChanges()
                AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                ' A non-null snapshot after SaveChanges means it stopped early on an empty name.
                ' The form stays on the edited list instead of switching to Add.
                If Not Me.FormState Is Nothing Then Return
            ElseIf theResult = Windows.Forms.DialogResult.No Then
                Me.FormState = Nothing
            ElseIf theResult = Windows.Forms.DialogResult.Cancel Then
                Return
            End If
        End If

        Mode = FormMode.Add 'Change mode to Add
        TxtName.Focus()
    End Sub

    ''' <summary>
    ''' Function to validate user input for WL creation
    ''' </summary>
    ''' <returns>Boolean ValidateInput</returns>
    ''' <remarks></remarks>
    Private Function ValidateInput() As Boolean
        ' The collection is created here as well, because the add path can run before DrawTree has
        ' created it.
        If GlobalValues.CurrentEntity.WatchListCollection Is Nothing Then GlobalValues.CurrentEntity.WatchListCollection = New Generic.Dictionary(Of String, WatchList)
        If TxtName.Text.Length = 0 Then
            MessageBox.Show("Please enter a name for the watchlist.", "Watchlist Name?", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TxtName.Focus()
            Return False
        ElseIf GlobalValues.CurrentEntity.WatchListCollection.ContainsKey(TxtName.Text) Then
            MessageBox.Show("Watchlist cannot be added. A watchlist with the same name '" & TxtName.Text & "' already exists.", "Duplicate Watchlist", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TxtName.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Function to save changes to entity
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SaveChanges()
        ' In View mode, a save renames and re-points the loaded list. In Add mode, it creates a
        ' new list once validation passes.
        If Mode = FormMode.View Then
            If Not SelectedWatchList Is Nothing Then
                Dim OldName As String = SelectedWatchList.WatchListName
                ' The empty-name check runs before the dictionary is touched, so an abort leaves
                ' the collection unchanged. It also keeps FormState set, which the callers read as
                ' a failed save.
                If TxtName.Text.Length = 0 Then
                    MessageBox.Show("Please enter a name for the watchlist.", "Watchlist Name?", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    TxtName.Focus()
                    Exit Sub
                End If

                ' The old key is removed first so that saving without renaming is not mistaken for
                ' a duplicate. Example: "Tech" saved as "Tech" is removed, ContainsKey is False,
                ' and it is re-added. This assumes the entry's key equals the object's
                ' WatchListName.
                GlobalValues.CurrentEntity.WatchListCollection.Remove(SelectedWatchList.WatchListName)

                SelectedWatchList.WatchListName = TxtName.Text.Trim
                ' Choosing the placeholder leaves the existing DefaultExchange as it was rather
                ' than clearing it.
                If CmbExchange.SelectedItem Is Nothing = False AndAlso TypeOf CmbExchange.SelectedItem Is Exchange Then SelectedWatchList.DefaultExchange = CType(CmbExchange.SelectedItem, Exchange)

                If GlobalValues.CurrentEntity.WatchListCollection.ContainsKey(SelectedWatchList.WatchListName) = False Then
                    GlobalValues.CurrentEntity.WatchListCollection.Add(SelectedWatchList.WatchListName, SelectedWatchList)
                    MessageBox.Show("The selected watchlist has been successfully saved.", "Save", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    ' Renaming "Tech" to an existing "Banks" puts the name back and re-adds the
                    ' entry under "Tech". Only the name is restored. The exchange assigned above
                    ' stays on the object.
                    SelectedWatchList.WatchListName = OldName
                    GlobalValues.CurrentEntity.WatchListCollection.Add(OldName, SelectedWatchList)
                    MessageBox.Show("There is already a watchlist with the name '" & TxtName.Text & "'." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Duplicate watchlist names are not permitted. Name change has not been saved.", "Duplicate Name", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
            ' Both outcomes redraw and return to View. That step clears FormState, which the
            ' callers read as a completed save. The entity is then persisted.
            DrawTree()
            Mode = FormMode.View
            Me.trvItems.SelectedNode = Nothing
            Controller.SaveCurrentEntity(False)
        ElseIf ValidateInput() AndAlso SelectedWatchList Is Nothing Then
            ' Unlike a rename, the new list's name and key keep any surrounding spaces.
            Dim ObjNewWatchlist As New WatchList(TxtName.Text)
            If CmbExchange.SelectedItem Is Nothing = False AndAlso TypeOf CmbExchange.SelectedItem Is Exchange Then ObjNewWatchlist.DefaultExchange = CType(CmbExchange.SelectedItem, Exchange)
            GlobalValues.CurrentEntity.WatchListCollection.Add(TxtName.Text, ObjNewWatchlist)
            MessageBox.Show("The watchlist has been successfully added.", "Save", MessageBoxButtons.OK, MessageBoxIcon.Information)
            DrawTree()
            Mode = FormMode.View
            Me.trvItems.SelectedNode = Nothing
            Controller.SaveCurrentEntity(False)
        End If
    End Sub

    ''' <summary>
    ''' Save button click
    ''' </summary>
    ''' <param name="sender">Object sender</param>
    ''' <param name="e">Event arguments</param>
    ''' <remarks></remarks>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveChanges()
    End Sub

    ''' <summary>
    ''' Add button click
    ''' </summary>
    ''' <param name="sender">Object sender</param>
    ''' <param name="e">Event arguments</param>
    ''' <remarks></remarks>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        SaveChanges()
    End Sub

    ''' <summary>
    ''' Exit button click
    ''' </summary>
    ''' <param name="sender">Object sender</param>
    ''' <param name="e">Event arguments</param>
    ''' <remarks></remarks>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Closing follows the same prompt rules. Cancel, or a save stopped by an empty name, keeps
        ' the form open.
        If Me.FormState Is Nothing = False AndAlso Me.FormState.Equals(Utilities.ControlState(GrpMain)) = False Then
            Dim theResult As DialogResult = MessageBox.Show("The contents of this record has been changed." & Chr(13) & Chr(10) & "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If theResult = Windows.Forms.DialogResult.Yes Then
                RemoveHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                SaveChanges()
                AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                If Not Me.FormState Is Nothing Then Return
            ElseIf theResult = Windows.Forms.DialogResult.No Then
                Me.FormState = Nothing
            ElseIf theResult = Windows.Forms.DialogResult.Cancel Then
                Return
            End If
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Remove Button click
    ''' </summary>
    ''' <param name="sender">Object sender</param>
    ''' <param name="e">Event arguments</param>
    ''' <remarks></remarks>
    Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ' Both the selected node and SelectedWatchList must be set. After a save or a cancel the
        ' selection is cleared, so Remove does nothing until a list is picked again.
        If Not trvItems.SelectedNode Is Nothing AndAlso Not trvItems.SelectedNode.Tag Is Nothing AndAlso TypeOf trvItems.SelectedNode.Tag Is WatchList Then
            If Not SelectedWatchList Is Nothing Then
                Dim theResult As DialogResult = MessageBox.Show("Are you sure you want to delete watchlist '" & Me.SelectedWatchList.WatchListName & "'?", "Delete?", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                If theResult = Windows.Forms.DialogResult.Yes Then
                    ' The entry is removed by its name key and persisted at once. No undo path
                    ' exists.
                    GlobalValues.CurrentEntity.WatchListCollection.Remove(Me.SelectedWatchList.WatchListName)
                    Controller.SaveCurrentEntity(False)
                    ' View mode clears the fields and FormState, so the deleted list's values
                    ' cannot trigger a save prompt.
                    Mode = FormMode.View
                    DrawTree()
                    Me.trvItems.SelectedNode = Nothing
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancel button click, exits edit mode
    ''' </summary>
    ''' <param name="sender">Object sender</param>
    ''' <param name="e">Event arguments</param>
    ''' <remarks></remarks>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Leaving Add mode drops the typed values without a prompt. FormState is always Nothing in
        ' Add mode.
        Mode = FormMode.View
        ' Clearing the selection lets the next click on any list raise AfterSelect and load it.
        Me.trvItems.SelectedNode = Nothing
    End Sub

    ''' <summary>
    ''' Save  button for refresh time setting
    ''' </summary>
    ''' <param name="sender">Object sender</param>
    ''' <param name="e">Event arguments</param>
    ''' <remarks></remarks>
    Private Sub BtnRefreshSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshSave.Click
        ' A value of zero turns alert checking off. That branch stops the timer and stores and
        ' saves the zero.
        If NumRefresh.Value > 0 Then
            ' NumRefresh holds minutes. The interval converts them to milliseconds: 5 minutes
            ' becomes 5 × 60000 = 300000.
            GlobalValues.CurrentEntity.WatchListRefreshTime = NumRefresh.Value
            ' This assumes the form's ParentForm is a FrmMain. With no parent, or a parent of
            ' another type, the cast or the member access throws.
            CType(Me.ParentForm, FrmMain).TimerAlert.Enabled = True
            CType(Me.ParentForm, FrmMain).TimerAlert.Interval = Convert.ToInt32(GlobalValues.CurrentEntity.WatchListRefreshTime) * 60000
            Controller.SaveCurrentEntity(False)
            MessageBox.Show("Watchlist refresh time has been successfully saved.", "Save Successfull", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            CType(Me.ParentForm, FrmMain).TimerAlert.Enabled = False
            ' The zero is stored too, so the disabled state is saved with the entity.
            GlobalValues.CurrentEntity.WatchListRefreshTime = NumRefresh.Value
            Controller.SaveCurrentEntity(False)
            MessageBox.Show("Watchlist refresh time has been successfully saved.", "Save Successfull", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
#End Region

End Class
