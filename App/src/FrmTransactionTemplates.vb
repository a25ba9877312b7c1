' Keeps the current entity's transaction templates in a tree and lets the user view, reschedule,
' rename, remove or open them. DrawTree fills trvItems from
' GlobalValues.CurrentEntity.TemplateCollection and puts each Template in its leaf node's Tag, and
' every tree handler reads that Tag. AfterSelect copies a template into the controls and snapshots
' them in FormState. BeforeSelect, btnSaveTemplate_Click and SaveChanges compare a fresh snapshot
' with FormState to detect edits, then write the name and schedule back and rebuild
' DatesToProcess. The load button turns a template into a new transaction and opens the form that
' matches its type.
#Region " Imports "

Imports Accucal.CoreBusinessLogic

#End Region

Partial Public Class FrmTransactionTemplates
    Inherits System.Windows.Forms.Form

#Region " Constructors "

    ''' <summary>
    ''' InitializeComponent runs after the base constructor, so the designer controls exist before
    ''' the Load handler fills the combo boxes and the tree.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region

#Region " Declarations "

    ''' <summary>
    ''' The snapshot from Utilities.ControlState that AfterSelect and each successful save store. If
    ''' a later snapshot differs from it, the user has edited the template on screen since it was
    ''' shown or saved.
    ''' </summary>
    Dim FormState As String   'hold the hash value of the form control's values

    ''' <summary>
    ''' Backing field of Mode. The Set assigns it only after it has adjusted the controls for the
    ''' new mode.
    ''' </summary>
    Private enuMode As FormMode

    ''' <summary>
    ''' cmdSave_Click sends a save to SaveChanges only while this is not Nothing. The add and cancel
    ''' handlers reset it to Nothing.
    ''' </summary>
    Dim objCurrentTransTemplate As Template 'holds the current template object

#End Region

#Region " Properties "

    ''' <summary>
    ''' Switches the form between entering a new template and browsing. Add hides the save, load,
    ''' exit and remove buttons and disables the tree, so the selection cannot move while fields are
    ''' filled in, then clears and enables grpMain. View shows the buttons and the tree again and
    ''' locks grpMain and pnlFrequency. Any FormMode value other than these two changes no controls
    ''' and is only stored.
    ''' </summary>
    Public Property Mode() As FormMode
        Get
            Return Me.enuMode
        End Get
        Set(ByVal enuValue As FormMode)
            Select Case enuValue
                Case FormMode.Add
                    'in add record mode, buttons are disabled as appropriate
                    btnSave.Visible = False
                    btnLoad.Visible = False
                    btnExit.Visible = False
                    btnRemove.Visible = False
                    trvItems.Enabled = False
                    ' The fields are cleared before grpMain is enabled, so add mode starts empty
                    ' rather than with the last template shown.
                    Utilities.ClearControls(grpMain)
                    grpMain.Enabled = True
                    pnlFrequency.Enabled = True

                Case FormMode.View
                    'in view mode, buttons are disabled as appropriate
                    btnSave.Visible = True
                    btnLoad.Visible = True
                    btnExit.Visible = True
                    btnRemove.Visible = True
                    trvItems.Enabled = True
                    ' In View mode, editing comes back only when AfterSelect enables these panels
                    ' for a node that carries a Template.
                    grpMain.Enabled = False
                    pnlFrequency.Enabled = False
            End Select
            Me.enuMode = enuValue
        End Set
    End Property

#End Region

#Region " Tree Drawing "

    ''' <summary>
    ''' Rebuilds the tree from scratch: one untagged root, then three untagged group nodes for
    ''' general journals, cash payments and cash receipts, each filled by its own pass over the same
    ''' list. A template appears only when its Type matches the group, its DateMarked lies between
    ''' StartOfPeriod and EndOfPeriod inclusive, and it is neither Reversed nor IsProductOfReversal.
    ''' Only leaf nodes get a Tag, which is how the select, save, load and remove handlers tell
    ''' templates from headings.
    ''' </summary>
    Private Sub DrawTree()

        '   Declarations
        Dim arlTransTemplates As ArrayList
        Dim nodTopLevelNode As TreeNode
        Dim nodGeneralJournals As TreeNode
        Dim trnGeneralJournal As Template
        Dim nodCashPayments As TreeNode
        Dim cpCashPayment As Template
        Dim nodCashReceipts As TreeNode
        Dim crCashReceipt As Template
        Dim strTransName As String

        '   Empty treeview
        trvItems.Nodes.Clear()

        '   Add top level node
        nodTopLevelNode = New TreeNode("Transaction Templates")

        '   No tag is added to this node so if user tries to select it, it will not bring up a list
        nodTopLevelNode.Tag = Nothing
        ' Clear above removes every node first, so after each redraw this is the only root and the
        ' old selection is gone.
        trvItems.Nodes.Add(nodTopLevelNode)

        '   Get list of templates
        arlTransTemplates = New ArrayList(GlobalValues.CurrentEntity.TemplateCollection.Items)

        '   ** General Journals **
        '   Add General Journals node
        nodGeneralJournals = New TreeNode("General Journal")

        '   Add Transactions
        For Each trnGeneralJournal In arlTransTemplates
            'For each template
            If trnGeneralJournal.Type = TransactionType.GeneralJournal Then
                ' Both bounds are inclusive. A template marked exactly on StartOfPeriod or on
                ' EndOfPeriod is listed, and one marked a day outside the period is not.
                If trnGeneralJournal.DateMarked >= GlobalValues.CurrentEntity.StartOfPeriod AndAlso trnGeneralJournal.DateMarked <= GlobalValues.CurrentEntity.EndOfPeriod Then
                    strTransName = trnGeneralJournal.Name
                    ' Or evaluates both flags. If either one is set, the empty Then branch runs
                    ' and no node is created for that template.
                    If trnGeneralJournal.Reversed Or trnGeneralJournal.IsProductOfReversal Then 'just for a taste lets not show reversed transactions
                    Else
                        'Create node
                        Dim TmpNode As New TreeNode(strTransName)

                        'Associate Transaction object with node
                        TmpNode.Tag = trnGeneralJournal

                        'Add node to general journals node
                        nodGeneralJournals.Nodes.Add(TmpNode)
                    End If
                End If
            End If
        Next

        'No tag is added to this node so if user tries to select it, it will not bring up a list
        nodGeneralJournals.Tag = Nothing
        ' Group nodes are attached even when no template matched, so all three headings appear on
        ' every redraw.
        nodTopLevelNode.Nodes.Add(nodGeneralJournals)
        nodGeneralJournals.Expand()

        '   ** Cash Payments **
        '   Add Cash Payments node
        nodCashPayments = New TreeNode("Cash Payments")

        '    Add Transactions
        For Each cpCashPayment In arlTransTemplates
            'For each cash payment
            If cpCashPayment.Type = TransactionType.CashPayment Then
                ' This is the same inclusive period filter and reversal exclusion as for general
                ' journals, applied to cash payments.
                If cpCashPayment.DateMarked >= GlobalValues.CurrentEntity.StartOfPeriod AndAlso cpCashPayment.DateMarked <= GlobalValues.CurrentEntity.EndOfPeriod Then
                    strTransName = cpCashPayment.Name
                    If cpCashPayment.Reversed Or cpCashPayment.IsProductOfReversal Then 'just for a taste lets not show reversed transactions
                    Else
                        'Create node
                        Dim TmpNode As New TreeNode(strTransName)

                        'Associate Transaction object with node
                        TmpNode.Tag = cpCashPayment

                        'Add node to Cash Payments node
                        nodCashPayments.Nodes.Add(TmpNode)
                    End If

                End If
            End If
        Next

        'No tag is added to this node so if user tries to select it, it will not bring up a list
        nodCashPayments.Tag = Nothing
        nodTopLevelNode.Nodes.Add(nodCashPayments)
        nodCashPayments.Expand()

        '   ** Cash Receipts **
        '   Add Cash Receipts node
        nodCashReceipts = New TreeNode("Cash Receipt")

        '    Add Transactions
        For Each crCashReceipt In arlTransTemplates
            'For each cash receipt
            If crCashReceipt.Type = TransactionType.CashReceipt Then
                ' This is the same filter again for cash receipts. A template whose Type is none
                ' of the three never appears in the tree.
                If crCashReceipt.DateMarked >= GlobalValues.CurrentEntity.StartOfPeriod AndAlso crCashReceipt.DateMarked <= GlobalValues.CurrentEntity.EndOfPeriod Then
                    strTransName = crCashReceipt.Name

                    If crCashReceipt.Reversed Or crCashReceipt.IsProductOfReversal Then 'just for a taste lets not show reversed transactions
                    Else
                        'Create node
                        Dim TmpNode As New TreeNode(strTransName)

                        'Associate Transaction object with node
                        TmpNode.Tag = crCashReceipt

                        'Add node to Cash Receipts node
                        nodCashReceipts.Nodes.Add(TmpNode)
                    End If

                End If
            End If
        Next

        'No tag is added to this node so if user tries to select it, it will not bring up a list
        nodCashReceipts.Tag = Nothing
        nodTopLevelNode.Nodes.Add(nodCashReceipts)
        nodCashReceipts.Expand()
        ' The root is expanded last, after all three groups are attached, so the tree opens down
        ' to the leaf nodes.
        nodTopLevelNode.Expand()

    End Sub

#End Region

#Region " Form Load and Exit "

    ''' <summary>
    ''' Fills both combo boxes so that index 0 is a placeholder and each index k from 1 up shows the
    ''' name at position k of Enum.GetNames. It then draws the tree and enters View mode.
    ''' AfterSelect sets SelectedIndex from an enum value, and the save code passes SelectedIndex to
    ''' Enum.GetName, so both combo boxes must keep this layout.
    ''' </summary>
    Private Sub FrmTransactionTemplates_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "TransactionTemplates.htm")
        Me.cmbTransType.Items.Clear()
        Me.cmbTransType.Items.Add("-- Select --")
        Me.cmbTransType.Items.AddRange([Enum].GetNames(GetType(TransactionType)))
        ' After AddRange the placeholder sits at 0 and the first enum name at 1. Removing index 1
        ' lets the placeholder take that first name's slot. Example with names A, B, C: the list
        ' becomes placeholder, B, C, so B is at index 1 and C at 2, the same positions they have
        ' in GetNames.
        Me.cmbTransType.Items.RemoveAt(1)
        Me.cmbTransType.SelectedIndex = 0

        cmbFreqPeriod.Items.Clear()
        cmbFreqPeriod.Items.Add("--Select--")
        cmbFreqPeriod.Items.AddRange([Enum].GetNames(GetType(SchedulePeriod)))
        cmbFreqPeriod.Items.RemoveAt(1)
        ' Starting on the placeholder means an untouched period box counts as Frequency Period not
        ' selected in every save check. The DatesToProcess building is also skipped for it.
        cmbFreqPeriod.SelectedIndex = 0

        ' The tree is drawn before Mode is set. View leaves grpMain disabled, so nothing can be
        ' edited until a template node is selected.
        DrawTree()
        Me.Mode = FormMode.View

    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

#End Region

    Private Sub cmdAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'User wants to add a new template
        Mode = FormMode.Add
        objCurrentTransTemplate = Nothing
        Utilities.ClearControls(grpMain)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'User has cancelled adding a template
        Mode = FormMode.View
        grpMain.Enabled = False
        Utilities.ClearControls(grpMain)
        objCurrentTransTemplate = Nothing
    End Sub

#Region "Adding, Saving and Selecting Templates"

    ''' <summary>
    ''' Opens the selected template as a new transaction. A heading node has no Tag and gets the
    ''' not-a-valid-template message, and no selection gets the other message. The template's dates,
    ''' memo, type, reference, journal type, business card, bank account and name are copied onto a
    ''' fresh Transaction. That transaction is handed to the form matching its Type, and a Type
    ''' outside the three cases opens nothing.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        'Takes the template selected and loads the right form with all the information
        If Not trvItems.SelectedNode Is Nothing Then

            'Create a new instance of the template

            If Not trvItems.SelectedNode.Tag Is Nothing Then
                Dim objTemplate As Template, objTransaction As Transaction, li As LineItem, objLineItem As LineItem
                ' DrawTree tags nodes only with Template objects, so any tagged node that reaches
                ' here holds a Template and this cast matches it.
                objTemplate = CType(Me.trvItems.SelectedNode.Tag, Template)
                objTransaction = New Transaction
                objTransaction.DateCreated = objTemplate.DateCreated
                objTransaction.DateMarked = objTemplate.DateMarked

                For Each li In objTemplate.LineItems.Items
                    ' Each line item is rebuilt field by field through the LineItem constructor.
                    ' The transaction's list therefore holds new LineItem objects, not the
                    ' template's own ones.
                    objLineItem = New LineItem(li.AccountNumber, li.Amount, li.LineItemType, li.AssetIDList, li.InvestorID, li.TaxID, li.AutoGeneratedTax, li.AutoGeneratedBankLine)
                    objTransaction.LineItems.Add(objLineItem)
                Next

                objTransaction.Memo = objTemplate.Memo
                objTransaction.Type = objTemplate.Type
                objTransaction.ReferenceNumber = objTemplate.ReferenceNumber
                objTransaction.PaymentReceiptJournalType = objTemplate.PaymentReceiptJournalType
                objTransaction.TemplateName = objTemplate.Name
                objTransaction.BusinessCardID = objTemplate.BusinessCardID
                objTransaction.BankAccountID = objTemplate.BankAccountID
                Select Case objTransaction.Type
                    Case TransactionType.GeneralJournal
                        Dim frmGeneralJournal As New FrmGeneralJournal("")
                        ' Show comes before LoadTransaction, so the new form's Load event has
                        ' already run when LoadTransaction fills in the values. The same order is
                        ' used for all three forms.
                        frmGeneralJournal.Show()
                        frmGeneralJournal.LoadTransaction(objTransaction)
                    Case TransactionType.CashPayment
                        Dim frmCashPayments As New FrmCashPayment("")
                        frmCashPayments.Show()
                        frmCashPayments.LoadTransaction(objTransaction)
                    Case TransactionType.CashReceipt
                        Dim frmCashReceipts As New FrmCashReceipt("")
                        frmCashReceipts.Show()
                        frmCashReceipts.LoadTransaction(objTransaction)
                End Select
            Else
                MessageBox.Show("You have not selected a valid template.", "Select Template", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Else
            MessageBox.Show("You have not selected a template to load.", "Select Template", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' BeforeSelect fires while SelectedNode is still the node being left, so the pending edits
    ''' belong to it. When validation fails, e.Cancel keeps the selection and the entered values.
    ''' When the user answers No, AfterSelect loads the next template over the entered values.
    ''' </summary>
    Private Sub trvItems_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trvItems.BeforeSelect
        'this check is performed to see if the value of the controls have changed
        'if changed, ask user to save the record
        If Not trvItems.SelectedNode Is Nothing Then
            'Only check if it is necessary to save if a leaf node is left
            If Not (trvItems.SelectedNode.Tag Is Nothing) AndAlso TypeOf trvItems.SelectedNode.Tag Is Template Then
                'Save Changes Template 
                Dim bCheckError As Boolean
                ' This flag keeps the date-order checks from running once a missing field has
                ' already been reported.
                bCheckError = False
                ' Edits are found by comparing a fresh ControlState snapshot with the one
                ' AfterSelect took when this template was shown. If the two are equal, there is no
                ' prompt and the selection moves freely.
                If FormState <> Utilities.ControlState(Me) Then
                    If MessageBox.Show("Details of this template have been changed." & ControlChars.CrLf & ControlChars.CrLf & _
                             "Do you wish to save your changes?", "Template Changed", _
                       MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                        'check if start date, end date, frequency num or frequency period not filled (for a scheduled template)
                        Dim msgStart As String = "The following fields have not been entered or selected:" & ControlChars.NewLine & ControlChars.NewLine
                        Dim fieldMissing As String
                        fieldMissing = String.Empty
                        ' Each field check applies only while chkRegularTrans is ticked, so an
                        ' unscheduled template passes whatever the schedule controls hold. All
                        ' missing fields are gathered into one message rather than stopping at the
                        ' first.
                        If chkRegularTrans.Checked AndAlso dteStart.DateValue = Nothing Then fieldMissing += " - Start Date" & ControlChars.NewLine
                        If chkRegularTrans.Checked AndAlso dteEnd.DateValue = Nothing Then fieldMissing += " - End Date" & ControlChars.NewLine
                        ' Val gives 0 for a blank or unreadable box, so it is reported as well as a
                        ' number below 1, which would never step the schedule on.
                        If chkRegularTrans.Checked AndAlso Val(txtFreqNum.Text) < 1 Then fieldMissing += " - Frequency Number" & ControlChars.NewLine
                        ' Index 0 is the placeholder added in Load, so it means no period was
                        ' picked.
                        If chkRegularTrans.Checked AndAlso cmbFreqPeriod.SelectedIndex = 0 Then fieldMissing += " - Frequency Period"

                        If Not fieldMissing.Equals(String.Empty) Then
                            MessageBox.Show(msgStart & fieldMissing, "Fields Not Filled", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            bCheckError = True
                            ' Cancelling the select keeps the current node selected. The user
                            ' stays on this template with the entered values and can correct them.
                            e.Cancel = True
                        End If

                        ' Date order is checked only after every field is present. End before
                        ' start is reported first. Otherwise an end earlier than today's date is
                        ' rejected, and an end equal to today passes. Both failures cancel the
                        ' selection.
                        If Not bCheckError Then
                            'check if end date is after today
                            If chkRegularTrans.Checked AndAlso dteEnd.DateValue < dteStart.DateValue Then
                                msgStart = "End date should not be before start date. Please enter an end date later than the start date."
                                MessageBox.Show(msgStart, "Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                e.Cancel = True
                            ElseIf chkRegularTrans.Checked AndAlso dteEnd.DateValue < DateTime.Now.Date Then
                                msgStart = "Please enter an end date after today and try again."
                                MessageBox.Show(msgStart, "Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                e.Cancel = True
                            Else
                                'End of Validation Check before saving

                                'Save code
                                Dim objSelectedTemplate As Template
                                objSelectedTemplate = CType(trvItems.SelectedNode.Tag, Template)

                                ' Only the in-memory template is changed here. This handler does
                                ' not call Controller.SaveCurrentEntity, so the change reaches the
                                ' entity file on a later entity save.
                                For Each objTemplate As Template In GlobalValues.CurrentEntity.TemplateCollection.Items
                                    ' Templates are matched by Name, not by reference. Exit For
                                    ' below stops at the first match, as in SaveChanges and
                                    ' btnSaveTemplate_Click, so a template later in the collection
                                    ' that bears the new name is not overwritten too.
                                    If objTemplate.Name = objSelectedTemplate.Name Then
                                        ' The name and all four schedule fields are written even
                                        ' when chkRegularTrans is unticked, so an unscheduled
                                        ' template stores whatever the schedule controls show,
                                        ' including blanks.
                                        objTemplate.Name = txtName.Text
                                        objTemplate.ScheduleStart = Me.dteStart.DateValue
                                        objTemplate.ScheduleEnd = Me.dteEnd.DateValue
                                        objTemplate.ScheduleNumber = Val(txtFreqNum.Text)
                                        ' The stored name is what AfterSelect parses back with
                                        ' Enum.Parse. It is also what the Select Case below
                                        ' compares with the literal names Days, Weeks, Months and
                                        ' Quarters.
                                        objTemplate.SchedulePeriod = [Enum].GetName(GetType(SchedulePeriod), cmbFreqPeriod.SelectedIndex)
                                        objTemplate.IsScheduled = chkRegularTrans.Checked
                                        'Fill up ArrayList
                                        If chkRegularTrans.Checked AndAlso cmbFreqPeriod.SelectedIndex > 0 Then
                                            ' The list is rebuilt from the start date on every
                                            ' save, so earlier entries are dropped and the
                                            ' already-processed ones are pruned again below.
                                            objTemplate.DatesToProcess = New ArrayList
                                            Dim currDate As Date = dteStart.DateValue
                                            ' The body runs before the end test, so the start date
                                            ' is always the first entry. The list is built in
                                            ' ascending order. Example, weekly from 1 Mar to 20
                                            ' Mar: 1, 8 and 15 Mar are added, the next step gives
                                            ' 22 Mar, which is past the end, so the loop stops.
                                            ' The step is the period times txtFreqNum, for example
                                            ' every 2 weeks steps 14 days.
                                            Do
                                                ' The loop needs SchedulePeriod to be one of the
                                                ' four names below. For any other name a pass adds
                                                ' nothing and leaves currDate where it was.
                                                Select Case objTemplate.SchedulePeriod
                                                    Case "Days"
                                                        objTemplate.DatesToProcess.Add(currDate)
                                                        ' Days and Weeks step from the previous date. Every
                                                        ' 3 days from the 1st gives the 1st, 4th, 7th and so
                                                        ' on, up to the end date.
                                                        currDate = currDate.AddDays(objTemplate.ScheduleNumber)
                                                    Case "Weeks"
                                                        objTemplate.DatesToProcess.Add(currDate)
                                                        currDate = currDate.AddDays(7 * objTemplate.ScheduleNumber)
                                                    Case "Months"
                                                        objTemplate.DatesToProcess.Add(currDate)
                                                        ' AddMonths clamps to the last valid day, so each
                                                        ' date is counted from the start date, not from the
                                                        ' clamped one. Example: 31 Jan, then 28 Feb in a
                                                        ' non-leap year, then 31 Mar.
                                                        currDate = objTemplate.ScheduleStart.AddMonths(objTemplate.DatesToProcess.Count * objTemplate.ScheduleNumber)
                                                    Case "Quarters"
                                                        objTemplate.DatesToProcess.Add(currDate)
                                                        ' A quarter counts as three months, measured from
                                                        ' the start date like Months. Every 1 quarter from
                                                        ' the 15th of January gives the 15th of January,
                                                        ' April, July and October. The next step, the
                                                        ' following January, is past a year-end end date and
                                                        ' stops the loop.
                                                        currDate = objTemplate.ScheduleStart.AddMonths(objTemplate.DatesToProcess.Count * 3 * objTemplate.ScheduleNumber)
                                                End Select
                                            Loop Until currDate > objTemplate.ScheduleEnd
                                            'Remove previously processed dates (if template updated)
                                            If objTemplate.LastProcessedDate <> Nothing Then
                                                ' Item(0) exists because the generation loop adds
                                                ' the start date on its first pass, before it tests
                                                ' the end.
                                                Dim currSchedule As Date = objTemplate.DatesToProcess.Item(0)
                                                ' Example: dates on the 1st, 8th, 15th and 22nd with
                                                ' LastProcessedDate on the 10th. The 1st and 8th are
                                                ' removed, the 15th comes to the front and ends the
                                                ' loop. If every date is on or before
                                                ' LastProcessedDate, the list empties and Exit Do
                                                ' leaves before Item(0) is read.
                                                Do
                                                    If currSchedule <= objTemplate.LastProcessedDate Then
                                                        objTemplate.DatesToProcess.RemoveAt(0)
                                                    End If
                                                    If objTemplate.DatesToProcess.Count = 0 Then Exit Do
                                                    currSchedule = objTemplate.DatesToProcess.Item(0)
                                                Loop Until currSchedule > objTemplate.LastProcessedDate
                                            End If

                                        Else
                                            ' An unscheduled template, or one with no period
                                            ' picked, keeps no list of dates at all.
                                            objTemplate.DatesToProcess = Nothing
                                        End If
                                        Exit For
                                    End If
                                Next

                            End If
                        End If

                    Else
                        ' Nothing is written back and e.Cancel stays False, so the selection moves
                        ' on.
                        MessageBox.Show("Template has not been saved.", "Template Not Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Copies the newly selected template into the controls, or clears and locks them for a heading
    ''' node. Both paths end by storing a new FormState snapshot. The snapshot is taken last, so the
    ''' values just loaded count as unchanged and only later user edits make BeforeSelect or the
    ''' save buttons see a difference.
    ''' </summary>
    Private Sub trvItems_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvItems.AfterSelect

        If Not (trvItems.SelectedNode.Tag Is Nothing) AndAlso TypeOf trvItems.SelectedNode.Tag Is Template Then
            Dim objSelectedTemplate As Template = CType(trvItems.SelectedNode.Tag, Template)
            grpMain.Enabled = True
            pnlFrequency.Enabled = True
            Dim currentTemplate As Template = CType(trvItems.SelectedNode.Tag, Template)

            Me.txtName.Text = currentTemplate.Name
            ' Type is used directly as the combo index. Load laid out cmbTransType so that index k
            ' shows the name at position k of the enum.
            Me.cmbTransType.SelectedIndex = currentTemplate.Type

            ' A change to Checked raises CheckedChanged, which sets pnlRegDetails.Enabled to match
            ' before the schedule fields are filled.
            chkRegularTrans.Checked = currentTemplate.IsScheduled

            If chkRegularTrans.Checked Then
                dteStart.DateValue = currentTemplate.ScheduleStart
                dteEnd.DateValue = currentTemplate.ScheduleEnd
                txtFreqNum.Text = currentTemplate.ScheduleNumber.ToString
                If currentTemplate.SchedulePeriod <> Nothing Then
                    ' The stored period name is parsed back into the enum and used as the combo
                    ' index. This reverses the Enum.GetName call in the save code.
                    Dim selPeriod As SchedulePeriod = CType([Enum].Parse(GetType(SchedulePeriod), currentTemplate.SchedulePeriod), SchedulePeriod)
                    cmbFreqPeriod.SelectedIndex = selPeriod
                Else
                    cmbFreqPeriod.SelectedIndex = 0
                End If
            Else
                ' An unscheduled template shows blank schedule fields and the period placeholder.
                ' Saving it unchanged writes these blanks back into the template.
                dteStart.DateValue = Nothing
                dteEnd.DateValue = Nothing
                txtFreqNum.Text = Nothing
                cmbFreqPeriod.SelectedIndex = 0
            End If
        Else
            ' Heading nodes have no Tag, so both panels are emptied and disabled. The snapshot
            ' below then records that empty state.
            Utilities.ClearControls(grpMain)
            Utilities.ClearControls(pnlFrequency)
            grpMain.Enabled = False
            pnlFrequency.Enabled = False
        End If

        FormState = Utilities.ControlState(Me)
    End Sub

    ''' <summary>
    ''' If a tagged node is selected and objCurrentTransTemplate is set, SaveChanges handles the
    ''' save with its own prompts. In every other case the entity is written through
    ''' Controller.SaveCurrentEntity(False) and a confirmation is shown. That write also stores
    ''' template edits that BeforeSelect, btnSaveTemplate_Click or btnRemove_Click made only in
    ''' memory.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        'User wants to save the changed template

        If (Not trvItems.SelectedNode Is Nothing) AndAlso (Not trvItems.SelectedNode.Tag Is Nothing) AndAlso (Not objCurrentTransTemplate Is Nothing) Then
            SaveChanges()
            Exit Sub
        Else
            Controller.SaveCurrentEntity(False)
            MessageBox.Show("Entity file has been updated and saved.", "Entity Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If


    End Sub

    Private Function ValidateInformation() As Boolean
        'used to check if some of the fields have been left blank
        Return True

    End Function

    Private Function FillUpItemFromScreen(ByRef ArgsAssetClassObj As AssetClass) As AssetClass
        'this function takes in a data record and loads data from the screen
        'no validation is performed
        Dim objAssetClass As AssetClass

        objAssetClass = ArgsAssetClassObj
        objAssetClass = Nothing
        Return ArgsAssetClassObj

    End Function

    ''' <summary>
    ''' Runs the same validation and write-back as btnSaveTemplate_Click, then redraws and saves the
    ''' entity. When objCurrentTransTemplate is Nothing it only saves the entity and confirms.
    ''' Otherwise it asks for confirmation if the controls differ from FormState and validates the
    ''' schedule fields. On success it updates the first template whose Name matches the selected
    ''' node's template, rebuilds DatesToProcess and refreshes FormState.
    ''' </summary>
    Private Sub SaveChanges()

        If Not objCurrentTransTemplate Is Nothing Then
            'check the values of the form before saving 
            Dim bCheckError As Boolean
            bCheckError = False
            ' An unchanged form skips every prompt and goes straight to the redraw and entity save
            ' after this block.
            If FormState <> Utilities.ControlState(Me) Then
                Dim strMessage As String = "Saving will overwrite the existing template." & ControlChars.CrLf & ControlChars.CrLf & _
                "Are you sure you wish to save?"
                If MessageBox.Show(strMessage, "Save Template", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                    'check if start date, end date, frequency num or frequency period not filled (for a scheduled template)
                    Dim msgStart As String = "The following fields have not been entered or selected:" & ControlChars.NewLine & ControlChars.NewLine
                    Dim fieldMissing As String
                    fieldMissing = String.Empty
                    If chkRegularTrans.Checked AndAlso dteStart.DateValue = Nothing Then fieldMissing += " - Start Date" & ControlChars.NewLine
                    If chkRegularTrans.Checked AndAlso dteEnd.DateValue = Nothing Then fieldMissing += " - End Date" & ControlChars.NewLine
                    If chkRegularTrans.Checked AndAlso Val(txtFreqNum.Text) < 1 Then fieldMissing += " - Frequency Number" & ControlChars.NewLine
                    If chkRegularTrans.Checked AndAlso cmbFreqPeriod.SelectedIndex = 0 Then fieldMissing += " - Frequency Period"

                    If Not fieldMissing.Equals(String.Empty) Then
                        ' Unlike the BeforeSelect version, a failed check here only shows the
                        ' message, because there is no selection change to cancel.
                        fieldMissing += ControlChars.CrLf & ControlChars.CrLf & "Please enter the fields above and try again."
                        MessageBox.Show(msgStart & fieldMissing, "Fields Not Filled", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        bCheckError = True
                    End If

                    ' The date-order checks mirror BeforeSelect: end before start first, then end
                    ' before today. An end equal to today's date passes.
                    If Not bCheckError Then
                        'check if end date is after today
                        If chkRegularTrans.Checked AndAlso dteEnd.DateValue < dteStart.DateValue Then
                            msgStart = "End date should not be before start date. Please enter an end date later than the start date."
                            MessageBox.Show(msgStart, "Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ElseIf chkRegularTrans.Checked AndAlso dteEnd.DateValue < DateTime.Now.Date Then
                            msgStart = "Please enter an end date after today and try again."
                            MessageBox.Show(msgStart, "Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Else
                            'End of Validation Check before saving

                            'Save code
                            Dim objSelectedTemplate As Template
                            objSelectedTemplate = CType(trvItems.SelectedNode.Tag, Template)

                            For Each objTemplate As Template In GlobalValues.CurrentEntity.TemplateCollection.Items
                                ' The first template with a matching Name wins, because Exit For
                                ' below stops the search after it is updated.
                                If objTemplate.Name = objSelectedTemplate.Name Then
                                    objTemplate.Name = txtName.Text
                                    objTemplate.ScheduleStart = Me.dteStart.DateValue
                                    objTemplate.ScheduleEnd = Me.dteEnd.DateValue
                                    objTemplate.ScheduleNumber = Val(txtFreqNum.Text)
                                    objTemplate.SchedulePeriod = [Enum].GetName(GetType(SchedulePeriod), cmbFreqPeriod.SelectedIndex)
                                    objTemplate.IsScheduled = chkRegularTrans.Checked
                                    'Fill up ArrayList
                                    If chkRegularTrans.Checked AndAlso cmbFreqPeriod.SelectedIndex > 0 Then
                                        objTemplate.DatesToProcess = New ArrayList
                                        Dim currDate As Date = dteStart.DateValue
                                        Do
                                            Select Case objTemplate.SchedulePeriod
                                                Case "Days"
                                                    objTemplate.DatesToProcess.Add(currDate)
                                                    currDate = currDate.AddDays(objTemplate.ScheduleNumber)
                                                Case "Weeks"
                                                    objTemplate.DatesToProcess.Add(currDate)
                                                    currDate = currDate.AddDays(7 * objTemplate.ScheduleNumber)
                                                Case "Months"
                                                    objTemplate.DatesToProcess.Add(currDate)
                                                    ' Months are counted from the start date times the
                                                    ' number of dates already added. Every 2 months from
                                                    ' the 31st of January: count 1 gives the 31st of
                                                    ' March, count 2 gives the 31st of May.
                                                    currDate = objTemplate.ScheduleStart.AddMonths(objTemplate.DatesToProcess.Count * objTemplate.ScheduleNumber)
                                                Case "Quarters"
                                                    objTemplate.DatesToProcess.Add(currDate)
                                                    ' Each quarter step is 3 months times
                                                    ' ScheduleNumber, so a number of 2 gives dates six
                                                    ' months apart.
                                                    currDate = objTemplate.ScheduleStart.AddMonths(objTemplate.DatesToProcess.Count * 3 * objTemplate.ScheduleNumber)
                                            End Select
                                        Loop Until currDate > objTemplate.ScheduleEnd
                                        'Remove previously processed dates (if template updated)
                                        If objTemplate.LastProcessedDate <> Nothing Then
                                            Dim currSchedule As Date = objTemplate.DatesToProcess.Item(0)
                                            ' If LastProcessedDate is earlier than the first
                                            ' generated date, the first pass removes nothing,
                                            ' finds Item(0) already later, and the loop ends with
                                            ' the list intact.
                                            Do
                                                If currSchedule <= objTemplate.LastProcessedDate Then
                                                    objTemplate.DatesToProcess.RemoveAt(0)
                                                End If
                                                If objTemplate.DatesToProcess.Count = 0 Then Exit Do
                                                currSchedule = objTemplate.DatesToProcess.Item(0)
                                            Loop Until currSchedule > objTemplate.LastProcessedDate
                                        End If
                                    Else
                                        objTemplate.DatesToProcess = Nothing
                                    End If
                                    ' Refreshing the snapshot makes the saved values the new
                                    ' baseline, so leaving this node afterwards does not prompt
                                    ' again.
                                    FormState = Utilities.ControlState(Me)
                                    Exit For
                                End If
                            Next

                        End If

                    End If
                End If
            End If
            ' These steps run whether or not the edits were applied. The fields are cleared and
            ' the tree is rebuilt from the collection, so a renamed template shows its new name.
            ' Then View mode is restored and the entity is written out.
            Utilities.ClearControls(grpMain)
            DrawTree()
            Me.Mode = FormMode.View
            Controller.SaveCurrentEntity(False)
        Else
            Controller.SaveCurrentEntity(False)
            MessageBox.Show("Entity file has been updated and saved.", "Save", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Removes the selected template from the entity's collection after the user answers Yes.
    ''' Matching uses Equals against the node's Tag rather than the Name comparison the save code
    ''' uses. This handler does not call Controller.SaveCurrentEntity, so the removal reaches the
    ''' file on the next entity save.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        'Allow a user to permanently remove a template
        'Check to see whether item selected is not a module or level node

        If (Not trvItems.SelectedNode Is Nothing) AndAlso (Not trvItems.SelectedNode.Tag Is Nothing) Then
            If MessageBox.Show("Are you sure you wish to permanently remove this template?", "Remove Template", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Dim selTemplate As Template = CType(trvItems.SelectedNode.Tag, Template)
                For Each temp As Template In GlobalValues.CurrentEntity.TemplateCollection.Items
                    If temp.Equals(selTemplate) Then
                        GlobalValues.CurrentEntity.TemplateCollection.Remove(temp)
                        ' Exit For comes straight after Remove, so Items is not enumerated any
                        ' further once it has changed.
                        Exit For
                    End If
                Next
                Utilities.ClearControls(grpMain)
                ' The tree is rebuilt so the removed template's node disappears. Clearing the tree
                ' also drops the selection, and the fields were emptied just above.
                DrawTree()
                Me.Mode = FormMode.View

            End If
        Else
            MessageBox.Show("Please select a template and try again.", "Select Template", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Every branch, including the placeholder at index 0 and any other index, hides all three
    ''' groups: grpJournals, grpPayments and grpReceipts.
    ''' </summary>
    Private Sub cmbTransType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTransType.SelectedIndexChanged
        'set form components dependent on TransType
        Select Case cmbTransType.SelectedIndex
            Case TransactionType.GeneralJournal
                grpJournals.Visible = False
                grpPayments.Visible = False
                grpReceipts.Visible = False
            Case TransactionType.CashPayment
                grpPayments.Visible = False
                grpJournals.Visible = False
                grpReceipts.Visible = False
            Case TransactionType.CashReceipt
                grpReceipts.Visible = False
                grpJournals.Visible = False
                grpPayments.Visible = False
            Case Else
                grpJournals.Visible = False
                grpPayments.Visible = False
                grpReceipts.Visible = False
        End Select
    End Sub

    Private Sub btnAddTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'add template to entity file
        'name must be entered and selected transaction type must not be null
        If txtName.Text <> Nothing Then
            If cmbTransType.SelectedIndex <> 0 Then

            Else 'transaction type is null
                MessageBox.Show("Please select a transaction type.", "Select Transaction Type", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Else 'name is empty
            MessageBox.Show("Please enter a name for this template.", "Enter Template Name", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' pnlRegDetails follows the box, so the schedule fields can be edited only on a scheduled
    ''' template. The save checks likewise ignore those fields when the box is unticked.
    ''' </summary>
    Private Sub chkRegularTrans_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRegularTrans.CheckedChanged
        'enable/disable subgroupbox subsequently
        If chkRegularTrans.Checked Then
            pnlRegDetails.Enabled = True
        Else
            pnlRegDetails.Enabled = False
        End If
    End Sub

    Private Sub cmbFreqPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFreqPeriod.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Saves the on-screen edits into the selected template without moving the selection. A heading
    ''' node, no node, no change since FormState was taken, and a No answer each get their own
    ''' message. The template is changed in memory only: this handler neither calls
    ''' Controller.SaveCurrentEntity nor redraws the tree.
    ''' </summary>
    Private Sub btnSaveTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveTemplate.Click

        'Save code
        If (Not trvItems.SelectedNode Is Nothing) AndAlso (Not trvItems.SelectedNode.Tag Is Nothing) AndAlso (TypeOf trvItems.SelectedNode.Tag Is Template) Then
            'check the values of the form before saving 
            Dim bCheckError As Boolean
            bCheckError = False
            ' The comparison is with the snapshot from the last AfterSelect or save, so edits made
            ' and then undone by hand count as no change.
            If FormState <> Utilities.ControlState(Me) Then
                Dim strMessage As String = "Saving will overwrite the existing template." & ControlChars.CrLf & ControlChars.CrLf & _
                "Are you sure you wish to save?"
                If MessageBox.Show(strMessage, "Save Template", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                    'check if start date, end date, frequency num or frequency period not filled (for a scheduled template)
                    Dim msgStart As String = "The following fields have not been entered or selected:" & ControlChars.NewLine & ControlChars.NewLine
                    Dim fieldMissing As String
                    fieldMissing = String.Empty
                    If chkRegularTrans.Checked AndAlso dteStart.DateValue = Nothing Then fieldMissing += " - Start Date" & ControlChars.NewLine
                    If chkRegularTrans.Checked AndAlso dteEnd.DateValue = Nothing Then fieldMissing += " - End Date" & ControlChars.NewLine
                    If chkRegularTrans.Checked AndAlso Val(txtFreqNum.Text) < 1 Then fieldMissing += " - Frequency Number" & ControlChars.NewLine
                    If chkRegularTrans.Checked AndAlso cmbFreqPeriod.SelectedIndex = 0 Then fieldMissing += " - Frequency Period"

                    ' Missing fields stop the save with one combined message. The date checks
                    ' below then never run.
                    If Not fieldMissing.Equals(String.Empty) Then
                        fieldMissing += ControlChars.CrLf & ControlChars.CrLf & "Please enter the fields above and try again."
                        MessageBox.Show(msgStart & fieldMissing, "Fields Not Filled", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        bCheckError = True
                    End If

                    If Not bCheckError Then
                        'check if end date is after today
                        If chkRegularTrans.Checked AndAlso dteEnd.DateValue < dteStart.DateValue Then
                            msgStart = "End date should not be before start date. Please enter an end date later than the start date."
                            MessageBox.Show(msgStart, "Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ElseIf chkRegularTrans.Checked AndAlso dteEnd.DateValue < DateTime.Now.Date Then
                            msgStart = "Please enter an end date after today and try again."
                            MessageBox.Show(msgStart, "Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Else
                            'End of Validation Check before saving

                            'Save code
                            Dim objSelectedTemplate As Template
                            objSelectedTemplate = CType(trvItems.SelectedNode.Tag, Template)

                            ' The template is found by the Name of the node's template, read
                            ' before txtName.Text replaces it. A rename is therefore matched under
                            ' the old name.
                            For Each objTemplate As Template In GlobalValues.CurrentEntity.TemplateCollection.Items
                                If objTemplate.Name = objSelectedTemplate.Name Then
                                    objTemplate.Name = txtName.Text
                                    objTemplate.ScheduleStart = Me.dteStart.DateValue
                                    objTemplate.ScheduleEnd = Me.dteEnd.DateValue
                                    objTemplate.ScheduleNumber = Val(txtFreqNum.Text)
                                    objTemplate.SchedulePeriod = [Enum].GetName(GetType(SchedulePeriod), cmbFreqPeriod.SelectedIndex)
                                    objTemplate.IsScheduled = chkRegularTrans.Checked
                                    'Fill up ArrayList
                                    If chkRegularTrans.Checked AndAlso cmbFreqPeriod.SelectedIndex > 0 Then
                                        objTemplate.DatesToProcess = New ArrayList
                                        Dim currDate As Date = dteStart.DateValue
                                        Do
                                            Select Case objTemplate.SchedulePeriod
                                                Case "Days"
                                                    objTemplate.DatesToProcess.Add(currDate)
                                                    ' Every 3 days from the 1st gives the 1st, 4th, 7th
                                                    ' and so on, each date counted from the one before.
                                                    currDate = currDate.AddDays(objTemplate.ScheduleNumber)
                                                Case "Weeks"
                                                    objTemplate.DatesToProcess.Add(currDate)
                                                    currDate = currDate.AddDays(7 * objTemplate.ScheduleNumber)
                                                Case "Months"
                                                    objTemplate.DatesToProcess.Add(currDate)
                                                    currDate = objTemplate.ScheduleStart.AddMonths(objTemplate.DatesToProcess.Count * objTemplate.ScheduleNumber)
                                                Case "Quarters"
                                                    objTemplate.DatesToProcess.Add(currDate)
                                                    currDate = objTemplate.ScheduleStart.AddMonths(objTemplate.DatesToProcess.Count * 3 * objTemplate.ScheduleNumber)
                                            End Select
                                        Loop Until currDate > objTemplate.ScheduleEnd
                                        'Remove previously processed dates (if template updated)
                                        If objTemplate.LastProcessedDate <> Nothing Then
                                            Dim currSchedule As Date = objTemplate.DatesToProcess.Item(0)
                                            Do
                                                If currSchedule <= objTemplate.LastProcessedDate Then
                                                    objTemplate.DatesToProcess.RemoveAt(0)
                                                End If
                                                If objTemplate.DatesToProcess.Count = 0 Then Exit Do
                                                currSchedule = objTemplate.DatesToProcess.Item(0)
                                            Loop Until currSchedule > objTemplate.LastProcessedDate
                                        End If
                                    Else
                                        objTemplate.DatesToProcess = Nothing
                                    End If
                                    FormState = Utilities.ControlState(Me)
                                    ' FormState was retaken just before this message, so pressing
                                    ' save again straight away reports no change.
                                    MessageBox.Show("Template Successfully Saved.", "Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    Exit For
                                End If
                            Next

                        End If
                    End If

                Else
                    MessageBox.Show("Template has not been saved.", "Template Not Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If
            Else 'no change
                ' Reached when the controls match FormState, for example straight after selecting
                ' a template or after a successful save.
                MessageBox.Show("No changes have been made to template.", "No Change", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            'hidden system tree items selected
        ElseIf Not trvItems.SelectedNode Is Nothing Then
            ' Heading nodes can be selected but carry no Tag, so selecting one and saving lands
            ' here.
            MessageBox.Show("Please select a valid template and try again.", "Invalid Template Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else 'no template selected
            MessageBox.Show("Please select a template and try again.", "Template Not Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Calls DataController.ScheduledTransactions on the type itself with no arguments, so no
    ''' template or tree selection from this form is passed to it.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'checks for recurring templates and executes them
        Dim objController As New DataController
        DataController.ScheduledTransactions()
    End Sub
End Class
