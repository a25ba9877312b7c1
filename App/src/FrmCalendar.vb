' Keeps a per-day calendar for the current entity and synchronizes it with the default Outlook
' calendar. Each event is a date plus 24 hourly text slots, and slot i pairs with panel control i
' and hour i. DrawTree rebuilds a tree of year, month and date nodes from the entity's
' CalendarEvents, and selecting a date node fills the 24 hour text boxes that DrawOnPanel creates.
' Before the tree selection, Add New or Exit moves on, unsaved edits are found by comparing the
' FormState snapshot of grpMain with its current state. Synchronization runs on a worker thread
' that pushes local slots to Outlook and pulls appointments back, reaching the form and
' collections only through Invoke with the declared delegates.
Imports OutlookInterop
Imports System.Globalization

Imports CrystalDecisions.CrystalReports.Engine

Imports VB = Microsoft.VisualBasic
Imports System.Threading
Imports System.Threading.Thread


''' <summary>
''' FrmCalendarClasses form is for entering entry in calendar and associated event 
''' </summary>
''' <remarks></remarks>
Public Class FrmCalendar
    ''' <summary>
    ''' Reference to the entity's CalendarEvents collection, reloaded in Load and in every DrawTree
    ''' so that edits, saves and removals work on the entity's own collection.
    ''' </summary>
    Private _ObjCurrentClassScopedCalendarlEventCollection As CalendarEventCollection
    Private enuMode As FormMode
    ''' <summary>
    ''' Sort direction passed to GetAllEvents: True when the sort combo shows Ascending and False
    ''' when it shows Descending.
    ''' </summary>
    Private _boolSortFlag As Boolean = False
    ''' <summary>
    ''' Holds events built from Outlook appointments during the pull pass of a sync;
    ''' UpdateGlobalCalendarlEventsCollection moves them into the entity collection and then
    ''' replaces this with an empty collection.
    ''' </summary>
    Private _ObjtempClassScopedCalendarlEventCollection As CalendarEventCollection = New CalendarEventCollection
    ''' <summary>
    ''' Progress window for the sync; WithEvents lets its Aborted event reach ThreadAborted.
    ''' </summary>
    Private WithEvents FrmWait As FrmProgress
    ''' <summary>
    ''' Sync outcome written by the worker thread and read by the sync button handler after the
    ''' thread has finished.
    ''' </summary>
    Private BlnSyncSuccess As Boolean
    ''' <summary>
    ''' Error text from a failed sync; left as Nothing on success or abort, so the click handler can
    ''' tell an abort from an error.
    ''' </summary>
    Private StrSyncError As String
    ''' <summary>
    ''' Snapshot of grpMain taken with Utilities.ControlState; Nothing means there is no record
    ''' whose edits need checking, and a value that differs from the current state means unsaved
    ''' changes.
    ''' </summary>
    Private StrFormState As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub


    ''' <summary>
    ''' Tree node that was selected when FormState was last taken, used to put the selection back
    ''' when the user cancels or a save fails validation.
    ''' </summary>
    Public Property SelectedNode() As TreeNode
        Get
            Return NdSelectedNode
        End Get
        Set(ByVal Value As TreeNode)
            NdSelectedNode = Value
        End Set
    End Property

    Public Property FormState() As System.String
        Get
            Return StrFormState
        End Get
        Set(ByVal Value As System.String)
            StrFormState = Value
        End Set
    End Property
    Public Property SyncSuccess() As Boolean
        Get
            Return BlnSyncSuccess
        End Get
        Set(ByVal Value As Boolean)
            BlnSyncSuccess = Value
        End Set
    End Property
    ''' <summary>
    ''' Backing field of SelectedNode.
    ''' </summary>
    Private NdSelectedNode As TreeNode

    '<summary>
    'Form load event handler
    '</summary>
    Private Sub FrmCalendarClasses_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The order matters here: the collection must be set before LoadTodaysCalendarEvent reads
        ' it, and DrawOnPanel must create the 24 hour controls before anything indexes
        ' PnlEventDescs.Controls. Setting cmbSort.SelectedIndex at the end raises the sort
        ' handler, which redraws the tree in the chosen direction.
        Utilities.CascadeHelp(Me, "Calendar.htm")
        _ObjCurrentClassScopedCalendarlEventCollection = GlobalValues.CurrentEntity.CalendarEvents
        DrawTree()
        Mode = FormMode.View
        'load main panel
        DrawOnPanel()
        'populate current event entires in the current panel if any found
        LoadTodaysCalendarEvent()
        'set default sorting to ascending
        cmbSort.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' These delegates let the sync worker thread call the members below through Me.Invoke, so the
    ''' collections and the tree are touched only on the UI thread.
    ''' </summary>
    Protected Delegate Sub AddCalendarEvent(ByVal dt As DateTime, ByVal eventsByHrs() As String)
    Protected Delegate Function GetCalendarEvents(ByVal argssortby As Boolean) As ArrayList
    Protected Delegate Sub ReplaceCalendarEvent(ByVal calevt As CalendarEvent)
    Protected Delegate Sub UpdateGlobalCalendarlEventCollection()

    ''' <summary>
    ''' Runs on the UI thread through Invoke and queues a pulled appointment as a new event in the
    ''' temporary collection, not in the entity.
    ''' </summary>
    Protected Sub AddEvent(ByVal dt As DateTime, ByVal eventsByHrs() As String)

        _ObjtempClassScopedCalendarlEventCollection.Add(New CalendarEvent(dt, eventsByHrs))
    End Sub
    ''' <summary>
    ''' Runs on the UI thread through Invoke when the pull pass has appended Outlook text to an
    ''' existing event; it redraws the tree so the change shows at once.
    ''' </summary>
    Protected Sub ReplaceEvent(ByVal calevt As CalendarEvent)
        GlobalValues.CurrentEntity.CalendarEvents.Replace(calevt)
        DrawTree()
    End Sub

    ''' <summary>
    ''' Called once at the end of the pull pass and copies every queued event into the entity
    ''' collection. The queue is replaced with an empty one so a later sync starts clean, and the
    ''' tree is redrawn to show the new dates.
    ''' </summary>
    Protected Sub UpdateGlobalCalendarlEventsCollection()

        For Each calevt As CalendarEvent In _ObjtempClassScopedCalendarlEventCollection.GetAllEvents(_boolSortFlag)

            Dim errs As String = ""
            GlobalValues.CurrentEntity.CalendarEvents.Add(calevt)
        Next
        _ObjtempClassScopedCalendarlEventCollection = New CalendarEventCollection

        DrawTree()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread through Invoke, so the worker gets the entity's event list without
    ''' touching the collection from its own thread.
    ''' </summary>
    Protected Function GetCurrentEntityCalendarEvents(ByVal argssortby As Boolean) As ArrayList
        Return (GlobalValues.CurrentEntity.CalendarEvents.GetAllEvents(argssortby))
    End Function
    ''' <summary>
    ''' Manages the state of the form
    ''' </summary>
    ''' <value>
    ''' FormMode Add, Edit, View
    ''' </value>
    ''' <remarks>
    ''' Mode property
    ''' Managing form operations based on the mode ie. field formats and other
    ''' control operations based on mode
    ''' </remarks>
    Public Property Mode() As FormMode
        Get
            Return enuMode
        End Get
        Set(ByVal Value As FormMode)

            ' Only Add and View change the controls; any other mode value is stored without
            ' touching them. Add clears grpMain and unlocks the date; View leaves grpMain's
            ' enabled state to the caller and locks the date, so an existing event's date can't be
            ' edited.
            Select Case Value
                Case FormMode.Add 'Turned on when adding
                    'Turn on the Add & Cancel buttons and turn off the Exit and Save buttons.
                    btnAdd.Visible = True
                    btnCancel.Visible = True
                    btnAddNew.Visible = False
                    btnExit.Visible = False
                    btnSave.Visible = False
                    trvItems.Enabled = False
                    btnRemove.Visible = False
                    Utilities.ClearControls(grpMain)
                    grpMain.Enabled = True
                    Me.DateControlTxtBx.Enabled = True
                    DateControlTxtBx.Text = ""
                Case FormMode.View 'Set to default values
                    'Turn off the Add & Cancel buttons and turn on the Exit and Save buttons
                    btnAdd.Visible = False
                    btnCancel.Visible = False
                    btnAddNew.Visible = True
                    btnSave.Visible = True
                    btnExit.Visible = True
                    btnRemove.Visible = True
                    trvItems.Enabled = True
                    ' View re-enables every hour text box in the panel.
                    PnlEventDescs.Enabled = True
                    'enable each text field in the pnl
                    Dim ctr As Control
                    For Each ctr In PnlEventDescs.Controls
                        ctr.Enabled = True
                    Next
                    Me.DateControlTxtBx.Enabled = False
            End Select
            enuMode = Value
        End Set
    End Property

    ''' <summary>
    ''' Draws the tree with the user defined items and sortbased on demand
    ''' </summary>
    ''' <remarks>
    ''' This method gadd the entities desc to treeview
    ''' </remarks>
    Private Sub DrawTree()
        ' Rebuilt from scratch each time. Years, months within a year, and dates within a month
        ' appear in the order GetAllEvents returns them, so the sort flag sets the order on every
        ' level. For example, two events in one month and one in a later year give root, two year
        ' nodes, one month node under each, and two and one date nodes.
        trvItems.Nodes.Clear()
        Dim treeRoot As New Windows.Forms.TreeNode("Calendar Events")
        ' Refreshed here so a redraw after sync or Replace shows the entity's current collection.
        _ObjCurrentClassScopedCalendarlEventCollection = GlobalValues.CurrentEntity.CalendarEvents
        Dim calAryList As New ArrayList
        calAryList = _ObjCurrentClassScopedCalendarlEventCollection.GetAllEvents(_boolSortFlag)

        'create a distinct list of years

        Dim yearsList As New ArrayList

        ' First pass: collects distinct years, in the order of their first event.
        For Each calEvt As CalendarEvent In calAryList

            Dim intYear As Integer = calEvt.DateTimeOfEvent.Year
            If Not yearsList.Contains(intYear) Then
                yearsList.Add(intYear)
            End If
        Next

        Dim monthsList As New ArrayList
        ' A new DateTimeFormatInfo is culture-invariant, so month node names don't follow the
        ' entity culture, while date nodes use the entity culture's short date.
        Dim monthFormatInfo As New DateTimeFormatInfo
        For Each intYear As Integer In yearsList

            Dim yearNode As New TreeNode(intYear.ToString)
            treeRoot.Nodes.Add(yearNode)
            Dim listOfMonths As New ArrayList
            For Each calEvent As CalendarEvent In calAryList
                If calEvent.DateTimeOfEvent.Year = intYear Then

                    Dim dt As DateTime = calEvent.DateTimeOfEvent
                    Dim intMonth As Integer = dt.Month
                    ' A month node is made the first time its month is met in this year; the inner
                    ' loop then adds all of that month's dates at once, so later events of the
                    ' same month are skipped here.
                    If Not listOfMonths.Contains(intMonth) Then
                        listOfMonths.Add(intMonth)

                        Dim monthNode As New TreeNode(monthFormatInfo.GetMonthName(intMonth))
                        yearNode.Nodes.Add(monthNode)
                        For Each calEvtItem As CalendarEvent In calAryList
                            Dim mnth As Integer = calEvtItem.DateTimeOfEvent.Month
                            If mnth = intMonth And calEvtItem.DateTimeOfEvent.Year = intYear Then

                                Dim displayedDate As DateTime = calEvtItem.DateTimeOfEvent

                                Dim dtNode As New TreeNode(displayedDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo))

                                ' The tag carries the event itself; AfterSelect and Remove rely on
                                ' it, and only date nodes have one.
                                dtNode.Tag = calEvtItem
                                monthNode.Nodes.Add(dtNode)

                            End If
                        Next
                    End If
                End If
            Next
        Next

        trvItems.Nodes.Add(treeRoot)
        treeRoot.ExpandAll()

    End Sub
    '<summary>
    'Event handler and exit the screen 
    '</summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' The prompt appears only while a record is tracked and its controls differ from the
        ' snapshot.
        If FormState IsNot Nothing Then
            If Not FormState.Equals(Utilities.ControlState(grpMain)) Then
                Dim dlgResult As DialogResult
                dlgResult = MessageBox.Show("The contents of this record has been changed." & ControlChars.CrLf & "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                If dlgResult = DialogResult.Yes Then
                    ' The handler is detached so that selection changes caused by the save's tree
                    ' redraw don't re-enter trvItems_AfterSelect and prompt again.
                    RemoveHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    SaveChanges()
                    AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    ' SaveChanges clears FormState only when validation passed, so a set FormState
                    ' means the save was refused and the form stays open.
                    If FormState IsNot Nothing Then
                        Exit Sub
                    End If
                ElseIf dlgResult = DialogResult.No Then
                    ' Discarding the edits clears the snapshot, so the close goes ahead.
                    FormState = Nothing
                ElseIf dlgResult = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If
        Me.Close()
    End Sub
    '<summary>
    'Load the data from calendar event collection of entities to appropriate control
    '</summary>
    Private Sub LoadTodaysCalendarEvent()
        ' Shows today's date and then fills the panel from any event dated today, with text slot i
        ' going to panel control i.
        DateControlTxtBx.DateValue = System.DateTime.Now.Date

        For Each calEvt As CalendarEvent In _ObjCurrentClassScopedCalendarlEventCollection.GetAllEvents(_boolSortFlag)
            Dim dt As DateTime = calEvt.DateTimeOfEvent
            ' Compares year, month and day separately, so an event's time of day doesn't stop it
            ' matching today.
            If dt.Year = System.DateTime.Now.Year And dt.Month = DateTime.Now.Month And dt.Day = DateTime.Now.Day Then
                'populate corresponding pnlEvent
                Dim cnt As Integer = 0
                For Each EventItem As String In calEvt.Text
                    Dim midCtrl As UclLblMultiLineTextBox = DirectCast(PnlEventDescs.Controls(cnt), UclLblMultiLineTextBox)
                    If midCtrl IsNot Nothing Then
                        midCtrl.TxtBox.Text = EventItem
                    End If
                    cnt += 1
                Next
            End If
        Next
    End Sub

    '<summary>
    'Add button event handler. Save the button info if available to entitiy
    '</summary>
    Private Sub cmdAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        ' Same unsaved-changes prompt as Exit; a refused save or Cancel keeps the current record
        ' on screen.
        If FormState IsNot Nothing Then
            If Not FormState.Equals(Utilities.ControlState(grpMain)) Then
                Dim dlgResult As DialogResult
                dlgResult = MessageBox.Show("The contents of this record has been changed." & ControlChars.CrLf & "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                If dlgResult = DialogResult.Yes Then
                    RemoveHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    SaveChanges()
                    AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    If FormState IsNot Nothing Then
                        Exit Sub
                    End If
                ElseIf dlgResult = DialogResult.No Then
                    FormState = Nothing
                ElseIf dlgResult = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If
        ' The snapshot is taken after clearing and switching to Add, so only text the user types
        ' afterwards counts as a change.
        Utilities.ClearControls(grpMain)
        Mode = FormMode.Add
        FormState = Utilities.ControlState(grpMain)
        SelectedNode = Nothing
    End Sub
    '<summary>
    'Cancel the operation
    '</summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Mode View does not disable grpMain by itself, so it is disabled here; the controls
        ' already cleared by Add New stay empty.
        Mode = FormMode.View
        grpMain.Enabled = False
        FormState = Nothing
        SelectedNode = Nothing
    End Sub

    '<summary>
    'Add button click event handler
    '</summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' The new event is built only after ValidateInformation accepts the date and finds at
        ' least one non-blank hour slot.
        If ValidateInformation() Then
            ' 24 slots, where index 0 is 12:00am and index 23 is 11:00pm, matching the order in
            ' which DrawOnPanel added the controls.
            Dim evtItems() As String = {"", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ""}
            For i As Integer = 0 To 23
                Dim midCtrl As UclLblMultiLineTextBox = DirectCast(PnlEventDescs.Controls(i), UclLblMultiLineTextBox)
                evtItems(i) = midCtrl.TxtBox.Text
            Next

            ' Added to the entity collection, then the entity is saved at once with
            ' Controller.SaveCurrentEntity; the tree is redrawn so the new date appears.
            GlobalValues.CurrentEntity.CalendarEvents.Add(New CalendarEvent(System.Convert.ToDateTime(DateControlTxtBx.DateValue), evtItems))
            Utilities.ClearControls(grpMain)

            Mode = FormMode.View
            DrawTree()
            grpMain.Enabled = False
            Controller.SaveCurrentEntity(False)
            FormState = Nothing
            SelectedNode = Nothing

        End If
    End Sub

    '<summary>
    'Event handler for tree view after selection changed by user.
    '</summary>

    Private Sub trvItems_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvItems.AfterSelect

        ' Runs before the new node is loaded; e.Node is the node the user just chose, while
        ' SelectedNode still holds the one whose edits are being checked.
        If FormState IsNot Nothing Then
            If Not FormState.Equals(Utilities.ControlState(grpMain)) Then
                Dim dlgResult As DialogResult
                dlgResult = MessageBox.Show("The contents of this record has been changed." & ControlChars.CrLf & "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                If dlgResult = DialogResult.Yes Then
                    RemoveHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    SaveChanges()
                    If FormState IsNot Nothing Then
                        ' The save did not go through, so the edited event stays selected.
                        If SelectedNode IsNot Nothing Then trvItems.SelectedNode = SelectedNode
                        AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                        Exit Sub
                    End If
                    ' The save redraws the tree, so the clicked event is selected again to be shown below.
                    If e.Node.Tag IsNot Nothing Then trvItems.SelectedNode = Utilities.FindNodeByTag(trvItems.Nodes, e.Node.Tag)
                    AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                ElseIf dlgResult = DialogResult.No Then
                    ' Discarding the edits lets the clicked node load below.
                    FormState = Nothing
                ElseIf dlgResult = DialogResult.Cancel Then
                    ' The previous node is reselected with the handler detached, so the revert
                    ' doesn't prompt again or reload the form.
                    If SelectedNode IsNot Nothing Then
                        RemoveHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                        trvItems.SelectedNode = SelectedNode
                        AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    End If
                    Exit Sub
                End If
            End If
        End If

        ' Root, year and month nodes have no tag, so choosing them disables the group instead of
        ' loading an event.
        If trvItems.SelectedNode IsNot Nothing AndAlso trvItems.SelectedNode.Tag IsNot Nothing AndAlso TypeOf trvItems.SelectedNode.Tag Is CalendarEvent Then

            ' The panel is cleared first, so slots with no text in this event don't keep text from
            ' the last event shown.
            Utilities.ClearControls(PnlEventDescs)
            Dim calevt As CalendarEvent = CType(trvItems.SelectedNode.Tag, CalendarEvent)
            grpMain.Enabled = True
            DateControlTxtBx.DateValue = calevt.DateTimeOfEvent.Date
            Dim cntr As Integer = 0
            If calevt.Text IsNot Nothing Then
                For Each EventItem As String In calevt.Text
                    ' Slot i of the event goes into panel control i, the text box for hour i.
                    Dim midCtrl As UclLblMultiLineTextBox = DirectCast(PnlEventDescs.Controls(cntr), UclLblMultiLineTextBox)
                    If midCtrl IsNot Nothing Then
                        midCtrl.TxtBox.Text = EventItem
                    End If
                    cntr += 1
                Next
            End If

        Else
            grpMain.Enabled = False
        End If
        ' Taken after loading, so the comparison starts from the event as stored.
        FormState = Utilities.ControlState(grpMain)
        SelectedNode = trvItems.SelectedNode
    End Sub

    Private Sub ShowAssetClass(ByVal argAssetClass As AssetClass)
        Dim assetclass As AssetClass = argAssetClass

        assetclass = Nothing
    End Sub

    '<summary>
    'Save button event handler for saving the modified/ newly added calendar entry
    '</summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' With a tree node selected, the event on screen is written back through SaveChanges; a
        ' refused validation leaves FormState set, and the handler returns with the edits still
        ' shown.
        If trvItems.SelectedNode IsNot Nothing Then
            SaveChanges()
            If FormState IsNot Nothing Then Exit Sub
            grpMain.Enabled = False
        Else
            ' With no node selected, no event is written; the entity file is saved as it is and
            ' the user is told.
            Utilities.ClearControls(grpMain)

            Mode = FormMode.View
            Controller.SaveCurrentEntity(False)
            grpMain.Enabled = False
            MessageBox.Show("Entity file has been updated and saved.", "Entity Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        FormState = Nothing
        SelectedNode = Nothing
    End Sub

    '<summary>
    ' check the if atleast one of the memofields has details
    '</summary>
    ' 
    Private Function ValidateInformation() As Boolean
        ' The date must differ from Date.MinValue before any slot is checked.
        If (DateTime.Compare(DateControlTxtBx.DateValue, Date.MinValue)) <> 0 Then
            Dim AtleastOneDetail As Boolean = False
            For i As Integer = 0 To 23
                Dim midCtrl As UclLblMultiLineTextBox = DirectCast(PnlEventDescs.Controls(i), UclLblMultiLineTextBox)
                ' Only spaces are trimmed, so a slot holding just line breaks or tabs counts as a
                ' detail.
                If Not midCtrl.TxtBox.Text.Trim(" ".ToCharArray()).Equals("") Then
                    AtleastOneDetail = True
                End If
            Next
            If AtleastOneDetail Then
                Return True
            Else
                MessageBox.Show("All event texts are empty. Please enter some event details and try again.", "Blank Event", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Else
            MessageBox.Show("Event date is required. Please enter a valid date.", "Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
            DateControlTxtBx.Focus()
            Return False
        End If
    End Function
    '<summary>
    'SaveChanges for saving the modified/ newly added calendar entry
    '</summary>
    Private Sub SaveChanges(Optional ByVal BlnDrawTree As Boolean = True)
        ' When validation fails nothing is saved and FormState and SelectedNode keep their values;
        ' callers test FormState to learn this.
        If ValidateInformation() Then

            'update calevent collection with updated calevent object
            If _ObjCurrentClassScopedCalendarlEventCollection IsNot Nothing Then

                Dim dt As DateTime = System.Convert.ToDateTime(DateControlTxtBx.DateValue)
                Dim evtItems() As String = {"", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ""}
                For i As Integer = 0 To 23
                    Dim midCtrl As UclLblMultiLineTextBox = DirectCast(PnlEventDescs.Controls(i), UclLblMultiLineTextBox)
                    evtItems(i) = midCtrl.TxtBox.Text
                Next

                ' Replace receives a new event built from the shown date and the 24 panel texts,
                ' not the object from the tree node's tag.
                _ObjCurrentClassScopedCalendarlEventCollection.Replace(New CalendarEvent(System.Convert.ToDateTime(DateControlTxtBx.DateValue), evtItems))
                Utilities.ClearControls(grpMain)
                ' With BlnDrawTree False the tree and mode stay as they are, though the panel is
                ' still cleared and the entity still saved.
                If BlnDrawTree Then
                    DrawTree()
                    Mode = FormMode.View
                End If

            End If
            ' Saves the whole entity right after each successful edit, then clears the snapshot
            ' and remembered node, since the panel was cleared.
            Controller.SaveCurrentEntity(False)
            FormState = Nothing
            SelectedNode = Nothing
        End If

    End Sub

    '<summary>
    'Combo box sort order selected index changed event handler.
    'Sets the sort flag for the treeview to ascending (true) or descending(false)
    '</summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSort.SelectedIndexChanged
        ' Comparison is case-insensitive on the item text; any other item leaves the flag and tree
        ' unchanged.
        If CStr(cmbSort.SelectedItem).ToUpper.Equals("Ascending".ToUpper) Then
            _boolSortFlag = True
            DrawTree()
        ElseIf CStr(cmbSort.SelectedItem).ToUpper.Equals("Descending".ToUpper) Then
            _boolSortFlag = False
            DrawTree()
        End If
    End Sub

    '<summary> 
    'Draws the command fields on the current panel
    '</summary>
    Private Sub DrawOnPanel()
        Dim intLoopCtr As Integer = 0
        ' One label per hour from midnight to 11pm; the position in this array is the slot index
        ' used by every other method.
        Dim tmeArray() As String = {"12:00am", _
                                    "1:00am", _
                                    "2:00am", "3:00am", _
                                    "4:00am", "5:00am", _
                                    "6:00am", "7:00am", _
                                    "8:00am", "9:00am", _
                                    "10:00am", "11:00am", _
                                    "12:00pm", "1:00pm", _
                                    "2:00pm", "3:00pm", _
                                    "4:00pm", "5:00pm", _
                                    "6:00pm", "7:00pm", _
                                    "8:00pm", "9:00pm", _
                                    "10:00pm", "11:00pm"}

        For Each TimeField As String In tmeArray
            Dim pnlEvent As New UclLblMultiLineTextBox
            pnlEvent.Height = 48
            pnlEvent.Width = 740

            pnlEvent.CustomLabelText = TimeField
            pnlEvent.CustomTextBoxText = ""
            ' Each 48-pixel row is stacked below the last, so the control for hour 13 (1:00pm)
            ' sits at y = 624.
            pnlEvent.Location = New Point(0, intLoopCtr * (48))
            pnlEvent.TabIndex = 1
            ' Removing the colon gives names such as "1200am".
            pnlEvent.Name = TimeField.Replace(":", "")
            intLoopCtr = intLoopCtr + 1
            ' The counter is incremented before the test, so rows 1, 3, … 23 (1:00am, 3:00am, …)
            ' get the shaded background.
            If intLoopCtr Mod 2 = 0 Then
                pnlEvent.BackColor = SystemColors.ControlLight
            End If
            PnlEventDescs.Controls.Add(pnlEvent)
        Next

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SyncButton.Click

        ' The outcome fields are reset because the worker only sets them, never clears them.
        SyncSuccess = False
        StrSyncError = Nothing
        SyncButton.Enabled = False

        Dim myThread As Threading.Thread = New Threading.Thread( _
            New ThreadStart(AddressOf SynchronizeWithOutlook))
        myThread.Start()
        ' Pumping messages while the worker runs keeps the form responsive and lets the worker's
        ' Me.Invoke calls run; without it the UI thread would block and Invoke would wait forever.
        Do While myThread.IsAlive
            System.Windows.Forms.Application.DoEvents()
        Loop
        SyncButton.Enabled = True

        ' No success and no error text means the worker ended through an abort, so the aborted
        ' message is shown.
        If Not SyncSuccess Then
            If StrSyncError IsNot Nothing Then
                MessageBox.Show(StrSyncError, "Synchronize Unsuccessful", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("The Synchronize operation was Aborted", "Synchronize Unsuccessful", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Handles FrmWait.Aborted and aborts the given thread only while it is still running.
    ''' </summary>
    Private Shared Sub ThreadAborted(ByRef _thread As Threading.Thread) Handles FrmWait.Aborted
        If _thread.IsAlive Then
            _thread.Abort()
            _thread = Nothing

        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread in two passes: first it pushes every non-blank hour slot of the
    ''' entity's events into Outlook, then it reads every Outlook appointment back into the entity.
    ''' All calls into the form go through Me.Invoke, and the outcome is reported through
    ''' SyncSuccess and StrSyncError.
    ''' </summary>
    Private Sub SynchronizeWithOutlook()
        Dim ItemCount As Long

        Try
            FrmWait = New FrmProgress(Thread.CurrentThread)
            FrmWait.MajorTask = "Synchronization with Outlook XP / Outlook 2003"

            FrmWait.Visible = True
            FrmWait.LnkCancel.Enabled = False
            FrmWait.LnkCancel.Visible = False
            ' Events are fetched through Invoke in ascending order; each one is worth 10 steps on
            ' the progress bar.
            Dim calevts As ArrayList = DirectCast(Me.Invoke(New GetCalendarEvents(AddressOf GetCurrentEntityCalendarEvents), New Object() {True}), ArrayList)

            FrmWait.PrbWait.Maximum = (calevts.Count) * 10
            FrmWait.PrbWait.Value = 0
            ItemCount = 0

            Dim oApplication As OutlookInterop.Application = New OutlookInterop.Application
            Dim oNamespace As OutlookInterop.NameSpace

            Dim oFolder As MAPIFolder
            Dim oItems As Items
            oNamespace = oApplication.GetNamespace("MAPI")
            ' Logs on to the MAPI profile, letting Outlook show its logon dialog or start a new
            ' session as needed.
            oNamespace.Logon(, , True, True)


            oFolder = oNamespace.GetDefaultFolder(OlDefaultFolders.olFolderCalendar)
            oItems = oFolder.Items
            'Sort the appointments by date/time
            oItems.Sort("[Start]", False)

            ' Recurring appointments are expanded so Find can match single occurrences; Outlook
            ' requires the Start sort set above before this takes effect.
            oItems.IncludeRecurrences = True

            For Each calevt As CalendarEvent In calevts
                System.Windows.Forms.Application.DoEvents()

                'update progress
                ItemCount += 1

                FrmWait.MinorTask = "Adding events for" & calevt.DateTimeOfEvent.ToString("d", GlobalValues.CurrentEntity.CultureInfo)

                FrmWait.PrbWait.Value = 10 * ItemCount
                FrmWait.Refresh()
                FrmWait.BringToFront()
                Dim dur As Integer = 1
                Dim timesign As String = "AM"
                Dim cntr As Integer = 0
                If calevt.Text IsNot Nothing Then
                    For Each eventitem As String In calevt.Text

                        ' Blank slots are skipped, but cntr still advances below, so cntr always
                        ' equals the hour of the slot.
                        If eventitem IsNot Nothing AndAlso Not eventitem.Trim(" ".ToCharArray()) = "" Then

                            '**************************************************************
                            Dim endDay As DateTime = calevt.DateTimeOfEvent.Date.AddDays((cntr + 1) \ 24)
                            ' Filter on the exact hour slot in month/day/year order, with the end
                            ' one hour after the start. For cntr 9 it asks for a start of 09:00 AM
                            ' and an end of 10:00 AM on the event date. For cntr 23, (23 + 1) \ 24
                            ' = 1 moves the end day forward, and GetHourOfTheDay(24) gives 12:00
                            ' AM, so the slot ends at the next midnight.
                            Dim fndStr As String = "[Start] = '" & calevt.DateTimeOfEvent.Month.ToString & "/" & calevt.DateTimeOfEvent.Day.ToString & "/" & calevt.DateTimeOfEvent.Year.ToString & " " & GetHourOfTheDay(cntr) & " ' and [End] = '" & endDay.Month.ToString & "/" & endDay.Day.ToString & "/" & endDay.Year.ToString & " " & GetHourOfTheDay(cntr + 1) & " '"


                            ' Find returns Nothing when no appointment matches the filter.
                            Dim appItem As AppointmentItem = oItems.Find(fndStr)
                            If (appItem Is Nothing) Then

                                Dim newAppointment As AppointmentItem = DirectCast(oApplication.CreateItem(OlItemType.olAppointmentItem), AppointmentItem)

                                ' A new one-hour appointment is created at the slot's hour;
                                ' reminders are set only for events dated from now on.
                                newAppointment.Start = calevt.DateTimeOfEvent.AddHours(cntr)

                                newAppointment.Duration = 60
                                newAppointment.Subject = "Exported from ManageInvest"
                                newAppointment.Body = calevt.Text(cntr)
                                If calevt.DateTimeOfEvent >= Date.Now() Then
                                    newAppointment.ReminderPlaySound = True
                                    newAppointment.ReminderSet = True
                                End If

                                newAppointment.Save()
                            ElseIf appItem.Body.Trim(" ".ToCharArray()).Equals(calevt.Text(cntr).Trim(" ".ToCharArray())) Then
                            ElseIf appItem.Body.Trim(" ".ToCharArray()).LastIndexOf(calevt.Text(cntr).Trim(" ".ToCharArray())) = -1 Then
                                'appointment exists and the body text has changed
                                'item is to be updated
                                appItem.Subject = appItem.Subject & " " & "Exported from ManageInvest "
                                appItem.Body = appItem.Body & " " & calevt.Text(cntr)
                                appItem.Save()
                            ElseIf appItem.Body.Trim(" ".ToCharArray()).LastIndexOf(calevt.Text(cntr).Trim(" ".ToCharArray())) = 0 Then
                                'appointment exists but is the body text modified in my app?
                                'if the body text has changed it would be because it is replaced since the item already exists in outllok
                                'so we will just replace and save
                                Try
                                    appItem.Subject = appItem.Subject & " " & "Exported from ManageInvest "
                                    appItem.Body = " " & calevt.Text(cntr)
                                    appItem.Save()
                                Catch
                                    Console.WriteLine("can't append to string.empty")
                                    'no need to update
                                End Try

                            End If

                        End If
                        cntr += 1
                    Next
                End If
            Next

            ' A fresh progress window is shown for the pull pass, with one 10-step unit per
            ' appointment in the folder.
            FrmWait = New FrmProgress(Thread.CurrentThread)
            FrmWait.MajorTask = "Synchronization with Outlook XP / Outlook 2003"

            FrmWait.LnkCancel.Enabled = False
            FrmWait.LnkCancel.Visible = False
            FrmWait.Show()

            oItems = oFolder.Items
            FrmWait.PrbWait.Maximum = 10 * oItems.Count
            ItemCount = 0

            For Each oItem As AppointmentItem In oItems
                System.Windows.Forms.Application.DoEvents()
                Dim bodytx As String = oItem.Body
                Dim msgst As DateTime = oItem.Start
                ' Only appointments with a non-blank body are pulled.
                If bodytx IsNot Nothing AndAlso Not bodytx.Trim(" ".ToCharArray()).Equals("") Then
                    Dim bModified As Boolean = False

                    Dim intHr As Integer
                    Dim mthHr As DateTime
                    Try
                        mthHr = msgst
                    Catch
                    End Try
                    Dim msgEnd As DateTime
                    Try
                        msgEnd = System.Convert.ToDateTime(oItem.End)
                    Catch

                    End Try

                    ' An appointment whose start is Date.MinValue is skipped.
                    If (DateTime.Compare(mthHr, Date.MinValue)) <> 0 Then
                        'find out if event exists for the same entity for the same date & time

                        Dim currentEvts As ArrayList = DirectCast(Me.Invoke(New GetCalendarEvents(AddressOf GetCurrentEntityCalendarEvents), New Object() {True}), ArrayList)
                        For Each calevt As CalendarEvent In currentEvts
                            If calevt.DateTimeOfEvent.Year = mthHr.Year Then
                                If calevt.DateTimeOfEvent.Month = mthHr.Month Then
                                    If calevt.DateTimeOfEvent.Day = mthHr.Day Then
                                        ' Midnight appointments never merge into an existing
                                        ' event; they fall through to the new-event path below.
                                        If mthHr.Hour <> 0 Then
                                            'Check if lastindexof is -1, if it is then prepend or else do nothing
                                            Dim x As String = calevt.Text(mthHr.Hour)
                                            If x IsNot Nothing Then
                                                ' Body not found in the slot: it is appended after a
                                                ' space, and the changed event is written back
                                                ' through ReplaceEvent on the UI thread.
                                                If x.Trim(" ".ToCharArray()).LastIndexOf(oItem.Body.Trim(" ".ToCharArray())) = -1 Then
                                                    calevt.Text(mthHr.Hour) = calevt.Text(mthHr.Hour) & " " & oItem.Body

                                                    Me.Invoke(New ReplaceCalendarEvent(AddressOf ReplaceEvent), New Object() {calevt})
                                                    bModified = True
                                                ElseIf (x.Trim(" ".ToCharArray()).LastIndexOf(oItem.Body.Trim(" ".ToCharArray())) = 0) Then

                                                    Try

                                                        calevt.Text(mthHr.Hour) = vbCrLf & oItem.Body
                                                        Me.Invoke(New ReplaceCalendarEvent(AddressOf ReplaceEvent), New Object() {calevt})
                                                        bModified = True
                                                    Catch
                                                        'assumption is that if string throws exception cont is not repeated/ modified
                                                        'so no need to update. hence just continue (nothing)

                                                    End Try

                                                Else
                                                    'no need to modify

                                                End If
                                            End If
                                        End If

                                    End If
                                End If
                            End If
                        Next
                        ' Any appointment that changed no slot is queued as a new event with its
                        ' body in the slot for its start hour. This covers no event on that day, a
                        ' midnight start, an empty slot, or text already present. For example, a
                        ' 14:30 start puts the body in slot 14.
                        If Not bModified Then
                            Dim tempArr() As String = {"", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ""}
                            tempArr(mthHr.Hour) = oItem.Body
                            Me.Invoke(New AddCalendarEvent(AddressOf AddEvent), New Object() {mthHr, tempArr})

                        End If
                    End If


                End If

                ItemCount += 1

                'update progress
                FrmWait.MinorTask = "Retrieving events for " & oItem.Start.ToString("d", GlobalValues.CurrentEntity.CultureInfo)

                FrmWait.PrbWait.Value = ItemCount * 10
                FrmWait.Refresh()
                FrmWait.BringToFront()

                Console.WriteLine(ItemCount)
                ' Each appointment's COM wrapper is released at once, so Outlook objects don't
                ' pile up until a garbage collection.
                If System.Runtime.InteropServices.Marshal.IsComObject(oItem) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(oItem)
                oItem = Nothing

            Next

            FrmWait.Visible = False

            ' Queued events enter the entity and the tree is redrawn on the UI thread before
            ' Outlook is closed.
            Me.Invoke(New UpdateGlobalCalendarlEventCollection(AddressOf UpdateGlobalCalendarlEventsCollection))
            oNamespace.Logoff()
            oApplication.Quit()
            If System.Runtime.InteropServices.Marshal.IsComObject(oApplication) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(oApplication)
            If System.Runtime.InteropServices.Marshal.IsComObject(oItems) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(oItems)

            'Turn off object variable.
            oApplication = Nothing
            oItems = Nothing
            ' Two collect-and-finalize rounds release COM wrappers that are freed only by
            ' finalizers, so Outlook can exit.
            System.GC.Collect()
            System.GC.WaitForPendingFinalizers()
            System.GC.Collect()
            System.GC.WaitForPendingFinalizers()

            FrmWait.Visible = False
            SyncSuccess = True
        Catch cex As System.Runtime.InteropServices.COMException
            ' An aborted operation leaves StrSyncError as Nothing, so the click handler reports an
            ' abort and not an error.
            If cex.Message.StartsWith("Operation aborted") Then
                FrmWait.Visible = False
                SyncSuccess = False
            Else
                If FrmWait IsNot Nothing Then FrmWait.Visible = False
                StrSyncError = cex.Message
            End If
        Catch ex As System.Exception
            If ex.Message.StartsWith("Operation aborted") Then
                FrmWait.Visible = False
                SyncSuccess = False
            ElseIf Not TypeOf ex Is ThreadAbortException Then
                If FrmWait IsNot Nothing Then FrmWait.Visible = False
                StrSyncError = ex.Message
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Maps an hour number 0 to 24 to a 12-hour time with a leading space and a zero-padded hour,
    ''' for the Outlook filter. 24 wraps to 12:00 AM for a slot ending at the next midnight; any
    ''' other number reaches Case Else and returns Nothing.
    ''' </summary>
    Public Function GetHourOfTheDay(ByVal no As Integer) As String

        Select Case no.ToString
            Case "0"
                Return " 12:00 AM"
            Case "1"
                Return " 01:00 AM"
            Case "2"
                Return " 02:00 AM"
            Case "3"
                Return " 03:00 AM"
            Case "4"
                Return " 04:00 AM"
            Case "5"
                Return " 05:00 AM"
            Case "6"
                Return " 06:00 AM"
            Case "7"
                Return " 07:00 AM"
            Case "8"
                Return " 08:00 AM"
            Case "9"
                Return " 09:00 AM"
            Case "10"
                Return " 10:00 AM"
            Case "11"
                Return " 11:00 AM"
            Case "12"
                Return " 12:00 PM"
            Case "13"
                Return " 01:00 PM"
            Case "14"
                Return " 02:00 PM"
            Case "15"
                Return " 03:00 PM"
            Case "16"
                Return " 04:00 PM"
            Case "17"
                Return " 05:00 PM"
            Case "18"
                Return " 06:00 PM"
            Case "19"
                Return " 07:00 PM"
            Case "20"
                Return " 08:00 PM"
            Case "21"
                Return " 09:00 PM"
            Case "22"
                Return " 10:00 PM"
            Case "23"
                Return " 11:00 PM"
            Case "24"
                Return " 12:00 AM"
            Case Else

        End Select
    End Function

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ' Only a date node carries a CalendarEvent in its tag, so removal needs one of those
        ' selected.
        If trvItems.SelectedNode IsNot Nothing AndAlso trvItems.SelectedNode.Tag IsNot Nothing AndAlso TypeOf trvItems.SelectedNode.Tag Is CalendarEvent Then
            If MessageBox.Show("Are you sure you want to remove the selected calendar event?", "Confirm Remove", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Dim objToRemove As CalendarEvent = DirectCast(trvItems.SelectedNode.Tag, CalendarEvent)
                ' The tree is redrawn and the entity saved only when Remove reports that it
                ' removed the event; either way the snapshot and remembered node are cleared
                ' below.
                If _ObjCurrentClassScopedCalendarlEventCollection.Remove(objToRemove) Then
                    Utilities.ClearControls(grpMain)
                    DrawTree()
                    Mode = FormMode.View
                    grpMain.Enabled = False
                    Controller.SaveCurrentEntity(False)
                End If
            End If
            FormState = Nothing
            SelectedNode = Nothing
        Else
            MessageBox.Show("Please select a valid calendar event.", "No Calendar Event Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
End Class
