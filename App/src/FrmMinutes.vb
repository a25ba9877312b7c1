''' <summary>
''' Lists the current entity's meeting minutes in a tree grouped by year and month, and lets the
''' user add, edit, remove and save them. Picking a minute node loads it into the grpMain controls,
''' and a snapshot of those controls is kept in FormState. Before the selection changes, a new
''' record starts or the form closes, the snapshot is compared with the current controls and the
''' user is asked whether to save. SaveChanges copies the controls back into SelectedMinute, updates
''' the entity's collection and writes the entity file. Mode switches the buttons, tree and edit
''' panel between adding and viewing, and an attendee picker can fill the attendee list.
''' </summary>
Public Class FrmMinutes
    Inherits System.Windows.Forms.Form

    ' Private Members
    Private enuMode As FormMode
    ''' <summary>
    ''' Re-read from GlobalValues.CurrentEntity.Minutes in DrawTree, SaveChanges and btnRemove_Click
    ''' before each use, so it follows a change of entity.
    ''' </summary>
    Private ClassScopeObjColMinuteCollection As MinuteCollection
    ''' <summary>
    ''' True for ascending order; DrawTree sets it from cbxSort and passes it to
    ''' GetAllMinutesByAscendingOrder.
    ''' </summary>
    Private boolsortby As Boolean = True
    ''' <summary>
    ''' The minute loaded for editing. AfterSelect sets it when a minute node is chosen, and
    ''' SaveChanges writes the edited fields into this same object.
    ''' </summary>
    Private ObjMinute As Minute
    Private WithEvents _Frmfileexists As FrmFileExists
    ''' <summary>
    ''' Declared WithEvents so the picker's Cancel and selectionComplete events reach
    ''' AbortBusinessCardAddition.
    ''' </summary>
    Private WithEvents frmcardchooser As FrmBusinessCardPicker

    Public Property SelectedMinute() As Minute
        Get
            Return ObjMinute
        End Get

        Set(ByVal Value As Minute)
            ObjMinute = Value
        End Set
    End Property

    ''' <summary>
    ''' The last node accepted by AfterSelect, used to put the selection back when the user cancels
    ''' or a save fails.
    ''' </summary>
    Private NdSelectedNode As TreeNode

    Public Property SelectedNode() As TreeNode
        Get
            Return NdSelectedNode
        End Get

        Set(ByVal Value As TreeNode)
            NdSelectedNode = Value
        End Set
    End Property
    ''' <summary>
    ''' Snapshot from Utilities.ControlState(grpMain) taken when a record is loaded or an add
    ''' starts. Nothing means no record is pending; a snapshot that differs from the current
    ''' controls means unsaved edits.
    ''' </summary>
    Private StrFormState As String
    Public Property FormState() As String
        Get
            Return StrFormState
        End Get

        Set(ByVal Value As String)
            StrFormState = Value
        End Set
    End Property

    ''' <summary>
    ''' The combo box must be filled before DrawTree, because DrawTree reads the sort direction from
    ''' it.
    ''' </summary>
    Private Sub FrmMinutes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CascadeHelp(Me, "Minutes.htm")
        LoadComboBx()
        DrawTree()
        Mode = FormMode.View
        DrawTree()

    End Sub
    ''' <summary>
    ''' Setting SelectedIndex to 0 after Clear raises SelectedIndexChanged, so DrawTree also runs
    ''' from here with ascending order selected.
    ''' </summary>
    Private Sub LoadComboBx()
        Me.cbxSort.Items.Clear()
        Me.cbxSort.Items.Add("Ascending")
        Me.cbxSort.Items.Add("Descending")
        Me.cbxSort.SelectedIndex = 0
    End Sub

    Public Property Mode() As FormMode
        Get
            Return enuMode
        End Get
        Set(ByVal Value As FormMode)

            ' Add hides every button except Add and Cancel and disables the tree, so the selection
            ' cannot change during an add. View disables the edit panel until AfterSelect loads a
            ' minute. Any other value is only stored.
            Select Case Value
                Case FormMode.Add
                    Me.btnAdd.Visible = True
                    Me.btnCancel.Visible = True
                    Me.btnAddNew.Visible = False
                    Me.btnExit.Visible = False
                    Me.btnSave.Visible = False
                    Me.btnRemove.Visible = False
                    Me.trvItems.Enabled = False
                    Utilities.ClearControls(grpMain)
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
    ''' Rebuilds the tree as root, then year, then month, then one leaf per minute. Years and months
    ''' appear in the order they first occur in the sorted list. For example, two minutes in March
    ''' of one year and one in January of the next give, in ascending order, the first year with
    ''' March holding two leaves and then the next year with January holding one.
    ''' </summary>
    Private Sub DrawTree()
        Me.trvItems.Nodes.Clear()
        Dim TnAllNode As New TreeNode("All minutes")
        ' If neither text matches, the previous sort direction is kept.
        If CStr(Me.cbxSort.SelectedItem).Equals("Ascending") Then
            boolsortby = True
        ElseIf CStr(Me.cbxSort.SelectedItem).Equals("Descending") Then
            boolsortby = False
        End If
        ClassScopeObjColMinuteCollection = GlobalValues.CurrentEntity.Minutes
        Dim ObjIntevelpes As ArrayList = ClassScopeObjColMinuteCollection.GetAllMinutesByAscendingOrder(boolsortby)

        ' Collects the distinct years in order of first appearance, so the year nodes follow the
        ' sort direction.
        Dim ar As New ArrayList
        For Each ObjIt As Minute In ObjIntevelpes
            Dim ObjDate As DateTime = ObjIt.MDate
            Dim yr As Integer = ObjDate.Year
            If ar.Contains(yr) = False Then
                ar.Add(yr)
            End If
        Next

        Dim arnew As New ArrayList
        ' A new DateTimeFormatInfo is culture-independent, so month names come out in invariant
        ' (English) form whatever the entity's culture.
        Dim myDTFI As New System.Globalization.DateTimeFormatInfo
        For Each yr As Integer In ar
            Dim yrnode As New TreeNode(yr.ToString)
            TnAllNode.Nodes.Add(yrnode)
            'Months
            Dim arr As New ArrayList
            For Each ObjIt As Minute In ObjIntevelpes
                Dim ObjDate As DateTime = ObjIt.MDate
                If ObjDate.Year = yr Then
                    Dim mnth As Integer = ObjIt.MDate.Month
                    ' A month node is made the first time that month turns up for this year. The
                    ' inner loop then gathers every minute of that month and year.
                    If arr.Contains(mnth) = False Then
                        arr.Add(mnth)
                        Dim mnthnode As New TreeNode(myDTFI.GetMonthName(mnth))
                        yrnode.Nodes.Add(mnthnode)
                        'Minute Dates
                        For Each ObjIt3 As Minute In ObjIntevelpes
                            If ObjIt3.MDate.Month = mnth And ObjIt3.MDate.Year = yr Then
                                Dim stmnute As String = ""
                                ' The leaf label is the short date in the entity's culture
                                ' followed by at most six topic characters, so "Budget review"
                                ' shows as "Budget".
                                If ObjIt3.Topic.Length > 6 Then
                                    stmnute = ObjIt3.Topic.Substring(0, 6)
                                Else
                                    stmnute = ObjIt3.Topic
                                End If
                                Dim ObjMinuteDate As New TreeNode(ObjIt3.MDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & " " & stmnute)
                                ' The Minute in Tag is how the other handlers tell a minute leaf
                                ' from the root, year and month nodes.
                                ObjMinuteDate.Tag = ObjIt3
                                mnthnode.Nodes.Add(ObjMinuteDate)
                            End If
                        Next
                    End If
                End If
            Next
        Next
        Me.trvItems.Nodes.Add(TnAllNode)
        Me.trvItems.ExpandAll()
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' A pending record whose controls differ from the snapshot triggers the save prompt.
        If Not (FormState Is Nothing) Then
            If Not FormState.Equals(Utilities.ControlState(Me.grpMain)) Then
                ' Yes saves and then continues (or stays, if the save fails), No discards the
                ' pending edit, and Cancel stays on the form.
                Dim ObjDialogResult As DialogResult = MessageBox.Show("The contents of this record has been changed." & vbCrLf & "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                If ObjDialogResult = Windows.Forms.DialogResult.Yes Then
                    SaveChanges()
                    ' SaveChanges leaves FormState set when validation or the update fails, so the
                    ' form stays open with the edit still pending.
                    If Not (FormState Is Nothing) Then Exit Sub
                ElseIf ObjDialogResult = DialogResult.No Then
                    FormState = Nothing
                ElseIf ObjDialogResult = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Uses the same unsaved-changes prompt as btnExit_Click before switching to Add mode.
    ''' </summary>
    Private Sub cmdAddNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        If Not (FormState Is Nothing) Then
            If Not FormState.Equals(Utilities.ControlState(Me.grpMain)) Then
                Dim ObjDialogResult As DialogResult = MessageBox.Show("The contents of this record has been changed." & vbCrLf & "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                If ObjDialogResult = Windows.Forms.DialogResult.Yes Then
                    SaveChanges()
                    If Not (FormState Is Nothing) Then Exit Sub
                ElseIf ObjDialogResult = DialogResult.No Then
                    FormState = Nothing
                ElseIf ObjDialogResult = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If
        Me.Mode = FormMode.Add
        ClearControls(Me.grpMain)
        Me.txtTopic.Text = "New Minutes"
        Me.txtTopic.Focus()
        ' The snapshot is taken after the default topic is filled in, so an untouched new record
        ' does not count as changed.
        Me.FormState = Utilities.ControlState(Me.grpMain)
        Me.SelectedNode = Nothing
    End Sub

    ''' <summary>
    ''' Discards the add or edit without saving and returns to View mode with no pending record.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ClearControls(Me.grpMain)
        Me.Mode = FormMode.View
        Me.grpMain.Enabled = False
        FormState = Nothing
        Me.SelectedNode = Nothing
    End Sub

    ''' <summary>
    ''' Builds a new Minute from the controls. Attendees may be plain strings typed in or card
    ''' objects from the picker, and either kind is stored as a name string.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If ValidateInformation() Then
            Dim ObjMinute As New Minute
            ObjMinute.Topic = Me.txtTopic.Text
            ObjMinute.MDate = Me.dctMeetingdate.DateValue
            For Each ObjStr As Object In Me.lstPersons.Items
                If ObjStr.GetType.Equals(Type.GetType("System.String")) Then
                    ObjMinute.Persons.Add(CStr(ObjStr))
                ElseIf ObjStr.GetType.Equals(Type.GetType("Individual")) Then
                    ObjMinute.Persons.Add(DirectCast(ObjStr, Individual).CardName)
                ElseIf ObjStr.GetType.Equals(Type.GetType("Company")) Then
                    ObjMinute.Persons.Add(DirectCast(ObjStr, Company).CardName)
                End If
            Next

            ' The attachment control adds its items to the new minute before the minute joins the
            ' entity's collection.
            Me.attMeetingDocuments.AttachItems(ObjMinute)
            GlobalValues.CurrentEntity.Minutes.Add(ObjMinute)
            ClearControls(grpMain)
            Me.grpMain.Enabled = False
            Mode = FormMode.View
            DrawTree()
            Me.FormState = Nothing
            Me.SelectedNode = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Handles a change of tree selection, offering to save a changed record first. The handler
    ''' detaches itself while it sets the selection in code, so it does not run again and repeat the
    ''' prompt.
    ''' </summary>
    Private Sub trvItems_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvItems.AfterSelect
        If Not (FormState Is Nothing) Then
            If Not FormState.Equals(Utilities.ControlState(Me.grpMain)) Then
                Dim ObjDialogResult As DialogResult = MessageBox.Show("The contents of this record has been changed." & vbCrLf & "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                If ObjDialogResult = Windows.Forms.DialogResult.Yes Then
                    RemoveHandler Me.trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect

                    SaveChanges()
                    ' The save failed, so the previously selected node, still part of the tree
                    ' that was not redrawn, is reselected and the edit stays pending.
                    If Not (FormState Is Nothing) Then
                        If Not (SelectedNode Is Nothing) Then Me.trvItems.SelectedNode = SelectedNode
                        AddHandler Me.trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect
                        Exit Sub
                    End If
                    ' A successful save redraws the tree, so e.Node belongs to the discarded tree.
                    ' The node holding the same Minute is found in the new tree and selected.
                    If Not (e.Node.Tag Is Nothing) Then Me.trvItems.SelectedNode = Utilities.FindNodeByTag(Me.trvItems.Nodes, e.Node.Tag)

                    AddHandler Me.trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect
                ElseIf ObjDialogResult = DialogResult.No Then
                    FormState = Nothing
                ElseIf ObjDialogResult = DialogResult.Cancel Then
                    ' Cancel puts the selection back on the node that was loaded before the click.
                    If Not (SelectedNode Is Nothing) Then
                        RemoveHandler Me.trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect

                        Me.trvItems.SelectedNode = SelectedNode

                        AddHandler Me.trvItems.AfterSelect, AddressOf Me.trvItems_AfterSelect
                    End If
                    Exit Sub
                End If
            End If
        End If
        ' Only a node whose Tag is a Minute loads a record; the root, year and month nodes clear
        ' and disable the edit panel.
        Me.SelectedMinute = Nothing
        If Not (Me.trvItems.SelectedNode Is Nothing) AndAlso Not (Me.trvItems.SelectedNode.Tag Is Nothing) _
                AndAlso (TypeOf (Me.trvItems.SelectedNode.Tag) Is Minute) Then
            Me.grpMain.Enabled = True
            ShowMinuteClass(DirectCast(Me.trvItems.SelectedNode.Tag, Minute))
            Me.SelectedMinute = DirectCast(Me.trvItems.SelectedNode.Tag, Minute)
        Else
            Me.LblDateSelected.Text = ""
            ClearControls(Me.grpMain)
            Me.grpMain.Enabled = False
        End If
        ' A new snapshot is taken after loading, so the user's later changes can be detected.
        Me.FormState = Utilities.ControlState(Me.grpMain)
        Me.SelectedNode = Me.trvItems.SelectedNode
    End Sub

    ''' <summary>
    ''' Fills the edit controls from a minute. The attendee names are shown as strings, and the
    ''' attachment control is linked to the minute.
    ''' </summary>
    Private Sub ShowMinuteClass(ByVal argMinute As Minute)
        With argMinute
            Me.txtTopic.Text = .Topic
            Me.dctMeetingdate.DateValue = .MDate
            Me.lstPersons.Items.Clear()
            Me.attMeetingDocuments.SetLinkedObject(CType(argMinute, ManageInvestObjectBase))
            For Each sp As String In .Persons
                Me.lstPersons.Items.Add(sp)
            Next
            LblDateSelected.Text = .MDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
        End With
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' With a minute selected, saving goes through SaveChanges, which also writes the entity
        ' file. Otherwise only the entity file is written and confirmed.
        If Not (Me.trvItems.SelectedNode Is Nothing) AndAlso Not (Me.trvItems.SelectedNode.Tag Is Nothing) _
                AndAlso (Me.trvItems.SelectedNode.Tag.GetType.Equals(GetType(Minute))) Then
            SaveChanges()
            If Not (FormState Is Nothing) Then Exit Sub
        Else
            Controller.SaveCurrentEntity(False)
            MessageBox.Show("Entity file has been updated and saved.", "Entity Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Me.FormState = Nothing
        Me.SelectedNode = Nothing
    End Sub

    Private Function ValidateInformation() As Boolean
        ' A date equal to the default DateTime value is treated as blank. The topic is trimmed of
        ' spaces only before the emptiness check.
        If Not Me.dctMeetingdate.DateValue.Equals(New DateTime) Then
            If Not Me.txtTopic.Text.Trim(" "c).Equals("") Then
                Return True
            Else
                MessageBox.Show("Please enter a topic for these minutes.", "No topic entered", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Else
            MessageBox.Show("The date is either blank or invalid." & _
                                 " Please enter a valid date for these minutes.", "Date error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Copies the edit controls into SelectedMinute and updates the collection. In Add mode or with
    ''' no node selected, that step is skipped and only the closing steps run. Callers in this form
    ''' use the default, which redraws the tree.
    ''' </summary>
    Private Sub SaveChanges(Optional ByVal BlnDrawTree As Boolean = True)
        If Me.Mode <> FormMode.Add AndAlso Not (Me.trvItems.SelectedNode Is Nothing) Then
            If Not ValidateInformation() Then Exit Sub
            ClassScopeObjColMinuteCollection = GlobalValues.CurrentEntity.Minutes

            If Not (ClassScopeObjColMinuteCollection Is Nothing) AndAlso Not (Me.SelectedMinute Is Nothing) Then
                With Me.SelectedMinute
                    .MDate = Me.dctMeetingdate.DateValue
                    .Topic = Me.txtTopic.Text
                    ' Attendees and attachments are cleared and rebuilt from the controls, so
                    ' removals in the form carry over to the minute.
                    .Persons.Clear()
                    For Each ObjStr As Object In Me.lstPersons.Items
                        If ObjStr.GetType.Equals(Type.GetType("System.String")) Then
                            .Persons.Add(CStr(ObjStr))
                        ElseIf ObjStr.GetType.Equals(Type.GetType("Individual")) Then
                            .Persons.Add(DirectCast(ObjStr, Individual).CardName)
                        ElseIf ObjStr.GetType.Equals(Type.GetType("Company")) Then
                            .Persons.Add(DirectCast(ObjStr, Company).CardName)
                        End If
                    Next

                    .Attachments.Clear()
                    Me.attMeetingDocuments.AttachItems(Me.SelectedMinute)

                    ' When Update returns False, the method leaves before the closing steps, so
                    ' FormState stays set and callers treat the save as failed.
                    If ClassScopeObjColMinuteCollection.Update(Me.SelectedMinute) Then
                        ClearControls(Me.grpMain)
                        If BlnDrawTree Then
                            DrawTree()
                        End If
                    Else
                        MessageBox.Show("Changes were not saved.", "Not Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End With
            End If
        End If
        ' A failed check or update returns above with the edit still pending. Otherwise these
        ' steps run whether or not an edit was applied, so the entity file is written either way.
        Me.Mode = FormMode.View
        Controller.SaveCurrentEntity(False)
        Me.FormState = Nothing
        Me.SelectedNode = Nothing
    End Sub

    ''' <summary>
    ''' Changing the sort direction rebuilds the whole tree in the new order.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxSort.SelectedIndexChanged
        DrawTree()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAdd.LinkClicked
        ' The duplicate check compares the untrimmed text exactly and case-sensitively, so "Ann"
        ' and "ann" can both be added. It runs before the empty check.
        If Me.lstPersons.Items.Contains(Me.txtAttendee.Text) Then
            MessageBox.Show("An attendee called " & Me.txtAttendee.Text & " has already been added to attendees." & vbCrLf & vbCrLf _
                      & "Please enter another name.", "Duplicate", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf Me.txtAttendee.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter a name to add.", "No name entered", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtAttendee.Focus()
        Else
            Me.lstPersons.Items.Add(txtAttendee.Text)
            Me.lstPersons.Refresh()
            Me.txtAttendee.Text = ""
        End If
    End Sub

    Private Sub LnkLblBrowseCards_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBrowse.LinkClicked
        ' A new picker is opened unless one is already open, and shown without blocking, so this
        ' form stays usable. The picker is handed lstPersons to fill.
        If Not (Me.frmcardchooser Is Nothing) AndAlso Not Me.frmcardchooser.IsDisposed Then
            ' Brings the already open picker to the front instead of opening another.
            Me.frmcardchooser.Activate()
            Exit Sub
        End If
        Me.frmcardchooser = New FrmBusinessCardPicker
        Me.frmcardchooser.Visible = True
        Me.frmcardchooser.SetReferencedControl(CType(Me.lstPersons, System.Windows.Forms.Control))
    End Sub

    ''' <summary>
    ''' Closes the picker whether it was cancelled or finished. A finished picker has already filled
    ''' lstPersons through the control it was handed.
    ''' </summary>
    Private Sub AbortBusinessCardAddition(ByRef Argsform As Form) Handles frmcardchooser.Cancel, frmcardchooser.selectionComplete
        Argsform.Close()
    End Sub

    ''' <summary>
    ''' Removes only the selected attendee, and does so only from the list; the minute changes when
    ''' it is next saved.
    ''' </summary>
    Private Sub LnkLblRemovePersons_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRemoveAttendee.LinkClicked
        If Not (Me.lstPersons.SelectedItem Is Nothing) Then
            lstPersons.Items.Remove(Me.lstPersons.SelectedItem)
            lstPersons.Refresh()
        Else
            MessageBox.Show("Please select the attendee you wish to remove.", "No attendee selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Removes the selected minute after confirmation. On success, it redraws the tree and writes
    ''' the entity file. The pending state is cleared even when the user answers No or Remove
    ''' returns False.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ClassScopeObjColMinuteCollection = GlobalValues.CurrentEntity.Minutes
        If Not (ClassScopeObjColMinuteCollection Is Nothing) AndAlso Not (Me.trvItems.SelectedNode Is Nothing) _
                AndAlso Not (Me.trvItems.SelectedNode.Tag Is Nothing) AndAlso _
                Me.trvItems.SelectedNode.Tag.GetType.Equals(GetType(Minute)) Then
            If MessageBox.Show("Are you sure you want to remove the selected minute?", "Confirm Remove", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim ObjMinute As Minute = DirectCast(Me.trvItems.SelectedNode.Tag, Minute)
                If ClassScopeObjColMinuteCollection.Remove(ObjMinute) Then
                    ClearControls(Me.grpMain)
                    DrawTree()
                    Me.Mode = FormMode.View
                    Controller.SaveCurrentEntity(False)

                End If
            End If
            Me.FormState = Nothing
            Me.SelectedNode = Nothing
        Else
            MessageBox.Show("Please select a valid minute record.", "No Record Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
End Class
