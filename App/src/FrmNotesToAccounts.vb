''' <summary>
''' Lets the user browse, add, edit and remove the current entity's notes, and detaches a removed
''' note from any account that references it. DrawTree lists every note under one root node, with
''' each note object kept in its node's Tag. Selecting a node loads that note into the grpMain
''' controls and takes a string snapshot of them in FormState. Exit, Add New and reselection compare
''' that snapshot with the live controls to detect unsaved edits and offer to save. The Mode
''' property switches the buttons, the tree and the edit group between adding and viewing, and
''' SaveChanges writes edits back into the entity's notes collection before saving the entity.
''' </summary>
Public Class FrmNotesToAccounts

    ''' <summary>
    ''' Backing field for Mode; it is stored only after the setter has rearranged the controls.
    ''' </summary>
    Private enuMode As FormMode

    Private objCurrentNote As Note
    ''' <summary>
    ''' Snapshot of grpMain from Utilities.ControlState, taken when a record is loaded or a blank
    ''' add begins; Nothing means no record is being tracked, so every dirty check is skipped.
    ''' </summary>
    Private StrFormState As String
    ''' <summary>
    ''' Node whose note is loaded in the editor, kept so a cancelled navigation can restore the tree
    ''' selection.
    ''' </summary>
    Private NdSelectedNode As TreeNode

    Public Property SelectedNode() As TreeNode
        Get
            Return Me.NdSelectedNode
        End Get
        Set(ByVal Value As TreeNode)
            Me.NdSelectedNode = Value
        End Set
    End Property
    Public Property FormState() As String
        Get
            Return Me.StrFormState
        End Get
        Set(ByVal Value As String)
            Me.StrFormState = Value
        End Set
    End Property

   
    Private Sub FrmNotesToAccounts_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Utilities.CascadeHelp(Me, "NotestoAccounts.htm")

        DrawTree()
        ' Starting in View leaves the edit group disabled until a note is selected.
        Me.Mode = FormMode.View
    End Sub
    Public Property Mode() As FormMode
        Get
            Return Me.enuMode
        End Get
        Set(ByVal Value As FormMode)
            ' Add hides Exit, Save, Remove and Add New and disables the tree, so the selection
            ' cannot move while a blank note is being entered; View restores them and locks the
            ' edit group until a note is loaded.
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
            Me.enuMode = Value
        End Set
    End Property

    Private Sub DrawTree()
        ' The tree is rebuilt from scratch, so any TreeNode held from before this call no longer
        ' belongs to it; callers clear SelectedNode or find the node again by its Tag.
        Me.trvItems.Nodes.Clear()
        Dim ndEntityNode As New TreeNode("All Notes")
        Dim ndTempNode As TreeNode
        Dim objTempDCONote As Note

        For Each objTempDCONote In GlobalValues.CurrentEntity.NotesCollection.Items
            ndTempNode = New TreeNode(objTempDCONote.ToString)
            ' The Tag holds the Note itself; the selection and remove handlers use "TypeOf Tag Is
            ' Note" to tell note nodes from the untagged "All Notes" root.
            ndTempNode.Tag = objTempDCONote
            ndEntityNode.Nodes.Add(ndTempNode)
        Next
        Me.trvItems.Nodes.Add(ndEntityNode)
        Me.trvItems.ExpandAll()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Dim drResult As DialogResult

        ' Unsaved edits exist only when a snapshot was taken and the controls no longer match it;
        ' Cancel leaves the form open, No drops the snapshot and closes.
        If Not Me.FormState Is Nothing Then
            If Not Me.FormState.Equals(Utilities.ControlState(Me.grpMain)) Then
                drResult = MessageBox.Show("The contents of this record has been changed." & ChrW(13) & ChrW(10) & "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                If drResult = DialogResult.Yes Then
                    Me.SaveChanges()
                ElseIf drResult = DialogResult.No Then
                    Me.FormState = Nothing
                ElseIf drResult = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If
        Me.Close()
    End Sub
    Private Sub cmdAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        Dim drResult As DialogResult

        If Not Me.FormState Is Nothing Then
            If Not Me.FormState.Equals(Utilities.ControlState(Me.grpMain)) Then
                drResult = MessageBox.Show("The contents of this record has been changed." & ChrW(13) & ChrW(10) & "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                If drResult = DialogResult.Yes Then
                    Me.SaveChanges()
                ElseIf drResult = DialogResult.No Then
                    Me.FormState = Nothing
                ElseIf drResult = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If

        ' Setting Add mode already clears the controls; the snapshot below is taken of that blank
        ' form, so the prompt appears later only if something was typed.
        Me.Mode = FormMode.Add
        Me.objCurrentNote = Nothing
        Utilities.ClearControls(Me.grpMain)
        Me.FormState = Utilities.ControlState(Me.grpMain)
        Me.SelectedNode = Nothing
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Returning to View re-enables the tree and buttons, and dropping the snapshot keeps the
        ' next selection from asking to save the abandoned entry.
        Me.Mode = FormMode.View
        Me.grpMain.Enabled = False
        Utilities.ClearControls(Me.grpMain)
        Me.objCurrentNote = Nothing
        Me.FormState = Nothing
        Me.SelectedNode = Nothing
    End Sub
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim objNote As Note
        Dim objTempDCONote As Note
        Dim strTempFile As String

        If ValidateInformation() Then
            ' Checks run in field order and stop at the first failure, putting focus on the
            ' offending control.
            If Me.txtNumber.Text = "" Then
                MessageBox.Show("Please enter a number and try again.", "Enter Number", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtNumber.Focus()
                Exit Sub
            End If

            If Me.txtShortName.Text = "" Then
                MessageBox.Show("Please enter a short name and try again.", "Enter Short Name", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtShortName.Focus()
                Exit Sub
            End If
            If Me.rtbText.Text = "" Then
                ' Text may be empty only when at least one attachment is listed.
                If Not Me.Attachments.lstAttachments.Items.Count <> 0 Then
                    MessageBox.Show("Please either enter text for the note or add an attachment and try again.", "Enter Details", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.rtbText.Focus()
                    Exit Sub
                End If
            End If
            ' A new note is rejected if its number or its short name matches any existing note,
            ' using a case-sensitive String.Equals; for example, with a note numbered "1" named
            ' "Cash", entering "1" with "Other" is refused.
            For Each objTempDCONote In GlobalValues.CurrentEntity.NotesCollection.Items
                If objTempDCONote.Number.Equals(Me.txtNumber.Text) OrElse objTempDCONote.ShortName.Equals(Me.txtShortName.Text) Then
                    MessageBox.Show("A note with this name or number already exists.", "Note Already Exists", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Next

            objNote = New Note
            objNote.Number = Me.txtNumber.Text
            objNote.ShortName = Me.txtShortName.Text
            objNote.Text = Me.rtbText.Text
            ' The note gets its own ArrayList filled from the list box, so later changes to the
            ' list box items do not alter the stored list.
            objNote.Attachments = New ArrayList
            For Each strTempFile In Me.Attachments.lstAttachments.Items
                objNote.Attachments.Add(strTempFile)
            Next
            Me.Attachments.AttachItems(objNote)
            GlobalValues.CurrentEntity.NotesCollection.Add(objNote)
            MessageBox.Show("Note added successfully.", "Note Added", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Utilities.ClearControls(Me.grpMain)
            Me.grpMain.Enabled = False
            Me.Mode = FormMode.View
            ' The tree is redrawn after the add so the new note appears, and the state is reset
            ' because nothing is loaded afterwards.
            Me.DrawTree()
            Me.objCurrentNote = Nothing
            Me.FormState = Nothing
            Me.SelectedNode = Nothing
        End If
    End Sub
    Private Sub trvItems_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvItems.AfterSelect
        Dim drResult As DialogResult
        Dim objTempNote As Note
        Dim objmanageInvestBase As ManageInvestObjectBase
        Dim objClickedTag As Object
        Dim ndTempNode As TreeNode

        ' Runs before the new node is loaded, so FormState still describes the previously loaded
        ' note.
        If Not Me.FormState Is Nothing Then
            If Not Me.FormState.Equals(Utilities.ControlState(Me.grpMain)) Then
                drResult = MessageBox.Show("The contents of this record has been changed." & ChrW(13) & ChrW(10) & "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                If drResult = DialogResult.Yes Then
                    ' The clicked node's Tag is kept because SaveChanges redraws the tree, which
                    ' discards e.Node.
                    objClickedTag = e.Node.Tag
                    ' The handler is detached while the tree is rebuilt and reselected, so setting
                    ' SelectedNode in code does not rerun this dirty check; execution then falls
                    ' through and loads the reselected note.
                    RemoveHandler Me.trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect
                    Me.SaveChanges()
                    ' Reselect the clicked note in the rebuilt tree so it is loaded below.
                    For Each ndTempNode In Me.trvItems.Nodes(0).Nodes
                        If ndTempNode.Tag Is objClickedTag Then Me.trvItems.SelectedNode = ndTempNode
                    Next
                    AddHandler Me.trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect
                ElseIf drResult = DialogResult.No Then
                    Me.FormState = Nothing
                ElseIf drResult = DialogResult.Cancel Then
                    ' Cancelling puts the selection back on the previously loaded node, again with
                    ' the handler detached so no second prompt appears.
                    If Not Me.SelectedNode Is Nothing Then
                        RemoveHandler Me.trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect
                        Me.trvItems.SelectedNode = Me.SelectedNode
                        AddHandler Me.trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect
                    End If
                    Exit Sub
                End If
            End If
        End If

        ' Each successful selection clears the current note first, so selecting the root or no
        ' node leaves nothing loaded.
        Me.objCurrentNote = Nothing
        If Not Me.trvItems.SelectedNode Is Nothing AndAlso TypeOf Me.trvItems.SelectedNode.Tag Is Note Then
            Me.grpMain.Enabled = True
            objTempNote = CType(Me.trvItems.SelectedNode.Tag, Note)
            Me.txtNumber.Text = objTempNote.Number
            Me.txtShortName.Text = objTempNote.ShortName
            Me.rtbText.Text = objTempNote.Text
            Me.objCurrentNote = objTempNote
            Me.Attachments.lstAttachments.Items.Clear()
            objmanageInvestBase = objTempNote
            Me.Attachments.SetLinkedObject(objmanageInvestBase)
            ' The snapshot is taken after all fields and attachments are filled, so merely loading
            ' a note never counts as a change.
            Me.FormState = Utilities.ControlState(Me.grpMain)
            Me.SelectedNode = Me.trvItems.SelectedNode
        Else
            Utilities.ClearControls(Me.grpMain)
            Me.grpMain.Enabled = False
            Me.FormState = Nothing
            Me.SelectedNode = Nothing
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Edits are written back only when a tagged node is selected and a note is loaded;
        ' otherwise the entity is simply saved, which also happens inside SaveChanges.
        If Not trvItems.SelectedNode Is Nothing AndAlso Not trvItems.SelectedNode.Tag Is Nothing AndAlso Not objCurrentNote Is Nothing Then
            SaveChanges()
        Else
            Controller.SaveCurrentEntity(False)
            MessageBox.Show("Entity file has been updated and saved.", "Entity Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' Both paths end with nothing tracked, so a later navigation does not prompt.
        Me.FormState = Nothing
        Me.SelectedNode = Nothing
    End Sub
    Private Function ValidateInformation() As Boolean
        Return True
    End Function
    Private Function FillUpItemFromScreen(ByRef ArgsAssetClassObj As AssetClass) As AssetClass
        Dim objTempAC As AssetClass

        objTempAC = ArgsAssetClassObj

        objTempAC = Nothing

        Return ArgsAssetClassObj
    End Function
    ''' <summary>
    ''' Passing False skips the redraw and the return to View mode, leaving the tree nodes intact.
    ''' </summary>
    Private Sub SaveChanges(Optional ByVal BlnDrawTree As Boolean = True)
        Dim objTempAC As Note
        Dim objCurrentDCOAC As Note
        Dim strTempFile As String

        If ValidateInformation() Then
            ' Without a loaded note, no fields are copied, but the entity is still saved and the
            ' tracking state is reset.
            If Not Me.objCurrentNote Is Nothing Then
                objCurrentDCOAC = Me.objCurrentNote
                ' The note to update is fetched from the collection by ID, so the copy held by the
                ' entity receives the screen values.
                objTempAC = CType(GlobalValues.CurrentEntity.NotesCollection.GetObjectById(objCurrentDCOAC.ID), Note)
                objTempAC.Number = Me.txtNumber.Text
                objTempAC.ShortName = Me.txtShortName.Text
                objTempAC.Text = Me.rtbText.Text
                ' The attachment list is replaced wholesale by the list box contents, so
                ' attachments removed on screen are dropped from the note.
                objTempAC.Attachments = New ArrayList
                For Each strTempFile In Me.Attachments.lstAttachments.Items
                    objTempAC.Attachments.Add(strTempFile)
                Next
                Utilities.ClearControls(Me.grpMain)
                If BlnDrawTree Then
                    Me.DrawTree()
                    Me.Mode = FormMode.View
                End If
            End If
            Controller.SaveCurrentEntity(False)
            Me.FormState = Nothing
            Me.SelectedNode = Nothing
        End If
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        Dim intNum As Integer
        Dim strWarning As String
        Dim objCurrentNote As Note
        Dim objTempAccount As Account
        If Not Me.trvItems.SelectedNode Is Nothing AndAlso TypeOf Me.trvItems.SelectedNode.Tag Is Note Then
            intNum = 0
            strWarning = String.Empty
            objCurrentNote = CType(Me.trvItems.SelectedNode.Tag, Note)
            ' First pass only counts the accounts that reference the note, for the warning text;
            ' with 2 such accounts the message reads "This note is attached to 2 account(s).".
            For Each objTempAccount In GlobalValues.CurrentEntity.AccountCollection.Items
                ' Accounts with no note collection are skipped in both passes.
                If Not objTempAccount.NoteCollection Is Nothing Then
                    If objTempAccount.NoteCollection.Contains(objCurrentNote) Then
                        intNum += 1
                    End If
                End If
            Next
            If intNum > 0 Then
                strWarning = "This note is attached to " & intNum & " account(s)." & ChrW(13) & ChrW(10)
                strWarning &= "Removing this note will remove the note from all of those accounts." & ChrW(13) & ChrW(10) & ChrW(13) & ChrW(10)
                strWarning &= "Are you sure you wish to remove this note?"
            Else
                strWarning &= "Are you sure you wish to remove this note?"
            End If
            If MessageBox.Show(strWarning, "Confirm Remove Note", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' Second pass detaches the note from every referencing account before the note
                ' leaves the entity's collection, so no account keeps a reference to a removed
                ' note.
                For Each objTempAccount In GlobalValues.CurrentEntity.AccountCollection.Items

                    If Not objTempAccount.NoteCollection Is Nothing Then
                        If objTempAccount.NoteCollection.Contains(objCurrentNote) Then
                            objTempAccount.NoteCollection.Remove(objCurrentNote)
                        End If
                    End If
                Next
                GlobalValues.CurrentEntity.NotesCollection.Remove(objCurrentNote)
                Utilities.ClearControls(Me.grpMain)
                Me.Mode = FormMode.View
            End If
            ' The tracking state is reset whether or not the removal was confirmed.
            Me.FormState = Nothing
            Me.SelectedNode = Nothing
        Else
            MessageBox.Show("Please select a note to remove and try again.", "Select Note", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        ' The tree is redrawn on every path, including a declined removal and the no-selection
        ' message.
        DrawTree()
    End Sub

End Class
