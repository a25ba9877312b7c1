' Drives the cash receipt form. A tree lists the current entity's cash receipt transactions for
' the accounting period, and selecting one loads its header and lines into grpMain, while a
' CashReceiptController builds, validates and processes the lines. The form switches between View
' mode, where a loaded receipt can be edited, saved or reversed, and Add mode, where a new receipt
' is entered and processed. Dirty tracking rests on FormState, a snapshot of the grpMain controls
' taken after a record is loaded. Every navigation handler compares that snapshot with a fresh one
' and offers to save, and a FormState still set after SaveChanges tells the caller the save did
' not complete. Edits that SaveChanges judges significantly different are saved by processing a
' new transaction and reversing the original, while dividend or distribution receipts go to
' FrmDividend and only their descriptive fields are edited here.
#Region " Imports "
Imports System.Data.SqlClient
Imports System.Collections
Imports PELDARIO.ManageInvest.Common.Logger
#End Region

Partial Public Class FrmCashReceipt

#Region " Private Variables "
    ''' <summary>
    ''' Backing value for Mode. It is read through Mode so that the button and panel layout set by
    ''' its setter matches the stored value.
    ''' </summary>
    Public enuMode As FormMode
    ''' <summary>
    ''' Transaction currently loaded for editing, set at the end of ShowTransaction or
    ''' LoadTransaction and compared with the controller's rebuilt transaction in SaveChanges.
    ''' Nothing means no record is loaded, and Save then only writes the entity file.
    ''' </summary>
    Dim objCurrentReceipt As Transaction

    ''' <summary>
    ''' Owns the receipt lines in pnlLines. A new instance is created whenever the lines are rebuilt
    ''' or a new receipt is started, so lines from a previous receipt do not carry over.
    ''' </summary>
    Private objController As CashReceiptController
    Private strTemplateName As String
    Private strTransIDToLoad As String = ""
#End Region


#Region " New "
    ''' <summary>
    ''' An empty argTransID opens the form with nothing selected; a transaction ID opens it on that
    ''' receipt once Load runs.
    ''' </summary>
    Sub New(Optional ByVal argTransID As String = "")
        MyBase.New()
        InitializeComponent()
        Utilities.SetToLocal(Me)
        ' Created after InitializeComponent because the controller is handed this form, whose
        ' controls must already exist.
        objController = New CashReceiptController(Me)
        strTransIDToLoad = argTransID
    End Sub
#End Region


#Region " Form State "

    ''' <summary>
    ''' Node whose transaction was last loaded into grpMain. AfterSelect uses it to put the
    ''' selection back when the user cancels leaving an edited record, or when a save does not go
    ''' through.
    ''' </summary>
    Public Property SelectedNode() As System.Windows.Forms.TreeNode
        Get
            Return NdSelectedNode
        End Get
        Set(ByVal Value As System.Windows.Forms.TreeNode)
            NdSelectedNode = Value
        End Set
    End Property
    Private NdSelectedNode As TreeNode

    ''' <summary>
    ''' Snapshot string of the grpMain controls taken right after a record is loaded; Nothing turns
    ''' the unsaved-changes prompt off. Handlers compare it with Utilities.ControlState(grpMain), so
    ''' any control whose value differs from the snapshot counts as an edit.
    ''' </summary>
    Public Property FormState() As String
        Get
            Return StrFormState
        End Get
        Set(ByVal Value As String)
            StrFormState = Value
        End Set
    End Property
    Private StrFormState As String

    ''' <summary>
    ''' Template name of the transaction last shown or loaded, Nothing when the transaction has
    ''' none.
    ''' </summary>
    Public Property TemplateName() As String
        Get
            Return strTemplateName
        End Get
        Set(ByVal Value As String)
            strTemplateName = Value
        End Set
    End Property

#End Region


#Region " Private Functions "

#Region " FrmCashReceipt_Load "
    ''' <summary>
    ''' Fills the type and bank account lists, puts the form in View mode and builds the tree. If
    ''' the form was opened for a specific transaction, it then selects that transaction.
    ''' </summary>
    Private Sub FrmCashReceipt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objRCBankAccount As BankAccount
        Dim NdNode As TreeNode
        Utilities.CascadeHelp(Me, "Receipts.htm")
        If strTransIDToLoad.Trim.Length > 0 Then
            Me.chkIncludeReversalsAndAutoGen.Checked = True
        End If

        objController.Setup(2)
        cmbReceiptType.Items.Clear()
        cmbReceiptType.Items.Add("-- Select --")
        ' Index 0 is the '-- Select --' placeholder, so the entity's receipt types start at index
        ' 1. The type handler treats index 0 as no type and disables taxes.
        cmbReceiptType.Items.AddRange(GlobalValues.CurrentEntity.ReceiptTypes.ToArray)
        cmbReceiptType.SelectedIndex = 0
        cmbBankAccount.Items.Clear()
        ' If several accounts are primary, the last one in the collection ends up selected; if
        ' none is, no account is preselected.
        For Each objRCBankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
            cmbBankAccount.Items.Add(objRCBankAccount)
            If objRCBankAccount.IsPrimary = True Then
                cmbBankAccount.SelectedItem = objRCBankAccount
            End If
        Next
        Me.objController.DisableTaxes()
        ' View mode locks grpMain and enables the tree until a receipt is selected or Add New is
        ' clicked.
        Mode = FormMode.View
        ' The tree is built through cmbSort_SelectedIndexChanged, which calls DrawTree when this
        ' assignment changes the index. The lookup below needs the root node that DrawTree adds.
        Me.cmbSort.SelectedIndex = 0

        If strTransIDToLoad.Trim.Length > 0 Then
            ' Only direct children of the root are searched, and the match is on the transaction
            ' ID. Setting SelectedNode raises AfterSelect, which loads the receipt through
            ' ShowTransaction; if no node matches, nothing is selected.
            For Each NdNode In trvCashReceipts.Nodes(0).Nodes
                If TypeOf (NdNode.Tag) Is Transaction AndAlso DirectCast(NdNode.Tag, Transaction).ID.Equals(Me.strTransIDToLoad) Then
                    trvCashReceipts.SelectedNode = NdNode
                    Exit Sub
                End If
            Next
        End If
    End Sub
#End Region

    ''' <summary>
    ''' View shows the navigation buttons and locks grpMain. Add hides them, disables the tree so
    ''' the selection cannot change mid-entry, and clears and unlocks grpMain. Any other value
    ''' leaves the layout as it is but is still stored.
    ''' </summary>
    Public Property Mode() As FormMode
        Get
            Mode = enuMode
        End Get
        Set(ByVal Value As FormMode)
            Select Case Value
                Case FormMode.View
                    btnProcess.Visible = False
                    btnCancel.Visible = False
                    chkSaveTemplate.Visible = False
                    btnAddNew.Visible = True
                    btnSave.Visible = True
                    btnExit.Visible = True
                    btnReverse.Visible = True
                    trvCashReceipts.Enabled = True
                    Label1.Visible = True
                    txtReceiptID.Visible = True
                    ' ShowTransaction unlocks grpMain right after setting View, so a loaded
                    ' receipt stays editable while the tree is usable.
                    grpMain.Enabled = False
                Case FormMode.Add
                    btnProcess.Visible = True
                    btnCancel.Visible = True
                    chkSaveTemplate.Visible = True
                    btnAddNew.Visible = False
                    btnExit.Visible = False
                    btnSave.Visible = False
                    btnReverse.Visible = False
                    trvCashReceipts.Enabled = False
                    Label1.Visible = False
                    txtReceiptID.Visible = False
                    ' The fields are cleared on every switch to Add, so callers that prefill
                    ' fields, such as LoadTransaction, must set Mode first.
                    Utilities.ClearControls(grpMain)
                    grpMain.Enabled = True
            End Select
            enuMode = Value
        End Set
    End Property

#Region " DrawTree "
    ''' <summary>
    ''' Rebuilds the whole tree from the entity's transaction collection on each call, so the
    ''' previous selection is lost. Only cash receipts dated within the period, both bounds
    ''' included, appear under a single 'Cash Receipts' root, which is then expanded.
    ''' </summary>
    Private Sub DrawTree()
        Dim NdNode As TreeNode
        Dim NdAdd As TreeNode
        Dim NdAddReversal As TreeNode
        Dim objTrans As Transaction
        Dim strTextToAdd As String

        Me.trvCashReceipts.Nodes.Clear()

        NdNode = New TreeNode("Cash Receipts")
        ' The copy is sorted, so the order of the entity's collection is left untouched.
        Dim TransactionList As New ArrayList(GlobalValues.CurrentEntity.TransactionCollection.Items)

        ' The match is on the exact item text of cmbSort; any other text keeps the collection
        ' order.
        Select Case cmbSort.SelectedItem
            Case "Date (ascending)"
                TransactionList.Sort(New TransactionsByDateAscending)
            Case "Date (descending)"
                TransactionList.Sort(New TransactionsByDateDescending)
            Case "ID"
                TransactionList.Sort(New TransactionsByID)
            Case "Total Amount (desceding)"
                TransactionList.Sort(New TransactionsByAmountDescend)
            Case "Total Amount (ascending)"
                TransactionList.Sort(New TransactionsByAmountAscend)
            Case Else
                ' Don't sort TransactionList.
        End Select

        For Each objTrans In TransactionList
            If objTrans.Type = TransactionType.CashReceipt Then
                If objTrans.DateMarked >= GlobalValues.CurrentEntity.StartOfPeriod AndAlso objTrans.DateMarked <= GlobalValues.CurrentEntity.EndOfPeriod Then
                    strTextToAdd = objTrans.ToString
                    ' Reversed receipts, receipts produced by a reversal, and receipts of any
                    ' additional info type other than None or DividendOrDistribution appear only
                    ' when the checkbox is ticked. For example, an AssetSale receipt is hidden by
                    ' default, while a dividend receipt that has not been reversed is always
                    ' listed.
                    If objTrans.Reversed OrElse objTrans.IsProductOfReversal OrElse (objTrans.AdditionalInfoType <> AdditionalInfoType.None AndAlso objTrans.AdditionalInfoType <> AdditionalInfoType.DividendOrDistribution) Then
                        If Me.chkIncludeReversalsAndAutoGen.Checked Then
                            NdAddReversal = New TreeNode(strTextToAdd)
                            NdAddReversal.Tag = objTrans
                            NdNode.Nodes.Add(NdAddReversal)
                        End If
                    Else
                        NdAdd = New TreeNode(strTextToAdd)
                        NdAdd.Tag = objTrans
                        NdNode.Nodes.Add(NdAdd)
                    End If
                End If
            End If
        Next
        Me.trvCashReceipts.Nodes.Add(NdNode)
        NdNode.Expand()
    End Sub
#End Region

#End Region


    ''' <summary>
    ''' Starts a new receipt, first offering to save pending edits to the loaded one.
    ''' </summary>
    Private Sub cmdAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        Dim dlgRes As DialogResult

        ' Every navigation handler follows the same pattern. Yes saves and carries on only if
        ' SaveChanges cleared FormState, No discards the edits by clearing FormState, and Cancel
        ' stays on the current record.
        If Me.FormState IsNot Nothing AndAlso Not Me.FormState.Equals(Utilities.ControlState(Me.grpMain)) Then
            dlgRes = MessageBox.Show("The contents of this record has been changed." & Chr(13) & Chr(10) & _
                                     "Do you wish to save changes?", _
                                     "Save?", _
                                     MessageBoxButtons.YesNoCancel, _
                                     MessageBoxIcon.Warning)
            If dlgRes = DialogResult.Yes Then
                ' AfterSelect is detached while saving so that tree changes made inside
                ' SaveChanges, including its redraw, do not run the unsaved-changes prompt a
                ' second time.
                RemoveHandler Me.trvCashReceipts.AfterSelect, AddressOf trvJournals_AfterSelect
                SaveChanges()
                AddHandler Me.trvCashReceipts.AfterSelect, AddressOf trvJournals_AfterSelect
                ' SaveChanges leaves FormState set when it exits early, for a declined
                ' confirmation or failed validation or processing. In that case the new receipt is
                ' not started and the edits stay on screen.
                If Me.FormState IsNot Nothing Then Exit Sub
            ElseIf dlgRes = DialogResult.No Then
                Me.FormState = Nothing
            ElseIf dlgRes = DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        Me.Mode = FormMode.Add
        objCurrentReceipt = Nothing
        Me.pnlLines.Controls.Clear()
        ' A fresh controller gives the new receipt an empty set of lines instead of those of the
        ' receipt last shown.
        objController = New CashReceiptController(Me)
        objController.Setup(2)
        Utilities.ClearControls(grpMain)
        objController.CurrentTemplateName = Nothing
        cmbReceiptType.SelectedIndex = 0
        Me.objController.DisableTaxes()
        txtReferenceNumber.Focus()
        ' The snapshot is taken after the form is cleared and defaults are set, so only what the
        ' user enters counts as a change.
        Me.FormState = Utilities.ControlState(grpMain)
        Me.SelectedNode = Nothing
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        If Me.FormState IsNot Nothing AndAlso Not Me.FormState.Equals(Utilities.ControlState(Me.grpMain)) Then
            Dim dlgRes As DialogResult
            dlgRes = MessageBox.Show("The contents of this record has been changed." & Chr(13) & Chr(10) & _
                                     "Do you wish to save changes?", _
                                     "Save?", _
                                     MessageBoxButtons.YesNoCancel, _
                                     MessageBoxIcon.Warning)
            If dlgRes = DialogResult.Yes Then
                RemoveHandler Me.trvCashReceipts.AfterSelect, AddressOf trvJournals_AfterSelect
                SaveChanges()
                AddHandler Me.trvCashReceipts.AfterSelect, AddressOf trvJournals_AfterSelect
                ' Stays open when the save did not complete, leaving the edits visible.
                If Me.FormState IsNot Nothing Then Exit Sub
            ElseIf dlgRes = DialogResult.No Then
                Me.FormState = Nothing
            ElseIf dlgRes = DialogResult.Cancel Then
                Exit Sub
            End If
        End If
        Me.Close()
    End Sub


    ''' <summary>
    ''' Abandons the receipt being entered without saving and returns to browsing. The tree is not
    ''' redrawn because nothing was processed.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Mode = FormMode.View
        Utilities.ClearControls(Me.grpMain)
        Me.grpMain.Enabled = False
        Me.objCurrentReceipt = Nothing
        Me.FormState = Nothing
        Me.SelectedNode = Nothing
    End Sub

    ''' <summary>
    ''' Processes the new receipt through the controller. Fields are cleared only on success, so a
    ''' failed entry can be corrected, but the loaded receipt and dirty tracking are reset and the
    ''' tree is redrawn either way.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        If objController.Process() Then
            Utilities.ClearControls(Me.grpMain)
        End If
        Me.objCurrentReceipt = Nothing
        Me.DrawTree()
        Me.FormState = Nothing
        Me.SelectedNode = Nothing
    End Sub

    ''' <summary>
    ''' Saves the loaded receipt, or the whole entity file when none is loaded. A plain receipt with
    ''' significant changes is reprocessed and its original reversed; otherwise only the reference,
    ''' memo, card and attachments are written back. BlnDrawTree False skips the redraw and the
    ''' switch to View. Every early exit leaves FormState and SelectedNode set, which callers read
    ''' as a save that did not happen.
    ''' </summary>
    Private Sub SaveChanges(Optional ByVal BlnDrawTree As Boolean = True)
        If Not Me.objCurrentReceipt Is Nothing Then
            ' A non-blank DividendTagID marks a receipt created from a dividend or distribution
            ' entry. Such receipts go to the Else branch and are never reprocessed here.
            If String.IsNullOrEmpty(Me.objCurrentReceipt.DividendTagID) OrElse Me.objCurrentReceipt.DividendTagID.Trim().Length = 0 Then

                'We are not saving changes to a dividend transaction
                If Me.objCurrentReceipt.Reversed AndAlso MessageBox.Show("You are about to save changes to a transaction that was reversed at some point." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                    "Are you sure you wish to do this?", _
                    "Reversed Transaction Detected", _
                    MessageBoxButtons.YesNo, _
                    MessageBoxIcon.Question) = DialogResult.No Then
                    'We opt to not Save
                    Exit Sub
                End If
                ' Each confirmation runs only when its flag is set, so a receipt that is both
                ' reversed and a product of reversal is asked about twice.
                If Me.objCurrentReceipt.IsProductOfReversal AndAlso MessageBox.Show("You are about to save changes to a transaction that was produced as a result of reversing another transaction." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                    "Are you sure you wish to do this?", _
                    "Transaction Is A Result of Reversal", _
                    MessageBoxButtons.YesNo, _
                    MessageBoxIcon.Question) = DialogResult.No Then
                    'We opt to not Save
                    Exit Sub
                End If

                ' CreateTransaction builds a transaction from what is on the form. The comparison
                ' chooses between reprocessing with a reversal and an in-place edit.
                If Transaction.IsSignificantlyDifferent(Me.objCurrentReceipt, Me.objController.CreateTransaction) Then
                    'Very Significant Changes made
                    If Me.objController.ValidateReferencedForm Then
                        If MessageBox.Show("It appears that there have been changes made to this transaction," & Chr(13) & Chr(10) & _
                                        "which make it significantly different from an accounting viewpoint." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                                        "Saving these changes involves the reversal of the original transaction," & Chr(13) & Chr(10) & _
                                        "and the processing of the modified transaction." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                                        "Do you wish to proceed with the reversal and processing as above?", _
                                        "Significant Difference", _
                                        MessageBoxButtons.YesNo, _
                                        MessageBoxIcon.Question) = DialogResult.Yes Then
                            'Save Changes
                            If Me.objController.Process Then
                                ' The original is reversed only after the replacement has been
                                ' processed, so a failed Process leaves the original receipt
                                ' untouched.
                                Me.objCurrentReceipt.Reverse(True)
                                Utilities.ClearControls(Me.grpMain)
                                Me.objCurrentReceipt = Nothing
                                If BlnDrawTree Then
                                    Me.DrawTree()
                                End If
                            Else
                                ' The form values and FormState stay as they are, so the user can
                                ' correct the entry and save again.
                                MessageBox.Show("Changes could not be saved.", "Not Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Exit Sub
                            End If
                        Else
                            MessageBox.Show("Changes have not been saved.", "Not Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                    Else
                        'Form validation failed
                        Exit Sub
                    End If
                Else
                    'Changes are minimal
                    Me.objCurrentReceipt.ReferenceNumber = Me.txtReferenceNumber.Text.Trim
                    ' Only these descriptive fields and the attachments are copied onto the stored
                    ' transaction; other values on the form are not written back in this branch.
                    Me.objCurrentReceipt.Memo = Me.txtMemo.Text.Trim
                    If Not bclPaidBy.Card Is Nothing Then
                        Me.objCurrentReceipt.BusinessCardID = bclPaidBy.Card.ID
                    Else
                        Me.objCurrentReceipt.BusinessCardID = ""
                    End If
                    'Cleanly re-create the Attachments
                    Me.objCurrentReceipt.Attachments.Clear()
                    ' Attachments are rebuilt from the attachment control after being cleared, so
                    ' any attachment removed on screen does not survive.
                    ctrAttachments.AttachItems(Me.objCurrentReceipt)
                    Utilities.ClearControls(Me.grpMain)
                    MessageBox.Show("Current cash receipt successfully saved.", "Cash Receipt Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Update writes the modified transaction back into the entity's collection
                    ' before the entity file is saved below.
                    GlobalValues.CurrentEntity.TransactionCollection.Update(Me.objCurrentReceipt)
                    Me.objCurrentReceipt = Nothing
                End If
                ' When called with BlnDrawTree False, the form stays in its current mode.
                If BlnDrawTree Then Me.Mode = FormMode.View
                ' Runs after both the reprocessing path and the in-place path, so the entity file
                ' is saved before dirty tracking is reset.
                Controller.SaveCurrentEntity(False)
            Else 'Is a transaction that rose from a dividend entry ... Don't recalculate shares etc.

                ' Dividend receipts get the same two confirmations as plain receipts, worded for
                ' dividends and distributions.
                If Me.objCurrentReceipt.Reversed AndAlso MessageBox.Show("You are about to save changes to a dividend or distribution transaction that was reversed at some point." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                                    "Are you sure you wish to do this?", _
                                    "Reversed Transaction Detected", _
                                    MessageBoxButtons.YesNo, _
                                    MessageBoxIcon.Question) = DialogResult.No Then
                    'We opt to not Save
                    Exit Sub
                End If
                If Me.objCurrentReceipt.IsProductOfReversal AndAlso MessageBox.Show("You are about to save changes to a dividend or distribution transaction that was produced as a result of reversing another transaction." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                    "Are you sure you wish to do this?", _
                    "Transaction Is A Result of Reversal", _
                    MessageBoxButtons.YesNo, _
                    MessageBoxIcon.Question) = DialogResult.No Then
                    'We opt to not Save
                    Exit Sub
                End If

                ' No significance check is made here. Only the descriptive fields are copied,
                ' whatever else changed on the form.
                Me.objCurrentReceipt.ReferenceNumber = Me.txtReferenceNumber.Text.Trim
                Me.objCurrentReceipt.Memo = Me.txtMemo.Text.Trim
                If Not bclPaidBy.Card Is Nothing Then
                    Me.objCurrentReceipt.BusinessCardID = bclPaidBy.Card.ID
                Else
                    Me.objCurrentReceipt.BusinessCardID = ""
                End If
                'Cleanly re-create the Attachments
                Me.objCurrentReceipt.Attachments.Clear()
                ctrAttachments.AttachItems(Me.objCurrentReceipt)
                Utilities.ClearControls(Me.grpMain)
                MessageBox.Show("Current cash receipt successfully saved.", "Cash Receipt Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
                GlobalValues.CurrentEntity.TransactionCollection.Update(Me.objCurrentReceipt)
                Me.objCurrentReceipt = Nothing

                If BlnDrawTree Then Me.Mode = FormMode.View
                Controller.SaveCurrentEntity(False)
            End If

        Else
            ' We have clicked save with no current object.
            ' Save the whole file (no need to redraw the tree, etc.

            Controller.SaveCurrentEntity(False)
            ' Reached when Save is clicked in View mode with nothing loaded.
            MessageBox.Show("Entity file has been updated and saved.", "File Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' Reached only after a completed save; clearing these tells the caller the save went
        ' through.
        Me.FormState = Nothing
        Me.SelectedNode = Nothing
    End Sub


    ''' <summary>
    ''' SaveChanges already clears these when it completes. When it exits early, the receipt stays
    ''' loaded and the edits are kept.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveChanges()
        If Me.objCurrentReceipt Is Nothing Then
            Me.FormState = Nothing
            Me.SelectedNode = Nothing
        End If
    End Sub

    Private Sub btnReverse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReverse.Click
        Dim objTransactionToReverse As Transaction

        ' Reverse the currently selected journal
        If Not Me.trvCashReceipts.SelectedNode Is Nothing Then
            ' The root node carries no Transaction tag, so selecting it gives the same message as
            ' selecting nothing.
            If TypeOf (Me.trvCashReceipts.SelectedNode.Tag) Is Transaction Then
                objTransactionToReverse = DirectCast(trvCashReceipts.SelectedNode.Tag, Transaction)

                ' Other additional info types, including None and DividendOrDistribution, pass
                ' without a warning.
                Select Case objTransactionToReverse.AdditionalInfoType
                    Case AdditionalInfoType.AssetPurchase
                        If MessageBox.Show("This transaction was created to record the addition of an asset." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                            "Automatically generated transactions like this should not be reversed manually," & Chr(13) & Chr(10) & _
                            "because changes made to the transaction will not be reflected in the asset record." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                            "Please change remove the asset record instead as that modification will also update purchase transactions." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                            "Do you still want to continue and reverse this transaction?", "Do not reverse this transaction.", _
                            MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then
                            Exit Sub
                        End If
                    Case AdditionalInfoType.AssetSale
                        If MessageBox.Show("This transaction was created to record the sale of an asset or part of an asset." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                            "Automatically generated transactions like this should not be reversed manually," & Chr(13) & Chr(10) & _
                            "because changes made to the transaction will not be reflected in the asset record." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                            "If the transaction appears to have been incorrect, please reverse the sale and reprocess it." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                            "Do you still want to continue and reverse this transaction?", "Do not reverse this transaction.", _
                            MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then
                            Exit Sub
                        End If
                    Case AdditionalInfoType.CapitalReturn
                        If MessageBox.Show("This transaction was created to record the effects of a capital return for an asset." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                            "Automatically generated transactions like this should not be reversed manually," & Chr(13) & Chr(10) & _
                            "because changes made to the transaction will not be reflected in the asset record." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                            "If the transaction appears to have been incorrect, please reverse the capital return event and reprocess it." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                            "Do you still want to continue and reverse this transaction?", "Do not reverse this transaction.", _
                            MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then
                            Exit Sub
                        End If
                    Case AdditionalInfoType.Demerger
                        If MessageBox.Show("This transaction was created to record the effects of a demerger (spin-off)." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                            "Automatically generated transactions like this should not be reversed manually," & Chr(13) & Chr(10) & _
                            "because changes made to the transaction will not be reflected in the asset record." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                            "If the transaction appears to have been incorrect, please reverse the demerger event and reprocess it." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                            "Do you still want to continue and reverse this transaction?", "Do not reverse this transaction.", _
                            MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then
                            Exit Sub
                        End If
                    Case AdditionalInfoType.ScripForScrip
                        If MessageBox.Show("This transaction was created to record the effects of a scrip for scrip rollover." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                            "Automatically generated transactions like this should not be reversed manually," & Chr(13) & Chr(10) & _
                            "because changes made to the transaction will not be reflected in the asset record." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                            "If the transaction appears to have been incorrect, please reverse the scrip for scrip rollover event and reprocess it." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                            "Do you still want to continue and reverse this transaction?", "Do not reverse this transaction.", _
                            MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then
                            Exit Sub
                        End If
                End Select

                If objTransactionToReverse.Reversed Then
                    ' display warning to user that transaction has been reversed.
                    If MessageBox.Show("This transaction has already been reversed at some previous time." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                        "Would you like continue and process another reversal for this transaction?", "Already Reversed.", _
                        MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then
                        ' If transaction has been reversed then we don't want to continue
                        Exit Sub
                    End If
                End If

                If objTransactionToReverse.IsProductOfReversal Then
                    ' display warning to user that transaction has been reversed.
                    If MessageBox.Show("This transaction is the product of the reversal of another transaction." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                      "Would you like continue and process a reversal of this transaction?", "Product of Past Reversal.", _
                      MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then
                        ' If transaction has been reversed then we don't want to continue
                        Exit Sub
                    End If
                End If

                ' This check comes after the generic prompts, so an already reversed dividend
                ' receipt is refused even if the user answered Yes to reversing it again.
                If objTransactionToReverse.Reversed AndAlso objTransactionToReverse.DividendTagID IsNot Nothing AndAlso objTransactionToReverse.DividendTagID.Trim.Length > 0 Then
                    'We are not saving changes to a dividend transaction
                    MessageBox.Show("This transaction was originally created as part of entering a dividend or distribution." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                        "It has already been reversed. Because of the associated dividend or distribution record, no furher reversal of this transaction is possible", "Already Reversed", MessageBoxButtons.OK, MessageBoxIcon.Stop)

                    Exit Sub 'Can't reverse a transaction record, when the reversal is already in place

                ElseIf objTransactionToReverse.IsProductOfReversal AndAlso objTransactionToReverse.DividendTagID IsNot Nothing AndAlso objTransactionToReverse.DividendTagID.Trim.Length > 0 Then
                    'We are not saving changes to a dividend transaction
                    MessageBox.Show("This transaction was originally created as part of reversing a dividend or distribution transaction." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                        "Because of the associated dividend or distribution record, no furher reversal of this transaction is possible", "Dividend or Distribution Reversal", MessageBoxButtons.OK, MessageBoxIcon.Stop)

                    Exit Sub 'Can't reverse a reversal of a dividend transaction.
                Else
                    ' confirm user wants to reverse transaction
                    If MessageBox.Show("Are you sure you wish to process a reversal for: " & DirectCast(trvCashReceipts.SelectedNode.Tag, Transaction).ID & "?", "Reverse?", _
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        ' Reverse actual journal
                        CType(trvCashReceipts.SelectedNode.Tag, Transaction).Reverse(True)
                        ' The redraw makes the tree reflect the reversal under the current
                        ' checkbox filter.
                        Me.Mode = FormMode.View
                        DrawTree()
                    End If
                End If
            Else
                ' Display warning to user to ask if a node is slected
                MessageBox.Show("Please select which transaction you wish to reverse.", "None Selected.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            ' Display warning to user to ask if a node is slected
            MessageBox.Show("Please select which transaction you wish to reverse.", "None Selected.", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        ' Reset even when nothing was reversed, so any unsaved edits on the loaded receipt are no
        ' longer tracked.
        Me.FormState = Nothing
        Me.SelectedNode = Nothing
    End Sub

    ''' <summary>
    ''' Copies the tax-inclusive total into cbxTotalAmount whenever the allocated figure changes,
    ''' for example when AfterSelect sets it from a dividend's TotalIncome.
    ''' </summary>
    Private Sub cbxAllocated_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxAllocated.TextChanged
        Me.cbxTotalAmount.DecimalValue = Me.cbxTotalIncTax.DecimalValue
    End Sub

    ''' <summary>
    ''' Ignored in View mode, which is why ShowTransaction sets View before it selects the stored
    ''' receipt type. In Add mode, Dividend or Distribution hands the entry to FrmDividend, and any
    ''' other type updates the tax state and the lines.
    ''' </summary>
    Private Sub cmbJournalType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbReceiptType.SelectedIndexChanged
        Dim dlgRes As DialogResult
        Dim objDividendForm As FrmDividend
        Dim objLine As ReceiptPaymentLine

        If Mode = FormMode.View Then Exit Sub

        ' Every failed precondition resets the type to index 0. That raises this handler again,
        ' which takes the Else branch and disables taxes.
        If cmbReceiptType.SelectedItem.Equals("Dividend") OrElse cmbReceiptType.SelectedItem.Equals("Distribution") Then
            If Not TypeOf (cmbBankAccount.SelectedItem) Is BankAccount Then
                MessageBox.Show("Please select a bank account before selecting receipt type.", "No Bank Account Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
                cmbBankAccount.DroppedDown = True
                cmbReceiptType.SelectedIndex = 0
                Exit Sub
            End If
            ' An unset date compares equal to Nothing, the default value of its type.
            If Me.dctDate.DateValue = Nothing Then
                MessageBox.Show("Please enter the receipt date before selecting receipt type.", "No Receipt Date Entered", MessageBoxButtons.OK, MessageBoxIcon.Error)
                cmbReceiptType.SelectedIndex = 0
                Exit Sub
            End If
            ' The range is inclusive, matching the DrawTree filter. For example, with a period
            ' ending on the last day of June, a receipt dated that day passes and one dated the
            ' next day is refused.
            If Me.dctDate.DateValue < GlobalValues.CurrentEntity.StartOfPeriod OrElse Me.dctDate.DateValue > GlobalValues.CurrentEntity.EndOfPeriod Then
                MessageBox.Show("This cash receipt is dated: " & Me.dctDate.DateValue & " which is not within the range of the Start and End of the" & Chr(13) & Chr(10) & _
                                "current accounting period for this entity. (" & GlobalValues.CurrentEntity.StartOfPeriod.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & " to " & GlobalValues.CurrentEntity.EndOfPeriod.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & ")." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                                "Please change the date for this cash receipt.", _
                                "Date out of Range.", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
                cmbReceiptType.SelectedIndex = 0
                Exit Sub
            End If
            If Me.dctDate.DateValue > Today Then
                MessageBox.Show("This cash receipt is dated in the future. Transactions can not be posted for a date in the future." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                                "Please change date.", _
                                "Future Date", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
                cmbReceiptType.SelectedIndex = 0
                Exit Sub
            End If
            If Me.dctDate.DateValue < GlobalValues.CurrentEntity.DateFormed Then
                MessageBox.Show("This cash receipt is dated before the formation date of this entity." & Chr(13) & Chr(10) & _
                                "Transactions can not be posted for a date before the formation date." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                                "Please change date.", _
                                "Date is Before Formation", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
                cmbReceiptType.SelectedIndex = 0
                Exit Sub
            End If
            ' The dialog receives the date, payer card, bank account, memo, total and attachment
            ' control already entered here.
            objDividendForm = New FrmDividend
            If cmbReceiptType.SelectedItem.Equals("Dividend") Then
                objDividendForm.DividendDistribution = DividendDistributionType.Dividend
            Else
                objDividendForm.DividendDistribution = DividendDistributionType.Distribution
            End If

            objDividendForm.Date = Me.dctDate.DateValue
            If Not Me.bclPaidBy.Card Is Nothing Then
                objDividendForm.CardID = Me.bclPaidBy.Card.ID
            End If
            objDividendForm.BankAccountID = CType(cmbBankAccount.SelectedItem, BankAccount).ID
            objDividendForm.Memo = Me.txtMemo.Text
            objDividendForm.TotalDividendAmount = Me.cbxTotalIncTax.DecimalValue

            objDividendForm.SetLinkedAttachmentControl(ctrAttachments)
            dlgRes = objDividendForm.ShowDialog()
            ' Only a Yes result is treated as processed, after which this form drops the entry and
            ' redraws the tree. Any other result leaves the entry as it was.
            If dlgRes = Windows.Forms.DialogResult.Yes Then
                Utilities.ClearControls(Me.grpMain)
                Me.objCurrentReceipt = Nothing
                Me.Mode = FormMode.View
                DrawTree()
            End If
        Else
            ' Index 0 is the placeholder, so taxes stay disabled until a real receipt type is
            ' chosen.
            If cmbReceiptType.SelectedIndex = 0 Then Me.objController.DisableTaxes() Else Me.objController.EnableTaxes()
            ' The typed loop variable treats every control in pnlLines as a ReceiptPaymentLine.
            For Each objLine In Me.pnlLines.Controls
                objLine.PaymentReceiptType = CStr(cmbReceiptType.SelectedItem)
            Next
        End If
    End Sub

    Private Sub lnkAddLine_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddLine.LinkClicked
        ' A new line takes the receipt type already selected, so it matches the lines added before
        ' it.
        objController.AddLine().PaymentReceiptType = CStr(cmbReceiptType.SelectedItem)
    End Sub

    ''' <summary>
    ''' Toggling the filter rebuilds the tree, so the loaded receipt is checked for unsaved edits
    ''' first.
    ''' </summary>
    Private Sub chkIncludeReversals_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIncludeReversalsAndAutoGen.CheckedChanged
        If FormState IsNot Nothing AndAlso Not FormState.Equals(Utilities.ControlState(grpMain)) Then
            Dim Result As DialogResult
            Result = MessageBox.Show("The contents of this record has been changed." & Chr(13) & Chr(10) & _
            "Do you wish to save changes?", _
            "Save?", _
            MessageBoxButtons.YesNoCancel, _
            MessageBoxIcon.Warning)

            If Result = DialogResult.Yes Then
                RemoveHandler Me.trvCashReceipts.AfterSelect, AddressOf trvJournals_AfterSelect
                SaveChanges()
                AddHandler Me.trvCashReceipts.AfterSelect, AddressOf trvJournals_AfterSelect
                If FormState IsNot Nothing Then Exit Sub
            ElseIf Result = DialogResult.No Then
                FormState = Nothing
            ElseIf Result = DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        DrawTree()

    End Sub

    ''' <summary>
    ''' Loads the newly selected receipt after offering to save edits to the one being left. The
    ''' selection has already moved when this runs, so cancelling or a failed save puts SelectedNode
    ''' back with this handler detached, which keeps the prompt from running again.
    ''' </summary>
    Private Sub trvJournals_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvCashReceipts.AfterSelect
        If FormState IsNot Nothing AndAlso Not FormState.Equals(Utilities.ControlState(grpMain)) Then
            Dim Result As DialogResult
            Result = MessageBox.Show("The contents of this record has been changed." & Chr(13) & Chr(10) & _
            "Do you wish to save changes?", _
            "Save?", _
            MessageBoxButtons.YesNoCancel, _
            MessageBoxIcon.Warning)

            If Result = DialogResult.Yes Then
                RemoveHandler Me.trvCashReceipts.AfterSelect, AddressOf trvJournals_AfterSelect
                SaveChanges()
                ' A save that did not go through keeps the edited receipt selected.
                If FormState IsNot Nothing AndAlso SelectedNode IsNot Nothing Then trvCashReceipts.SelectedNode = SelectedNode
                AddHandler Me.trvCashReceipts.AfterSelect, AddressOf trvJournals_AfterSelect
                If FormState IsNot Nothing Then Exit Sub
            ElseIf Result = DialogResult.No Then
                FormState = Nothing
            ElseIf Result = DialogResult.Cancel Then
                ' Selecting the old node again with the handler detached keeps the edited values
                ' on screen instead of reloading them.
                If SelectedNode IsNot Nothing Then
                    RemoveHandler Me.trvCashReceipts.AfterSelect, AddressOf trvJournals_AfterSelect
                    trvCashReceipts.SelectedNode = SelectedNode
                    AddHandler Me.trvCashReceipts.AfterSelect, AddressOf trvJournals_AfterSelect
                End If
                Exit Sub
            End If
        End If
        ' Only nodes tagged with a Transaction load a record; the root node or an empty selection
        ' clears the form.
        If Not Me.trvCashReceipts.SelectedNode Is Nothing AndAlso _
           Not Me.trvCashReceipts.SelectedNode.Tag Is Nothing AndAlso _
           TypeOf (Me.trvCashReceipts.SelectedNode.Tag) Is Transaction Then
            Dim objTrans As Transaction
            Dim objDividend As Dividend
            Dim objDividendForm As FrmDividend
            Dim ReturnValue As DialogResult
            objTrans = DirectCast(trvCashReceipts.SelectedNode.Tag, Transaction)
            ShowTransaction(objTrans)
            ' A dividend-tagged receipt shows its dividend's total income as the allocated amount
            ' and offers to open the dividend entry.
            If objTrans.DividendTagID IsNot Nothing AndAlso objTrans.DividendTagID.Length > 0 Then
                objDividend = DirectCast(GlobalValues.CurrentEntity.DividendCollection.GetObjectById(objTrans.DividendTagID), Dividend)
                Me.cbxAllocated.DecimalValue = objDividend.TotalIncome

                If MessageBox.Show("This transaction was created from a dividend or distribution." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
               "Would you like to view the components of this item now?", "Dividend or Distribution", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' The dividend form is given both IDs plus the date, card and bank account
                    ' just loaded from the receipt.
                    objDividendForm = New FrmDividend(objDividend.ID, objTrans.ID)
                    objDividendForm.Date = Me.dctDate.DateValue
                    If Not Me.bclPaidBy.Card Is Nothing Then
                        objDividendForm.CardID = Me.bclPaidBy.Card.ID
                    End If
                    If TypeOf (cmbBankAccount.SelectedItem) Is BankAccount Then
                        objDividendForm.BankAccountID = CType(cmbBankAccount.SelectedItem, BankAccount).ID
                    End If
                    ReturnValue = objDividendForm.ShowDialog()
                    ' Any result except Abort is treated as a possible change, so the form clears
                    ' and the tree is redrawn from the entity.
                    If Not ReturnValue = Windows.Forms.DialogResult.Abort Then

                        Utilities.ClearControls(Me.grpMain)
                        Me.objCurrentReceipt = Nothing
                        Me.Mode = FormMode.View
                        DrawTree()
                    End If
                End If
            End If
            ' The snapshot is taken after ShowTransaction fills the controls, so the values loaded
            ' from the record do not count as edits.
            Me.FormState = Utilities.ControlState(Me.grpMain)
            Me.SelectedNode = Me.trvCashReceipts.SelectedNode
        Else
            ' With no transaction selected, the template name is dropped and the form returns to
            ' an empty View.
            objController.CurrentTemplateName = Nothing
            Utilities.ClearControls(Me.grpMain)
            Me.Mode = FormMode.View
            Me.FormState = Nothing
            Me.SelectedNode = Nothing
        End If
    End Sub

    Private Sub ShowTransaction(ByVal argTrans As Transaction)
        If Me.strTransIDToLoad.Trim.Length = 0 Then 'Don't show warning dialogs
            Dim objTrans As Transaction
            objTrans = argTrans
            Select Case objTrans.AdditionalInfoType
                Case AdditionalInfoType.AssetPurchase
                    MessageBox.Show("This transaction was created to record the addition of an asset." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                   "Automatically generated transactions like this should not be edited manually," & Chr(13) & Chr(10) & _
                   "because changes made to the transaction will not be reflected in the asset record." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                   "Please change the asset record instead as that modification will also update purchase transactions.", "Do not modify this transaction", _
                   MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Case AdditionalInfoType.AssetSale
                    MessageBox.Show("This transaction was created to record the sale of an asset or part of an asset." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                   "Automatically generated transactions like this should not be edited manually," & Chr(13) & Chr(10) & _
                   "because changes made to the transaction will not be reflected in the asset record." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                   "If the transaction appears to have been incorrect, please reverse the sale and reprocess it.", "Do not modify this transaction", _
                   MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Case AdditionalInfoType.CapitalReturn
                    MessageBox.Show("This transaction was created to record the effects of a capital return for an asset." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                        "Automatically generated transactions like this should not be edited manually," & Chr(13) & Chr(10) & _
                        "because changes made to the transaction will not be reflected in the asset record." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                        "If the transaction appears to have been incorrect, please reverse the capital return event and reprocess it.", "Do not modify this transaction", _
                        MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Case AdditionalInfoType.Demerger
                    MessageBox.Show("This transaction was created to record the effects of a demerger (spin-off)." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                       "Automatically generated transactions like this should not be edited manually," & Chr(13) & Chr(10) & _
                       "because changes made to the transaction will not be reflected in the asset record." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                       "If the transaction appears to have been incorrect, please reverse the demerger event and reprocess it.", "Do not modify this transaction", _
                       MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Case AdditionalInfoType.ScripForScrip
                    MessageBox.Show("This transaction was created to record the effects of a scrip for scrip rollover." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                     "Automatically generated transactions like this should not be edited manually," & Chr(13) & Chr(10) & _
                     "because changes made to the transaction will not be reflected in the asset record." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                     "If the transaction appears to have been incorrect, please reverse the scrip for scrip rollover event and reprocess it.", "Do not modify this transaction", _
                     MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Select
        End If

        ' View must be set before the receipt type below so that
        ' cmbJournalType_SelectedIndexChanged ignores the change. grpMain is then unlocked because
        ' View locks it.
        Me.Mode = FormMode.View
        Me.grpMain.Enabled = True

        If Not argTrans.TemplateName Is Nothing Then
            TemplateName = argTrans.TemplateName
        Else
            TemplateName = Nothing
        End If
        txtReceiptID.Text = argTrans.ID
        txtReferenceNumber.Text = argTrans.ReferenceNumber
        cbxTotalIncTax.DecimalValue = argTrans.TotalAmount
        dctDate.DateValue = argTrans.DateMarked
        txtMemo.Text = argTrans.Memo
        cmbReceiptType.SelectedItem = argTrans.PaymentReceiptJournalType
        Me.ctrAttachments.SetLinkedObject(argTrans)
        Me.bclPaidBy.Card = GlobalValues.CurrentEntity.BusinessCardCollection.GetCardByID(argTrans.BusinessCardID)
        cmbBankAccount.SelectedItem = CType(GlobalValues.CurrentEntity.BankAccountCollection.GetObjectById(argTrans.BankAccountID), BankAccount)

        Me.pnlLines.Controls.Clear()
        ' Dividend-tagged receipts keep an empty line panel and the existing controller.
        If argTrans.DividendTagID Is Nothing OrElse argTrans.DividendTagID.Length = 0 Then

            'Add The transaction's lines
            Me.objController = New CashReceiptController(Me)

            Dim LstTransLines As ArrayList = TransactionDisplayHelper.GetLinesToDisplay(argTrans)
            Dim objLine As ReceiptPaymentLine
            Dim objTransLineItem As LineItem
            Dim objAcc As Account
            Dim objBusCard As BusinessCard
            Dim objCnTax As ConsumptionTax
            Dim objAsset As Asset
            Dim RelevantComponent As Object
            Dim AmountWithoutTax As Decimal
            For Each objTransLineItem In LstTransLines
                If Not objTransLineItem.AutoGeneratedTax AndAlso Not objTransLineItem.AutoGeneratedBankLine Then
                    objLine = objController.AddLine()

                    'Set Transaction Type
                    objLine.PaymentReceiptType = CStr(cmbReceiptType.SelectedItem)

                    'Add the Investor
                    objBusCard = GlobalValues.CurrentEntity.BusinessCardCollection.GetObjectById(objTransLineItem.InvestorID)
                    If Not objBusCard Is Nothing Then
                        objLine.cboInvestor.SelectedItem = objBusCard
                        ' Index 0 after the assignment is taken to mean the card is not in the
                        ' line's investor list, which triggers the warning.
                        If objLine.cboInvestor.SelectedIndex = 0 Then
                            MessageBox.Show("One of the lines in this transaction was tagged to an investor (" & objBusCard.CardName & ")," & Chr(13) & Chr(10) & _
                               "however they are no longer listed as an investor in this entity." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                               "For this reason the line is displayed as not being tagged to the investor." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                               "For full details of this transaction, please see the Transaction Reporter.", "Investor missing", _
                               MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                    End If
                    ' Only the first asset ID of the line is shown.
                    If objTransLineItem.AssetIDList IsNot Nothing AndAlso objTransLineItem.AssetIDList.Count > 0 Then
                        'Add the asset
                        objAsset = DirectCast(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(CStr(objTransLineItem.AssetIDList(0))), Asset)
                        ' Physical assets are combo items themselves. Financial assets are matched
                        ' by Code against the FinancialBlock items, and if several share the code
                        ' the last match wins.
                        If TypeOf (objAsset) Is PhysicalAsset Then 'Asset is a physical asset
                            objLine.cboAsset.SelectedItem = objAsset
                        ElseIf TypeOf (objAsset) Is FinancialBase Then 'Asset is a Fixed Interest Security
                            'Find the Fixed Interest Security in the list ... 
                            'Force casting of finbase to finblock
                            For Each RelevantComponent In objLine.cboAsset.Items
                                If TypeOf (RelevantComponent) Is FinancialBlock AndAlso CType(RelevantComponent, FinancialBlock).Code.Equals(CType(objAsset, FinancialBase).Code) Then
                                    objLine.cboAsset.SelectedItem = RelevantComponent
                                End If
                            Next
                        End If
                    Else
                        ' A line with no asset selects index 0.
                        objLine.cboAsset.SelectedIndex = 0
                    End If
                    'Add the account
                    objAcc = GlobalValues.CurrentEntity.AccountCollection.GetAccount(objTransLineItem.AccountNumber)
                    If Not objAcc Is Nothing Then
                        objLine.aclAccount.Account = objAcc
                    End If

                    'Add the tax
                    objCnTax = DirectCast(GlobalValues.CurrentEntity.ConsumptionTaxCollection.GetObjectById(objTransLineItem.TaxID), ConsumptionTax)
                    ' A TaxID that does not resolve leaves the tax combo as it was, and the amount
                    ' is then used unchanged.
                    If Not objCnTax Is Nothing Then
                        objLine.cboTax.SelectedItem = objCnTax
                    End If

                    'Add the amount
                    AmountWithoutTax = objTransLineItem.Amount
                    If Not objCnTax Is Nothing Then
                        ' The stored line amount is grossed up by the tax rate and rounded to
                        ' cents before display. For example, 100.00 at 10 percent shows 110.00,
                        ' and 33.33 at 12.5 percent gives 37.49625, shown as 37.50.
                        AmountWithoutTax = Decimal.Round(AmountWithoutTax * (1 + (objCnTax.Percentage / 100)), 2)
                    End If

                    objLine.cbxAmount.DecimalValue = AmountWithoutTax
                End If
            Next
            Me.objController.UpdateHandler()
        End If

        'Store this Transaction for future changes
        Me.objCurrentReceipt = argTrans
    End Sub

    ''' <summary>
    ''' Re-sorting rebuilds the tree, so unsaved edits are offered for saving first, as in the other
    ''' navigation handlers.
    ''' </summary>
    Private Sub cmbSort_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSort.SelectedIndexChanged
        If FormState IsNot Nothing AndAlso Not FormState.Equals(Utilities.ControlState(grpMain)) Then
            Dim Result As DialogResult
            Result = MessageBox.Show("The contents of this record has been changed." & Chr(13) & Chr(10) & _
            "Do you wish to save changes?", _
            "Save?", _
            MessageBoxButtons.YesNoCancel, _
            MessageBoxIcon.Warning)

            If Result = DialogResult.Yes Then
                RemoveHandler Me.trvCashReceipts.AfterSelect, AddressOf trvJournals_AfterSelect
                SaveChanges()
                AddHandler Me.trvCashReceipts.AfterSelect, AddressOf trvJournals_AfterSelect
                If FormState IsNot Nothing Then Exit Sub
            ElseIf Result = DialogResult.No Then
                FormState = Nothing
            ElseIf Result = DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        DrawTree()
    End Sub

    ''' <summary>
    ''' In Add mode the first line follows the header total, so a single-line receipt only needs the
    ''' total typed; in View mode the lines keep their loaded amounts.
    ''' </summary>
    Private Sub cbxTotalIncTax_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxTotalIncTax.TextChanged
        Me.cbxTotalAmount.DecimalValue = Me.cbxTotalIncTax.DecimalValue

        'Change the amount of the first line, when the parent amount changes
        If Me.pnlLines.Controls.Count > 0 AndAlso Me.Mode = FormMode.Add Then
            Dim ReceiptLine As ReceiptPaymentLine
            ' The first control in pnlLines must be a ReceiptPaymentLine for this cast to succeed.
            ReceiptLine = CType(Me.pnlLines.Controls(0), ReceiptPaymentLine)
            ReceiptLine.cbxAmount.DecimalValue = Me.cbxTotalIncTax.DecimalValue
        End If

    End Sub

    ''' <summary>
    ''' Prefills a new receipt in Add mode from an existing transaction, lines included, with the
    ''' template checkbox ticked and hidden. Mode is set first because switching to Add clears
    ''' grpMain, and the transaction is stored as objCurrentReceipt at the end.
    ''' </summary>
    Public Sub LoadTransaction(ByVal argTrans As Transaction)
        Me.Mode = FormMode.Add
        TemplateName = argTrans.TemplateName
        chkSaveTemplate.Checked = True
        chkSaveTemplate.Visible = False

        Me.grpMain.Enabled = True

        txtReceiptID.Text = argTrans.ID
        txtReferenceNumber.Text = argTrans.ReferenceNumber
        ' In Add mode this total also flows into the first existing line through
        ' cbxTotalIncTax_TextChanged. The loop below clears pnlLines afterwards and sets each
        ' rebuilt line's own amount.
        cbxTotalIncTax.DecimalValue = argTrans.TotalAmount
        Me.bclPaidBy.Card = GlobalValues.CurrentEntity.BusinessCardCollection.GetCardByID(argTrans.BusinessCardID)
        dctDate.DateValue = argTrans.DateMarked
        txtMemo.Text = argTrans.Memo
        ' This is set while in Add mode, so cmbJournalType_SelectedIndexChanged acts on the
        ' change. A Dividend or Distribution type starts its checks and dialog, and any other type
        ' updates taxes and lines.
        cmbReceiptType.SelectedItem = argTrans.PaymentReceiptJournalType
        bclPaidBy.Card = GlobalValues.CurrentEntity.BusinessCardCollection.GetCardByID(argTrans.BusinessCardID)
        cmbBankAccount.SelectedItem = CType(GlobalValues.CurrentEntity.BankAccountCollection.GetObjectById(argTrans.BankAccountID), BankAccount)

        Me.pnlLines.Controls.Clear()
        ' A fresh controller makes the rebuilt lines replace those of the previous receipt.
        Me.objController = New CashReceiptController(Me)

        Dim LstTransLines As ArrayList = TransactionDisplayHelper.GetLinesToDisplay(argTrans)
        Dim objLine As ReceiptPaymentLine
        Dim objTransLineItem As LineItem
        Dim objAcc As Account
        Dim objBusCard As BusinessCard
        Dim objCnTax As ConsumptionTax
        Dim objAsset As Asset
        Dim RelevantComponent As Object
        Dim AmountWithoutTax As Decimal
        For Each objTransLineItem In LstTransLines
            ' Same line rebuild as in ShowTransaction, without the warning about a missing
            ' investor.
            If Not objTransLineItem.AutoGeneratedTax AndAlso Not objTransLineItem.AutoGeneratedBankLine Then
                objLine = objController.AddLine()

                'Set Transaction Type
                objLine.PaymentReceiptType = CStr(cmbReceiptType.SelectedItem)

                'Add the Investor
                objBusCard = GlobalValues.CurrentEntity.BusinessCardCollection.GetObjectById(objTransLineItem.InvestorID)
                If Not objBusCard Is Nothing Then
                    objLine.cboInvestor.SelectedItem = objBusCard
                End If
                If objTransLineItem.AssetIDList IsNot Nothing AndAlso objTransLineItem.AssetIDList.Count > 0 Then
                    'Add the asset
                    objAsset = DirectCast(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(CStr(objTransLineItem.AssetIDList(0))), Asset)
                    If TypeOf (objAsset) Is PhysicalAsset Then 'Asset is a physical asset
                        objLine.cboAsset.SelectedItem = objAsset
                    ElseIf TypeOf (objAsset) Is FinancialBase Then 'Asset is a Fixed Interest Security
                        'Find the Fixed Interest Security in the list ... 
                        'Force casting of finbase to finblock
                        For Each RelevantComponent In objLine.cboAsset.Items
                            If TypeOf (RelevantComponent) Is FinancialBlock AndAlso CType(RelevantComponent, FinancialBlock).Code.Equals(CType(objAsset, FinancialBase).Code) Then
                                objLine.cboAsset.SelectedItem = RelevantComponent
                            End If
                        Next
                    End If
                Else
                    objLine.cboAsset.SelectedIndex = 0
                End If
                'Add the account
                objAcc = GlobalValues.CurrentEntity.AccountCollection.GetAccount(objTransLineItem.AccountNumber)
                If Not objAcc Is Nothing Then
                    objLine.aclAccount.Account = objAcc
                End If

                'Add the tax
                objCnTax = DirectCast(GlobalValues.CurrentEntity.ConsumptionTaxCollection.GetObjectById(objTransLineItem.TaxID), ConsumptionTax)
                If Not objCnTax Is Nothing Then
                    objLine.cboTax.SelectedItem = objCnTax
                End If

                'Add the amount
                AmountWithoutTax = objTransLineItem.Amount
                If Not objCnTax Is Nothing Then
                    ' Same gross-up as in ShowTransaction: 50.00 at 10 percent becomes 55.00.
                    AmountWithoutTax = Decimal.Round(AmountWithoutTax * (1 + (objCnTax.Percentage / 100)), 2)
                End If

                objLine.cbxAmount.DecimalValue = AmountWithoutTax

                ' Runs once per displayed line with the same transaction; if no line is displayed,
                ' the attachment control is not linked.
                Me.ctrAttachments.SetLinkedObject(argTrans)
            End If
        Next
        Me.objController.UpdateHandler()

        'Store this Transaction for future changes
        Me.objCurrentReceipt = argTrans
    End Sub

    ''' <summary>
    ''' Opens a new, non-modal foreign exchange calculator on each click, and this form keeps no
    ''' reference to it.
    ''' </summary>
    Private Sub lnkFXCalc_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFXCalc.LinkClicked
        Dim objFXCalc As New FrmForeignExchange
        objFXCalc.Show()
    End Sub

End Class
