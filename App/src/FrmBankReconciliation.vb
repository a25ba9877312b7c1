' Lets the user create, view, edit and delete bank reconciliations for the current entity's bank
' accounts. Past reconciliations are listed in a tree, and candidate ledger line items appear as
' row controls in a panel. Show Items filters the entity's transaction line items by date range,
' the bank's GL account and the reconciled and reversal options. The user then ticks rows by hand
' or by importing a bank statement CSV, while a difference box compares a ledger figure for the
' account with the statement balance. Saving turns every panel row into a ReconciliationLine keyed
' by line item ID and owner transaction ID, and writes each row's tick back to its LineItem. A
' FormState snapshot of grpMain, taken when a record is shown, is compared with the live controls
' before leaving that record, and Mode switches the buttons, tree and group between viewing and
' adding.
Imports System.IO

Public Class FrmBankReconciliation
    ''' <summary>
    ''' Backing field for Mode; it is written only after the setter has rearranged the controls.
    ''' </summary>
    Dim enuMode As FormMode
    ''' <summary>
    ''' Holds the collection's Items list as last read by DrawTree; it is refreshed on every redraw.
    ''' </summary>
    Dim _ArrayListBankReconColl As ArrayList
    ''' <summary>
    ''' Snapshot string of grpMain from ControlState, taken when a record is shown or an add begins.
    ''' Nothing means no record is open for editing, so the dirty checks are skipped.
    ''' </summary>
    Dim StrFormState As String
    ''' <summary>
    ''' Tree node of the record being edited. Cancelling a navigation prompt uses it to put the
    ''' selection back.
    ''' </summary>
    Dim NdSelectedNode As TreeNode
    ''' <summary>
    ''' Reconciliation currently shown. SaveChanges uses its ID to fetch the stored instance to
    ''' update, and it is set back to Nothing whenever a new tree node is selected.
    ''' </summary>
    Dim ObjReconcilation As Reconciliation


    Public Property SelectedBankReconcilation() As Reconciliation
        Get
            Return ObjReconcilation
        End Get
        Set(ByVal value As Reconciliation)
            ObjReconcilation = value
        End Set
    End Property

    Public Property SelectedNode() As TreeNode
        Get
            Return NdSelectedNode
        End Get
        Set(ByVal Value As TreeNode)
            NdSelectedNode = Value
        End Set
    End Property
    ''' <summary>
    ''' Every handler that leaves a record compares this value with a fresh ControlState(grpMain),
    ''' and SaveChanges clears it only once the details have validated. Callers therefore treat a
    ''' non-Nothing value after SaveChanges as a failed save.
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
    ''' DrawTree runs before Mode is set so the tree is filled before View mode enables it. Mode's
    ''' View branch then disables grpMain until a reconciliation is picked.
    ''' </summary>
    Private Sub FrmBankReconciliationes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CascadeHelp(Me, "BankReconciliation.htm")
        Me.DrawTree()
        Me.Mode = FormMode.View
        Me.LoadControlsData()
    End Sub

    ''' <summary>
    ''' Fills the account combo only when the entity has accounts. Because each account is selected
    ''' as it is added, the loop ends with the last account selected. The statement date always
    ''' defaults to today, without a time part.
    ''' </summary>
    Private Sub LoadControlsData()
        Me.CbxBankAccounts.SelectedItem = "--Select--"
        With GlobalValues.CurrentEntity.BankAccountCollection
            If .Items.Count > 0 Then
                CbxBankAccounts.Items.Clear()
                For Each Acct As BankAccount In .Items
                    CbxBankAccounts.Items.Add(Acct)
                    CbxBankAccounts.SelectedItem = Acct
                Next
                CbxBankAccounts.Refresh()
            End If
        End With
        Me.DCBankStmtDate.DateValue = Date.Now.Date
    End Sub
    ''' <summary>
    ''' Only Add and View change the controls; any other value is just stored. Add empties grpMain
    ''' and the line item panel and locks the tree, so a new reconciliation starts blank and the
    ''' user cannot navigate away mid-entry. View unlocks the tree and disables grpMain until a node
    ''' is selected.
    ''' </summary>
    Public Property Mode() As FormMode
        Set(ByVal Value As FormMode)
            Select Case Value
                Case FormMode.Add
                    Me.btnAdd.Visible = True
                    Me.btnCancel.Visible = True
                    Me.btnAddNew.Visible = False
                    Me.btnExit.Visible = False
                    Me.btnSave.Visible = False
                    Me.btnRemove.Visible = False
                    Me.trvItems.Enabled = False
                    ClearControls(Me.grpMain)
                    Me.PnlLineItems.Controls.Clear()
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
        Get
            Return enuMode
        End Get
    End Property

    ''' <summary>
    ''' Rebuilds the tree from scratch: one root node with no Tag, and one child per reconciliation
    ''' in collection order. The child text reads statement date, account name and account number
    ''' joined by " : ". Each child's Tag carries its Reconciliation, which is how the selection
    ''' handler and FindNodeByTag map a node back to its record. Redrawing discards the old node
    ''' objects, so a saved TreeNode reference no longer belongs to the tree afterwards.
    ''' </summary>
    Private Sub DrawTree()
        trvItems.Nodes.Clear()
        Dim NdParentNode As New TreeNode("Past Bank Reconciliations")
        _ArrayListBankReconColl = GlobalValues.CurrentEntity.BankReconciliationCollection.Items
        For Each BankReconciliation As Reconciliation In _ArrayListBankReconColl
            Dim newNode As New TreeNode(Utilities.FormatDateAsString(BankReconciliation.BankDate) & " : " & BankReconciliation.BankAccount.Name & " : " & BankReconciliation.BankAccount.AccountNumber)
            newNode.Tag = BankReconciliation
            NdParentNode.Nodes.Add(newNode)
        Next
        Me.trvItems.Nodes.Add(NdParentNode)
        Me.trvItems.ExpandAll()
    End Sub

#Region "Buttons"

    ''' <summary>
    ''' Uses the same unsaved-changes check as the other navigation buttons. Yes saves with
    ''' AfterSelect detached so the tree redraw cannot re-enter the selection prompt, and a failed
    ''' save keeps the form open. No drops the edits and Cancel keeps the form open.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        If Not Me.FormState Is Nothing Then
            If Not Me.FormState.Equals(ControlState(grpMain)) Then
                Dim MyDlgResult As DialogResult
                ' The record has been changed. Show the 3 button message box.
                MyDlgResult = MessageBox.Show("The contents of this record has been changed." & ControlChars.CrLf & "Do you wish to save changes?", "Save?", _
                                MessageBoxButtons.YesNoCancel, _
                                MessageBoxIcon.Warning)
                ' Process the response.
                If MyDlgResult = DialogResult.Yes Then
                    ' The Yes button was selected by the user. Save the data. 
                    RemoveHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    Me.SaveChanges()
                    AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    If Not Me.FormState Is Nothing Then Exit Sub
                ElseIf MyDlgResult = DialogResult.No Then
                    ' The No button was selected by the user. Do not update.
                    ' Carry on. Data will be lost.
                    Me.FormState = Nothing
                ElseIf MyDlgResult = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If
        ' Close the form to get on with other things.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Before switching to Add mode, runs the unsaved-changes prompt on whatever record is open.
    ''' The snapshot is taken after Mode has blanked grpMain, so a new entry counts as changed only
    ''' once the user types something.
    ''' </summary>
    Private Sub cmdAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        If Not Me.FormState Is Nothing Then
            If Not Me.FormState.Equals(ControlState(grpMain)) Then

                Dim MyDlgResult As DialogResult
                ' The record has been changed. Show the 3 button message box.
                MyDlgResult = MessageBox.Show("The contents of this record has been changed." & ControlChars.CrLf & "Do you wish to save changes?", "Save?", _
                                MessageBoxButtons.YesNoCancel, _
                                MessageBoxIcon.Warning)
                ' Process the response.
                If MyDlgResult = DialogResult.Yes Then
                    ' The Yes button was selected by the user. Save the data.
                    RemoveHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    Me.SaveChanges()
                    AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    If Not Me.FormState Is Nothing Then Exit Sub
                ElseIf MyDlgResult = DialogResult.No Then
                    ' The No button was selected by the user. Do not update.
                    ' Carry on. Data will be lost.
                    Me.FormState = Nothing
                ElseIf MyDlgResult = DialogResult.Cancel Then
                    Exit Sub
                End If

            End If
        End If

        Me.Mode = FormMode.Add
        Me.FormState = ControlState(grpMain)
        SelectedNode = Nothing
    End Sub

    ''' <summary>
    ''' Drops the entry in progress without saving and returns to View mode with no record open, so
    ''' later navigation does not prompt.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ClearControls(grpMain)
        Me.PnlLineItems.Controls.Clear()
        Me.Mode = FormMode.View
        Me.grpMain.Enabled = False
        Me.FormState = Nothing
        Me.SelectedNode = Nothing
    End Sub

    ''' <summary>
    ''' Creates a new reconciliation from the header controls and the panel rows. Every row in the
    ''' panel, ticked or not, becomes a ReconciliationLine, while each row's tick is copied onto its
    ''' LineItem's Reconciled flag. After the entity is saved the form returns to View with a
    ''' redrawn tree.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim tempLineItem As LineItem
        If ValidateInformation() Then

            'Make sure a line item has been selected
            If CheckSelected() = False Then
                ' Answering No returns before FormState is cleared, so the form stays in Add mode
                ' with the entry intact.
                If MessageBox.Show("You have not selected any items to reconcile." & ControlChars.CrLf & ControlChars.CrLf & "Do you still wish to add this reconciliation?", "Reconciliation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Return
            End If

            ' Add a new Reconciliation to the Collection
            Dim BankReconciliation As New Reconciliation(Me.DCBankStmtDate.DateValue, Me.CurBxBnkStmtBalance.DecimalValue, CType(Me.CbxBankAccounts.SelectedItem, BankAccount), Me.DCStartDate.DateValue, Me.DCEndDate.DateValue)
            'Add Line items to the collection

            For Each LnItem As UclTransactionLineItem In Me.PnlLineItems.Controls
                ' Each row's Tag holds the LineItem that AddLnItemToPanel gave it, so the change
                ' applies to the entity's own line item.
                tempLineItem = CType(LnItem.Tag, LineItem)
                tempLineItem.Reconciled = LnItem.ChkBxReconciled.Checked
                Dim ReconLine As New ReconciliationLine
                With ReconLine
                    .LineItemId = tempLineItem.ID
                    .TransactionId = tempLineItem.OwnerTransactionID
                    BankReconciliation.ReconciliationItemsList.Add(ReconLine)
                End With
            Next

            ' Attachments are copied onto the new object before it joins the collection and the
            ' entity file is written.
            Me.AttachmentsControl1.AttachItems(BankReconciliation)
            GlobalValues.CurrentEntity.BankReconciliationCollection.Add(BankReconciliation)
            Controller.SaveCurrentEntity(False)
            ClearControls(grpMain)
            Me.PnlLineItems.Controls.Clear()
            Me.grpMain.Enabled = False

            'reset the tree items
            Mode = FormMode.View

            Me.DrawTree()
        End If
        ' Runs whether or not validation passed, so a rejected entry is left on screen without a
        ' snapshot.
        Me.FormState = Nothing
        SelectedNode = Nothing
    End Sub

    ''' <summary>
    ''' Returns True on the first ticked row. It returns False for an empty panel as well as for a
    ''' panel with nothing ticked.
    ''' </summary>
    Private Function CheckSelected() As Boolean
        For Each LnItem As UclTransactionLineItem In Me.PnlLineItems.Controls
            If LnItem.ChkBxReconciled.Checked = True Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' First checks whether the previously open record has unsaved edits. A successful Yes save
    ''' redraws the tree, so the node that was clicked is found again by its Tag and selected while
    ''' the handler is detached. Control then falls through and shows that node below. On Cancel, or
    ''' on a failed save, the old node is reselected with the handler detached so the prompt does
    ''' not repeat.
    ''' </summary>
    Private Sub trvItems_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvItems.AfterSelect
        If Not Me.FormState Is Nothing Then
            ' and the Form remains in an edit state (ie. the data has changed/user is editing data)
            If Not Me.FormState.Equals(ControlState(grpMain)) Then
                Dim MyDlgResult As DialogResult
                MyDlgResult = MessageBox.Show("The contents of this record has been changed." & ControlChars.CrLf & "Do you wish to save changes?", "Save?", _
                                               MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                If MyDlgResult = DialogResult.Yes Then
                    RemoveHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    Me.SaveChanges()
                    If Not Me.FormState Is Nothing Then
                        ' The save did not go through, so the edited reconciliation stays selected.
                        If Not Me.SelectedNode Is Nothing Then Me.trvItems.SelectedNode = Me.SelectedNode
                        AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                        Exit Sub
                    End If
                    ' The save redraws the tree, so the clicked reconciliation is selected again to be shown below.
                    If Not e.Node.Tag Is Nothing Then Me.trvItems.SelectedNode = Utilities.FindNodeByTag(Me.trvItems.Nodes, e.Node.Tag)
                    AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                ElseIf MyDlgResult = DialogResult.No Then
                    Me.FormState = Nothing
                ElseIf MyDlgResult = DialogResult.Cancel Then
                    ' Do not select the new node
                    If Not Me.SelectedNode Is Nothing Then
                        RemoveHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                        Me.trvItems.SelectedNode = Me.SelectedNode
                        AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    End If
                    Exit Sub
                End If
            End If
        End If

        'clear the panel
        Me.PnlLineItems.Controls.Clear()
        Me.SelectedBankReconcilation = Nothing
        ' 1 only when the selected node's Tag is a Reconciliation; the root node and an empty
        ' selection both give 0.
        Dim NodeType As Integer = If(Not trvItems.SelectedNode Is Nothing, If(trvItems.SelectedNode.Tag Is Nothing, 0, If(TypeOf trvItems.SelectedNode.Tag Is Reconciliation, 1, 0)), 0)

        If NodeType = 1 Then
            Me.grpMain.Enabled = True
            Me.ShowBankReconciliation(CType(Me.trvItems.SelectedNode.Tag, Reconciliation))
            ' The snapshot is taken after ShowBankReconciliation has filled the controls, so a
            ' freshly shown record compares as unchanged.
            Me.FormState = ControlState(grpMain)
            Me.SelectedNode = Me.trvItems.SelectedNode
            Me.SelectedBankReconcilation = CType(Me.trvItems.SelectedNode.Tag, Reconciliation)

        Else
            ClearControls(Me.grpMain)
            Me.grpMain.Enabled = False
            Me.FormState = Nothing
            Me.SelectedNode = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Loads a stored reconciliation into the controls and rebuilds its panel rows from the saved
    ''' ReconciliationLines.
    ''' </summary>
    Private Sub ShowBankReconciliation(ByVal argBankReconciliation As Reconciliation)
        Dim BankReconciliation As Reconciliation = argBankReconciliation

        Dim BlnListed As Boolean = False
        ' Accounts are matched by their ToString text rather than by reference. If the account is
        ' not among the combo's items, the combo is set to the placeholder.
        For Each Accnt As BankAccount In Me.CbxBankAccounts.Items
            If Accnt.ToString.Equals(BankReconciliation.BankAccount.ToString) Then
                BlnListed = True
                Exit For
            End If
        Next

        If BlnListed = True Then
            Me.CbxBankAccounts.SelectedItem = BankReconciliation.BankAccount
        Else
            Me.CbxBankAccounts.SelectedItem = "--Select--"
        End If
        Me.DCStartDate.DateValue = BankReconciliation.StartDate
        Me.DCEndDate.DateValue = BankReconciliation.EndDate
        Me.DCBankStmtDate.DateValue = BankReconciliation.BankDate
        Me.CurBxBnkStmtBalance.DecimalValue = BankReconciliation.BankAmount

        ' The ledger-side figure comes from the BankAccount's default property indexed by the
        ' statement date. The difference calculation uses it as the starting balance.
        If Me.CbxBankAccounts.SelectedItem IsNot Nothing AndAlso Me.CbxBankAccounts.SelectedItem.GetType.Equals(GetType(BankAccount)) Then Me.CurBxManageInvestBnkStmtBalance.DecimalValue = CType(Me.CbxBankAccounts.SelectedItem, BankAccount)(Me.DCBankStmtDate.DateValue)

        ' Flattens every line item of every transaction in the entity. Each saved
        ' ReconciliationLine is then looked up by both line ID and owner transaction ID.
        Dim LnItmColl As New ArrayList
        For Each tran As Transaction In GlobalValues.CurrentEntity.TransactionCollection.Items
            For Each lnItm As LineItem In tran.LineItems.Items
                LnItmColl.Add(lnItm)
            Next
        Next

        ' Rows are added in the order of the saved list. Only the first matching line item is
        ' used, and a saved line with no match adds no row.
        For Each ReconLineItem As ReconciliationLine In BankReconciliation.ReconciliationItemsList
            For Each LineItm As LineItem In LnItmColl
                If LineItm.ID.Equals(ReconLineItem.LineItemId) AndAlso LineItm.OwnerTransactionID.Equals(ReconLineItem.TransactionId) Then
                    AddLnItemToPanel(LineItm)
                    Exit For
                End If
            Next
        Next
        ' The difference uses the same formula as when the statement balance is edited, once the
        ' panel rows are in place.
        Me.CurBxBnkStmtBalance_TextChanged(Nothing, Nothing)
        ' Clears the previous record's link before linking this one, so its attachments do not
        ' carry over.
        Me.AttachmentsControl1.ClearLinkedObject()
        Me.AttachmentsControl1.SetLinkedObject(argBankReconciliation)
        BankReconciliation = Nothing
    End Sub

    ''' <summary>
    ''' With a tree node selected, saves the open record, and a failed validation keeps it open.
    ''' With no node selected, it writes the entity file directly and confirms. If the root node is
    ''' selected, SaveChanges finds no reconciliation to update and just clears the open record.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If Not Me.trvItems.SelectedNode Is Nothing Then
            Me.SaveChanges()
            If Not Me.FormState Is Nothing Then Exit Sub
        Else
            Controller.SaveCurrentEntity(False)
            MessageBox.Show("Entity file has been updated and saved.", "Save", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Me.FormState = Nothing
        SelectedNode = Nothing

    End Sub


#End Region

#Region "Utilities"

    ''' <summary>
    ''' Checks run in a fixed order, and only the first failure is reported. A date counts as
    ''' missing when it equals the default Date value. Each date is checked only for being set; the
    ''' start and end dates are not compared with each other.
    ''' </summary>
    Private Function ValidateInformation() As Boolean
        'Check Bank Account Supplied
        If Me.CbxBankAccounts.SelectedItem Is Nothing OrElse Not TypeOf Me.CbxBankAccounts.SelectedItem Is BankAccount Then
            MessageBox.Show("Please choose a valid bank account.", "Invalid Bank Account", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        If Me.DCEndDate.DateValue = Nothing Then
            MessageBox.Show("Please enter an end date for transactions to be listed.", "Invalid Date Supplied", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        If Me.DCStartDate.DateValue = Nothing Then
            MessageBox.Show("Please enter a start date for transactions to be listed.", "Invalid Date Supplied", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        If Me.DCBankStmtDate.DateValue = Nothing Then
            MessageBox.Show("Please enter a valid Bank Statement Date for transactions to be listed.", "Invalid Date Supplied", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Updates the stored reconciliation that matches SelectedBankReconcilation's ID. Its line list
    ''' is rebuilt from every panel row, each row's tick is written to its LineItem, and its
    ''' attachments are replaced with those in the attachments control. The header fields are then
    ''' copied over. The entity file is written even when no stored match is found. With no
    ''' reconciliation shown, nothing is changed and the open record is simply closed.
    ''' </summary>
    Private Sub SaveChanges(Optional ByVal BlnDrawTree As Boolean = True)
        'call the validate function; a failed check keeps the snapshot, so the caller stays on the record
        If Not Me.ValidateInformation() Then Exit Sub
        If Not Me.SelectedBankReconcilation Is Nothing Then
            ' The stored instance is fetched by ID so the entity's copy receives the edits.
            Dim ReconcillationAdded As Reconciliation = CType(GlobalValues.CurrentEntity.BankReconciliationCollection.GetObjectById(Me.SelectedBankReconcilation.ID), Reconciliation)
            If Not ReconcillationAdded Is Nothing Then
                ReconcillationAdded.ReconciliationItemsList.Clear()
                Dim tempLineItem As LineItem
                For Each LnItem As UclTransactionLineItem In Me.PnlLineItems.Controls
                    tempLineItem = CType(LnItem.Tag, LineItem)
                    tempLineItem.Reconciled = LnItem.ChkBxReconciled.Checked
                    Dim ReconLine As New ReconciliationLine
                    With ReconLine
                        .LineItemId = tempLineItem.ID
                        .TransactionId = tempLineItem.OwnerTransactionID
                        ReconcillationAdded.ReconciliationItemsList.Add(ReconLine)
                    End With
                Next

                'This little bit of code should re-set all the attachments & remove those deleted by the user
                ReconcillationAdded.Attachments.Clear()
                Me.AttachmentsControl1.AttachItems(ReconcillationAdded)
                ' Update Reconciliation with Form Details
                ReconcillationAdded.BankAmount = Me.CurBxBnkStmtBalance.DecimalValue
                ReconcillationAdded.BankDate = Me.DCBankStmtDate.DateValue
                ReconcillationAdded.StartDate = Me.DCStartDate.DateValue
                ReconcillationAdded.EndDate = Me.DCEndDate.DateValue
                ReconcillationAdded.BankAccount = CType(Me.CbxBankAccounts.SelectedItem, BankAccount)

                ' Clear the Form
                ClearControls(grpMain)
                ' When BlnDrawTree is True, which is the default, the tree is redrawn and the form
                ' returns to View mode.
                If BlnDrawTree Then
                    DrawTree()
                    Mode = FormMode.View
                End If
            End If

            ' save current entity
            Controller.SaveCurrentEntity(False)
        End If
        ' Clearing the snapshot is what tells callers the save went through.
        Me.FormState = Nothing
        SelectedNode = Nothing
    End Sub


    ''' <summary>
    ''' Lists candidate rows for the chosen account and period. The panel is emptied only after a
    ''' statement date is found, so later validation failures leave it empty. Transactions are
    ''' sorted ascending by date, so rows appear in date order. A line qualifies when its owner's
    ''' date lies between the start and end dates inclusive and its account number equals the bank
    ''' account's GL account number. For example, with the end date set to a month's last day, a
    ''' line dated that day is listed.
    ''' </summary>
    Private Sub BttnShowItems_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BttnShowItems.Click
        Dim SBankStatementDate As Boolean = Not Me.DCBankStmtDate.DateValue.Equals(Nothing)
        If SBankStatementDate Then
            Dim SStartDate As Date = DCStartDate.DateValue
            Dim SEndDate As Date = DCEndDate.DateValue
            Dim SShowUnReconciledItems As Boolean = ChBxshowUnReconciled.Checked
            Dim SShowReversalTransacs As Boolean = ChBxshowReversalTransacs.Checked

            Me.PnlLineItems.Controls.Clear()
            If Not SStartDate.Equals(Nothing) Then
                If Not SEndDate.Equals(Nothing) Then
                    ' CbxBankAccounts
                    If Not Me.CbxBankAccounts.SelectedItem Is Nothing AndAlso Me.CbxBankAccounts.SelectedItem.GetType.Equals(GetType(BankAccount)) Then
                        ' Refreshes the ledger-side figure for the statement date before the rows
                        ' are listed.
                        Me.CurBxManageInvestBnkStmtBalance.DecimalValue = CType(Me.CbxBankAccounts.SelectedItem, BankAccount)(Me.DCBankStmtDate.DateValue)
                        Dim LnItmColl As ArrayList = New ArrayList
                        Dim TrsnColl As New ArrayList(GlobalValues.CurrentEntity.TransactionCollection(False).ToArray)
                        TrsnColl.Sort(New TransactionsByDateAscending)

                        For Each tran As Transaction In TrsnColl
                            For Each lnItm As LineItem In tran.LineItems.Items
                                LnItmColl.Add(lnItm)
                            Next
                        Next
                        Dim LnItmDay As Integer
                        LnItmDay = 4 'monetary
                        For Each LineItm As LineItem In LnItmColl
                            If SStartDate <= LineItm.Owner.DateMarked AndAlso SEndDate >= LineItm.Owner.DateMarked AndAlso LineItm.AccountNumber.Equals(CType(Me.CbxBankAccounts.SelectedItem, BankAccount).GLAccountNumber) Then
                                Dim CurrTran As Transaction = CType(GlobalValues.CurrentEntity.TransactionCollection.GetObjectById(LineItm.OwnerTransactionID), Transaction)
                                ' With the unreconciled option on, lines already marked Reconciled
                                ' are skipped. With the reversal option off, lines whose
                                ' transaction was reversed or came from a reversal are skipped as
                                ' well.
                                If SShowUnReconciledItems Then
                                    If Not LineItm.Reconciled Then
                                        If SShowReversalTransacs Then
                                            AddLnItemToPanel(LineItm)
                                        Else
                                            If Not (CurrTran.Reversed OrElse CurrTran.IsProductOfReversal) Then AddLnItemToPanel(LineItm)
                                        End If
                                    End If
                                Else
                                    If SShowReversalTransacs Then
                                        AddLnItemToPanel(LineItm)
                                    Else
                                        If Not (CurrTran.Reversed OrElse CurrTran.IsProductOfReversal) Then AddLnItemToPanel(LineItm)
                                    End If
                                End If
                            End If
                        Next

                    Else
                        MessageBox.Show("Please choose a valid bank account.", "Invalid Bank Account", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Else
                    MessageBox.Show("Please enter an end date for transactions to be listed.", "Invalid Date Supplied", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                MessageBox.Show("Please enter a start date for transactions to be listed from.", "Invalid Date Supplied", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            MessageBox.Show("Please enter a valid Bank Statement Date for transactions to be listed .", "Invalid Date Supplied", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' Calls each row's checked-changed handler directly, as if its box had just changed, once
        ' all rows are in place. This also runs after a validation message, on whatever rows
        ' remain.
        For Each ln As UclTransactionLineItem In Me.PnlLineItems.Controls
            ln.ChkBxReconciled_CheckedChanged(Nothing, Nothing)
        Next
    End Sub

    ''' <summary>
    ''' Builds one row control for a line item. Credit amounts go in CR and debit amounts in DR,
    ''' formatted to 2 decimals; any other line type leaves both empty. Rows stack 24 pixels apart
    ''' using the current row count, so the third row (count 2) sits at y = 48. Rows added at even
    ''' counts, 0, 2, 4 and so on, get the ControlLight background, which stripes the list.
    ''' </summary>
    Private Sub AddLnItemToPanel(ByRef LnItem As LineItem)
        Dim newLnItmCntrl As New UclTransactionLineItem
        newLnItmCntrl.ReconDate = LnItem.Owner.DateMarked
        newLnItmCntrl.Description = LnItem.Owner.Memo.Trim
        newLnItmCntrl.Reconciled = LnItem.Reconciled
        newLnItmCntrl.OwnerForm = Me
        If LnItem.LineItemType = LineItemType.Credit Then
            newLnItmCntrl.CR = Utilities.FormatAsLocalCurrency(LnItem.Amount, 2)
        ElseIf LnItem.LineItemType = LineItemType.Debit Then
            newLnItmCntrl.DR = Utilities.FormatAsLocalCurrency(LnItem.Amount, 2)
        End If

        ' The Tag links the row back to its LineItem. Adding a reconciliation, saving, and the CSV
        ' import all read it from here.
        newLnItmCntrl.Tag = LnItem
        newLnItmCntrl.Location = New Drawing.Point(4, PnlLineItems.Controls.Count * 24)
        If (PnlLineItems.Controls.Count Mod 2) = 0 Then newLnItmCntrl.BackColor = SystemColors.ControlLight
        Me.PnlLineItems.Controls.Add(newLnItmCntrl)
    End Sub

    ''' <summary>
    ''' Difference = ledger balance - unticked cash in + unticked cash out - statement balance. For
    ''' example, a ledger balance of 1,000.00 with 200.00 in and 50.00 out still unticked, against a
    ''' statement showing 850.00, gives 1,000 - 200 + 50 - 850 = 0. It is recalculated when the
    ''' statement balance text changes and when a saved reconciliation is shown.
    ''' </summary>
    Private Sub CurBxBnkStmtBalance_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CurBxBnkStmtBalance.TextChanged
        ' Update DIfference
        Dim SumOfSlctdLnIts As Decimal
        ' Only unticked rows count. DR text is checked first, so a row with both DR and CR set
        ' contributes only its DR, and a row with neither contributes nothing. The texts are
        ' parsed with CDec, so they must read as decimals under the current culture.
        For Each ln As UclTransactionLineItem In Me.PnlLineItems.Controls
            If Not ln.ChkBxReconciled.Checked Then
                If Not ln.DR.Equals("") Then
                    SumOfSlctdLnIts -= CDec(ln.DR)
                ElseIf Not ln.CR.Equals("") Then
                    SumOfSlctdLnIts += CDec(ln.CR)
                End If
            End If
        Next
        Me.CurBxDifference.DecimalValue = Me.CurBxManageInvestBnkStmtBalance.DecimalValue + SumOfSlctdLnIts - CurBxBnkStmtBalance.DecimalValue

    End Sub


    ''' <summary>
    ''' Deletes the selected reconciliation after confirmation. Every entity line item that the
    ''' reconciliation references, matched on line ID and owner transaction, is first set back to
    ''' not Reconciled, so the item shows again under the unreconciled filter. The root node or an
    ''' empty selection gives the error message instead.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        Dim NodeType As Integer = If(Not trvItems.SelectedNode Is Nothing, If(TypeOf trvItems.SelectedNode.Tag Is Reconciliation, 1, 0), 0)
        If NodeType = 1 Then
            Dim Question As String = "Are you sure you wish to remove this bank reconciliation?"
            If MessageBox.Show(Question, "Remove Bank Reconciliation", MessageBoxButtons.YesNo, _
             MessageBoxIcon.Question) = DialogResult.Yes Then
                Dim LnItmColl As New ArrayList
                For Each tran As Transaction In GlobalValues.CurrentEntity.TransactionCollection.Items
                    For Each lnItm As LineItem In tran.LineItems.Items
                        LnItmColl.Add(lnItm)
                    Next
                Next
                ' The stored instance is fetched by the node's ID, so the object removed from the
                ' collection is the entity's own copy.
                Dim SelectedReconcilation As Reconciliation = CType(GlobalValues.CurrentEntity.BankReconciliationCollection.GetObjectById(CType(Me.trvItems.SelectedNode.Tag, Reconciliation).ID), Reconciliation)
                For Each RecLnItm As ReconciliationLine In SelectedReconcilation.ReconciliationItemsList
                    For Each LnItm As LineItem In LnItmColl
                        ' Matched on line ID and owner transaction, so only the saved entry is unticked.
                        If LnItm.ID.Equals(RecLnItm.LineItemId) AndAlso LnItm.OwnerTransactionID.Equals(RecLnItm.TransactionId) Then
                            LnItm.Reconciled = False
                        End If
                    Next
                Next
                GlobalValues.CurrentEntity.BankReconciliationCollection.Remove(SelectedReconcilation)
                ClearControls(Me.grpMain)
                Me.grpMain.Enabled = False
                'reset the tree items
                Mode = FormMode.View
                Me.DrawTree()
            End If
        Else
            MessageBox.Show("Please select a reconciliation to remove and try again.", "Select Reconciliation", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Me.FormState = Nothing
        SelectedNode = Nothing
    End Sub

    ''' <summary>
    ''' Runs the unsaved-changes prompt, then empties the panel and opens the cash payment form
    ''' modally. Rows listed before the new payment are not left on screen, so Show Items has to be
    ''' run again to include it.
    ''' </summary>
    Private Sub BttnEnterCashPayments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BttnEnterCashPayments.Click
        If Not Me.FormState Is Nothing Then
            If Not Me.FormState.Equals(ControlState(grpMain)) Then

                Dim MyDlgResult As DialogResult
                ' The record has been changed. Show the 3 button message box.
                MyDlgResult = MessageBox.Show("The contents of this record has been changed." & ControlChars.CrLf & "Do you wish to save changes?", "Save?", _
                                MessageBoxButtons.YesNoCancel, _
                                MessageBoxIcon.Warning)
                ' Process the response.
                If MyDlgResult = DialogResult.Yes Then
                    ' The Yes button was selected by the user. Save the data.
                    RemoveHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    Me.SaveChanges()
                    AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    If Not Me.FormState Is Nothing Then Exit Sub
                ElseIf MyDlgResult = DialogResult.No Then
                    ' The No button was selected by the user. Do not update.
                    ' Carry on. Data will be lost.
                    Me.FormState = Nothing
                ElseIf MyDlgResult = DialogResult.Cancel Then
                    Exit Sub
                End If

            End If
        End If
        Me.PnlLineItems.Controls.Clear()
        Dim CashPaymentForm As New FrmCashPayment("")
        CashPaymentForm.ShowDialog()
    End Sub


    ''' <summary>
    ''' Works like the cash payment button, but opens the cash receipt form instead.
    ''' </summary>
    Private Sub BttnEnterCashReceipt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BttnEnterCashReceipt.Click
        If Not Me.FormState Is Nothing Then
            If Not Me.FormState.Equals(ControlState(grpMain)) Then
                Dim MyDlgResult As DialogResult
                ' The record has been changed. Show the 3 button message box.
                MyDlgResult = MessageBox.Show("The contents of this record has been changed." & ControlChars.CrLf & "Do you wish to save changes?", "Save?", _
                                MessageBoxButtons.YesNoCancel, _
                                MessageBoxIcon.Warning)
                ' Process the response.
                If MyDlgResult = DialogResult.Yes Then
                    ' The Yes button was selected by the user. Save the data.
                    RemoveHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    Me.SaveChanges()
                    AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    If Not Me.FormState Is Nothing Then Exit Sub
                ElseIf MyDlgResult = DialogResult.No Then
                    ' The No button was selected by the user. Do not update.
                    ' Carry on. Data will be lost.
                    Me.FormState = Nothing
                ElseIf MyDlgResult = DialogResult.Cancel Then
                    Exit Sub
                End If

            End If
        End If
        Me.PnlLineItems.Controls.Clear()
        Dim CashReceiptForm As New FrmCashReceipt("")
        CashReceiptForm.ShowDialog()
    End Sub


    ''' <summary>
    ''' Ticks panel rows that match lines of a bank statement CSV. Each line holds a date, cash in
    ''' and cash out, and has no header. A line matches a row when the owner transaction's date
    ''' equals the statement date and the amount matches: Credit against cash out, Debit against
    ''' cash in. For example, a line with cash in 0 and cash out 120.50 ticks an unticked Credit row
    ''' of 120.50 on that date. Statement lines that tick nothing are reported together at the end.
    ''' </summary>
    Private Sub btnUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpload.Click

        ' Date, Cash In, Cash Out
        If Me.PnlLineItems.Controls.Count < 1 OrElse Not Me.PnlLineItems.Enabled Then
            MessageBox.Show("Please fill in period for which you wish to match your bank statement and click [Show Items] before continuing, and try again.", "Select Time Period", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim CmnDlgStatement As New OpenFileDialog
        Dim FileToReconcile As String
        Dim atleastOneMatchedItem As Boolean = False
        Dim PromptResponse As DialogResult = DialogResult.None

        CmnDlgStatement.InitialDirectory = "C:\"
        CmnDlgStatement.Title = "Please select a .csv file to import"
        CmnDlgStatement.Filter = "CSV Files(*.csv)|*.csv"

        If CmnDlgStatement.ShowDialog = Windows.Forms.DialogResult.OK Then
            FileToReconcile = CmnDlgStatement.FileName
        Else : FileToReconcile = Nothing
        End If

        ' Cancelling the dialog leaves FileToReconcile as Nothing, so nothing is read.
        If FileToReconcile <> Nothing Then
            Dim NoMatchesStr As String = String.Empty
            ' The Using block closes the file even when a bad line ends the import early.
            Using sr As New StreamReader(FileToReconcile)
            While sr.Peek >= 0
                'set the following variables to false
                atleastOneMatchedItem = False
                PromptResponse = DialogResult.None

                'declare attributes
                Dim StatementLine As String
                Dim StDate As Date
                Dim StCashIn As Decimal
                Dim StCashOut As Decimal
                'ensure that the values are split and stored in the correct data format
                Try
                    'Read the next line of text
                    StatementLine = sr.ReadLine()
                    ' now split the string
                    Dim Values() As String = StatementLine.Split(","c)
                    'store the type appropriate variables
                    StDate = CDate(Values(0))
                    ' A blank line, a non-date first field such as a header, or fewer than three
                    ' fields raises here. The whole import then stops, keeping ticks already made
                    ' but skipping the unmatched report.
                    StCashIn = CDec(Values(1))
                    StCashOut = CDec(Values(2))

                Catch ex As Exception
                    MessageBox.Show("The .csv file you selected is not in the correct format. Please check the format and try again." & ControlChars.CrLf & "Alternatively, please visit the help manual for more information or contact Manage Invest support.", "Import", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    Exit Sub
                End Try

                'Now add all the line items which are already in the current entity file to array list to reconcile
                Dim LnItmColl As New ArrayList
                For Each tran As Transaction In GlobalValues.CurrentEntity.TransactionCollection.Items
                    For Each lnItm As LineItem In tran.LineItems.Items
                        LnItmColl.Add(lnItm)
                    Next
                Next
                'now go through each of the transaction line items which have been added and compare them to all the items in the collection loaded from the entity file.
                Dim TransactiondLnItmCntrl As UclTransactionLineItem
                Dim EntityFileLineItm As LineItem
                Dim FoundDate As Date

                ' For each row, the inner loop finds the entity line item equal to the row's
                ' LineItem with the same owner transaction. Exit For ends that search and moves on
                ' to the next row.
                For Each TransactiondLnItmCntrl In Me.PnlLineItems.Controls
                    'Convert the item to the lineitem class
                    Dim UILnItm As LineItem = CType(TransactiondLnItmCntrl.Tag, LineItem)
                    'should belong to the same owner transaction
                    ' loop through all line items loaded from the entity file
                    For Each EntityFileLineItm In LnItmColl
                        If EntityFileLineItm.Equals(UILnItm) AndAlso EntityFileLineItm.OwnerTransactionID.Equals(UILnItm.OwnerTransactionID) Then
                            'get the owner transaction of the line item
                            Dim OwnerTransaction As Transaction = CType(GlobalValues.CurrentEntity.TransactionCollection.GetObjectById(UILnItm.OwnerTransactionID), Transaction)
                            FoundDate = OwnerTransaction.DateMarked
                            ' Date.Equals compares the full value, so a time part on either side
                            ' prevents a match.
                            If FoundDate.Equals(StDate) Then

                                Select Case EntityFileLineItm.LineItemType
                                    Case LineItemType.Credit  ' Cash Out
                                        If EntityFileLineItm.Amount.Equals(StCashOut) Then
                                            ' Rows ticked already, by hand, by an earlier CSV line
                                            ' or earlier in this one, are passed over.
                                            If TransactiondLnItmCntrl.ChkBxReconciled.Checked Then
                                                Exit For
                                            ElseIf atleastOneMatchedItem AndAlso Not TransactiondLnItmCntrl.ChkBxReconciled.Checked AndAlso PromptResponse = DialogResult.None Then
                                                Dim PmptMsg As String = "Duplicate Line Items with the same values and dates have been detected." & _
                                                    ControlChars.CrLf & ControlChars.CrLf
                                                PmptMsg &= "Details of this line item are:" & _
                                                    ControlChars.CrLf
                                                PmptMsg &= "Date: " & CStr(OwnerTransaction.DateMarked) & _
                                                    ControlChars.CrLf
                                                PmptMsg &= "Credit Amount: " & _
                                                    CStr(EntityFileLineItm.Amount) & _
                                                    ControlChars.CrLf & ControlChars.CrLf
                                                PmptMsg &= "Do you wish to reconcile these duplicate line items also?"
                                                PromptResponse = MessageBox.Show(PmptMsg, "Duplicate Line Items Found", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                                                If PromptResponse = DialogResult.Yes Then
                                                    TransactiondLnItmCntrl.ChkBxReconciled.Checked = True
                                                    Exit For
                                                Else
                                                    Exit For
                                                End If
                                            ElseIf PromptResponse = DialogResult.No Then
                                                Exit For
                                            Else
                                                TransactiondLnItmCntrl.ChkBxReconciled.Checked = True
                                                atleastOneMatchedItem = True
                                                Exit For
                                            End If
                                        End If
                                    ' Debit lines are matched against the Cash In column,
                                    ' mirroring the Credit branch above.
                                    Case LineItemType.Debit  ' Cash In
                                        If EntityFileLineItm.Amount.Equals(StCashIn) Then
                                            If TransactiondLnItmCntrl.ChkBxReconciled.Checked Then
                                                Exit For
                                            ElseIf atleastOneMatchedItem AndAlso Not TransactiondLnItmCntrl.ChkBxReconciled.Checked AndAlso PromptResponse = DialogResult.None Then
                                                Dim PmptMsg As String = "Duplicate Line Items with the same values and dates have been detected." & _
                                                ControlChars.CrLf & ControlChars.CrLf
                                                PmptMsg &= "Details of this line item are:" & _
                                                    ControlChars.CrLf
                                                PmptMsg &= "Date: " & CStr(OwnerTransaction.DateMarked) & _
                                                    ControlChars.CrLf
                                                PmptMsg &= "Debit Amount: " & _
                                                    CStr(EntityFileLineItm.Amount) & _
                                                    ControlChars.CrLf & ControlChars.CrLf
                                                PmptMsg &= "Do you wish to reconcile these duplicate line items also?"
                                                PromptResponse = MessageBox.Show(PmptMsg, "Duplicate Line Items Found", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                                                If PromptResponse = DialogResult.Yes Then
                                                    TransactiondLnItmCntrl.ChkBxReconciled.Checked = True
                                                    Exit For
                                                Else
                                                    Exit For
                                                End If
                                            ElseIf PromptResponse = DialogResult.No Then
                                                Exit For
                                            Else
                                                TransactiondLnItmCntrl.ChkBxReconciled.Checked = True
                                                atleastOneMatchedItem = True
                                                Exit For
                                            End If
                                        End If
                                End Select
                            End If
                        End If
                    Next
                Next
                ' The flag is set only by the unprompted first match. A statement line whose
                ' matching rows were all ticked earlier is therefore reported here too, which the
                ' message's "already reconciled" wording covers.
                If Not atleastOneMatchedItem Then
                    'build the string list of line items which couldn't be found on the pending reconciliation
                    If NoMatchesStr.Equals(String.Empty) Then NoMatchesStr = ("The following line items in your bank statement .csv file " & _
                        "were not found or have already been reconciled previously: " & _
                        ControlChars.CrLf & ControlChars.CrLf)
                    NoMatchesStr &= ("Date: " & CStr(StDate) _
                                    & " Cash In: " & CStr(StCashIn) _
                                    & " Cash Out: " & CStr(StCashOut) & _
                                    ControlChars.CrLf)
                End If
            End While
            End Using
            'Check if there are any items which weren't reconciled
            If Not NoMatchesStr.Equals(String.Empty) Then MessageBox.Show(NoMatchesStr, "Unmatched Line Items", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
#End Region

End Class
