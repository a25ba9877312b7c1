' Windows form for browsing, entering, editing and reversing the current entity's cash payments,
' with a tree of payments beside an entry group (grpMain) that holds the payment lines. DrawTree
' fills the tree with the entity's cash payments, filtered to the period and sorted by the sort
' combo. Selecting a node runs ShowTransaction, which rebuilds the line controls through a fresh
' CashPaymentController and sets objCurrentPayment last. FormState holds a snapshot of grpMain
' taken when a payment is shown or a new entry begins. Each handler that would discard the screen
' compares that snapshot with a fresh one and offers to save first. SaveChanges either edits minor
' fields in place or, when the lines differ significantly, processes a new transaction, reverses
' the original and then saves the entity.
#Region " Imports "

Option Explicit On

#End Region

Public Class FrmCashPayment

#Region " Declarations "

    ''' <summary>
    ''' Builds and reads the payment line controls in pnlLines. A new instance replaces it each time
    ''' the lines are rebuilt (new entry, ShowTransaction, LoadTransaction), so no line state
    ''' carries over from one payment to the next.
    ''' </summary>
    Private objController As CashPaymentController
    ''' <summary>
    ''' Backing field for Mode. Writing it directly changes no controls; only the Mode setter shows
    ''' and hides the buttons to match.
    ''' </summary>
    Public enuMode As FormMode

    ''' <summary>
    ''' The stored transaction on screen, set as the last step of ShowTransaction or
    ''' LoadTransaction. Nothing means a new entry or no payment loaded, and SaveChanges then
    ''' changes no transaction. It is reset to Nothing after a successful save, a process or a
    ''' cancel.
    ''' </summary>
    Private objCurrentPayment As Transaction

    Private strTemplateName As String
    ''' <summary>
    ''' ID of a transaction to select when the form loads; empty means open normally. While it is
    ''' non-empty, ShowTransaction skips its warnings about system-generated transactions.
    ''' </summary>
    Private strTransIDToLoad As String = ""

#End Region

#Region " Construction "

    ''' <summary>
    ''' argTransID is only stored here and acted on in the Load handler, once the combos are filled
    ''' and the tree exists.
    ''' </summary>
    Public Sub New(Optional ByVal argTransID As String = "")
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Set to local code page to preserve integrity of data entered by user.
        Utilities.SetToLocal(Me)

        'Add any initialization after the InitializeComponent() call
        objController = New CashPaymentController(Me)
        strTransIDToLoad = argTransID
    End Sub

#End Region

#Region " Properties "

    ''' <summary>
    ''' Node whose transaction is on screen. It is kept so the tree selection can be put back when
    ''' the user cancels leaving an edited payment.
    ''' </summary>
    Dim NdSelectedNode As TreeNode
    ''' <summary>
    ''' Snapshot of grpMain from Utilities.ControlState. Nothing means changes are not tracked, so
    ''' no save prompt appears. A value that differs from a fresh snapshot means there are unsaved
    ''' edits.
    ''' </summary>
    Dim StrFormState As String


    Public Property SelectedNode() As TreeNode
        Get
            Return (NdSelectedNode)
        End Get

        Set(ByVal Value As TreeNode)
            NdSelectedNode = Value
        End Set
    End Property

    Public Property FormState() As String
        Get
            Return (StrFormState)
        End Get

        Set(ByVal Value As String)
            StrFormState = Value
        End Set
    End Property

    Public Property TemplateName() As String
        Get
            Return strTemplateName
        End Get
        Set(ByVal value As String)
            strTemplateName = value
        End Set
    End Property

    Public Property Mode() As FormMode
        Get
            Return (enuMode)
        End Get
        Set(ByVal Value As FormMode)
            ' Add hides the navigation buttons, disables the tree so the selection cannot change
            ' during entry, and clears grpMain. View does the reverse and locks grpMain; code that
            ' shows a payment enables grpMain again.
            Select Case Value
                Case FormMode.Add
                    btnProcess.Visible = True
                    btnCancel.Visible = True
                    ' chkSaveTemplate only appears during new entry; LoadTransaction hides it
                    ' again after switching to Add.
                    chkSaveTemplate.Visible = True

                    btnAddNew.Visible = False
                    btnExit.Visible = False
                    btnSave.Visible = False
                    btnReverse.Visible = False
                    trvCashPayments.Enabled = False
                    Label1.Visible = False
                    txtPaymentID.Visible = False

                    ' Clearing here means every switch to Add starts from empty fields, so
                    ' ShowTransaction and LoadTransaction fill the fields only after they set the
                    ' mode.
                    Utilities.ClearControls(grpMain)
                    grpMain.Enabled = True
                Case FormMode.View
                    btnProcess.Visible = False
                    btnCancel.Visible = False
                    chkSaveTemplate.Visible = False

                    btnAddNew.Visible = True
                    btnSave.Visible = True
                    btnExit.Visible = True
                    btnReverse.Visible = True
                    trvCashPayments.Enabled = True
                    Label1.Visible = True
                    txtPaymentID.Visible = True

                    grpMain.Enabled = False

            End Select
            enuMode = Value
        End Set
    End Property

#End Region

#Region " Form Events "

    ''' <summary>
    ''' Order matters. The combos are filled before the mode is set. Setting cmbSort's index raises
    ''' its handler, which draws the tree. Only after that is the tree searched for
    ''' strTransIDToLoad.
    ''' </summary>
    Private Sub FrmCashPayment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "Payments.htm")

        Dim blnFound As Boolean

        If strTransIDToLoad.Trim.Length > 0 Then chkIncludeReversalsAndAutoGen.Checked = True

        'Sort out the combo boxes and prepare the form for use.
        objController.Setup(2)

        'Set Payment Type combo
        cmbPaymentType.Items.Clear()
        ' Index 0 is a placeholder; the payment type handler treats index 0 as no type chosen and
        ' disables taxes.
        cmbPaymentType.Items.Add("-- Select --")
        cmbPaymentType.Items.AddRange(CurrentEntity.PaymentTypes.ToArray)
        cmbPaymentType.SelectedIndex = 0


        'Set Payments from Bank Account combo
        blnFound = False
        cmbBankAccount.Items.Clear()
        cmbBankAccount.Items.Add("-- Select --")
        cmbBankAccount.SelectedIndex = 0
        ' Every account is added. If several are primary the last one ends selected, and with none
        ' the placeholder stays selected.
        For Each B As BankAccount In CurrentEntity.BankAccountCollection.Items
            cmbBankAccount.Items.Add(B)
            If B.IsPrimary Then cmbBankAccount.SelectedItem = B
        Next

        'We allow one line on this main form only for Maanaged Investments. Products of reversal NOT CONTROLLED.
        objController.DisableTaxes()

        'Set mode and sort combo.
        Mode = FormMode.View
        ' If this changes the index, it raises cmbSort_SelectedIndexChanged, which draws the tree.
        ' FormState is still Nothing here, so no save prompt can appear.
        cmbSort.SelectedIndex = 0

        'Check if we've been told to load a specific tranaction
        If strTransIDToLoad.Trim.Length > 0 Then
            'If yes, load it into the form.
            For Each TN As TreeNode In trvCashPayments.Nodes(0).Nodes
                If TypeOf TN.Tag Is Transaction Then
                    If CType(TN.Tag, Transaction).ID.Equals(strTransIDToLoad) Then
                        trvCashPayments.SelectedNode = TN
                        Return
                    End If
                End If
            Next
        End If

    End Sub

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Rebuilds the whole tree from the entity's transactions, so any selection is lost; callers
    ''' reset SelectedNode or the mode as needed.
    ''' </summary>
    Private Sub DrawTree()

        'Clear the existing contents of the tree.
        trvCashPayments.Nodes.Clear()

        Dim ndRoot As New TreeNode("Cash Payments")
        Dim strHeading As String
        Dim newSort As TransactionsByDateAscending
        ' Sorting this copy leaves the order of the entity's own collection untouched.
        Dim arlTemp As New ArrayList(CurrentEntity.TransactionCollection.Items)


        ' The selected item is compared with these literal captions. A caption in cmbSort that
        ' does not match one of them exactly falls to Case Else and keeps collection order.
        Select Case cmbSort.SelectedItem
            Case "Date (ascending)"
                newSort = New TransactionsByDateAscending()
                arlTemp.Sort(newSort)
            Case "Date (descending)"
                arlTemp.Sort(New TransactionsByDateDescending())
            Case "ID"
                arlTemp.Sort(New TransactionsByID())
            Case "Total Amount (desceding)"
                arlTemp.Sort(New TransactionsByAmountDescend())
            Case "Total Amount (ascending)"
                arlTemp.Sort(New TransactionsByAmountAscend())
            Case Else
                'No sort required.
        End Select

        'Loop through each of the transactions
        For Each T As Transaction In arlTemp
            ' Only cash payments dated from StartOfPeriod through EndOfPeriod, both ends
            ' inclusive, are listed. Reversed, reversal-produced and system-generated ones are
            ' listed only while the checkbox is on.
            If T.Type = TransactionType.CashPayment Then
                If (T.DateMarked >= CurrentEntity.StartOfPeriod) AndAlso (T.DateMarked <= CurrentEntity.EndOfPeriod) Then

                    'Convert the transaction class into a string for display purposes
                    strHeading = T.ToString

                    'Produce a filter that determines whether to show reversed and system generated
                    If T.Reversed OrElse T.IsProductOfReversal OrElse _
                      T.AdditionalInfoType <> AdditionalInfoType.None Then
                        'Check the state of the checkbox.
                        If chkIncludeReversalsAndAutoGen.Checked = True Then
                            'If we are told to show reversed transactions, show it.
                            Dim TN As New TreeNode(strHeading)
                            ' The Tag carries the Transaction itself; AfterSelect, the Load
                            ' handler and btnReverse read it back after a type check.
                            TN.Tag = T
                            ndRoot.Nodes.Add(TN)
                        End If
                    Else
                        'The transaction doesn't match the above criteria,
                        'therefore must be a normal transaction, so we add it
                        'to the root node.
                        Dim TN As New TreeNode(strHeading)
                        TN.Tag = T
                        ndRoot.Nodes.Add(TN)
                    End If

                End If
            End If
        Next
        'Finally, add the root node to the tree.
        trvCashPayments.Nodes.Add(ndRoot)
        ' Only the root is expanded; payments sit one level below it.
        ndRoot.Expand()
    End Sub

#End Region

#Region " Button Handlers "

    ''' <summary>
    ''' Same unsaved-change prompt as the other navigation handlers. Yes saves, and a FormState
    ''' still set afterwards means SaveChanges returned early, so the switch to a new entry is
    ''' abandoned. No discards the edits. Cancel stays on the current payment.
    ''' </summary>
    Private Sub cmdAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        If FormState IsNot Nothing Then
            If Not FormState.Equals(Utilities.ControlState(grpMain)) Then
                Dim Res As DialogResult
                Res = MessageBox.Show("The contents of this record has been changed." & ControlChars.CrLf & _
                   "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                If Res = Windows.Forms.DialogResult.Yes Then
                    'If user wish to save changes, then save changes
                    RemoveHandler trvCashPayments.AfterSelect, AddressOf trvJournals_AfterSelect
                    ' AfterSelect is detached around the save so that any selection change during
                    ' the redraw inside SaveChanges does not start a second prompt.
                    SaveChanges(True)
                    AddHandler trvCashPayments.AfterSelect, AddressOf trvJournals_AfterSelect
                    If FormState IsNot Nothing Then Exit Sub
                ElseIf Res = Windows.Forms.DialogResult.No Then
                    'Else if user chose not to save, then no action required
                    FormState = Nothing
                ElseIf Res = Windows.Forms.DialogResult.Cancel Then
                    Return
                End If
            End If
        End If

        ' Mode Add clears grpMain and locks the tree. The old lines and controller are then thrown
        ' away so the new entry starts with an empty line panel.
        Mode = FormMode.Add
        objCurrentPayment = Nothing
        TemplateName = Nothing
        pnlLines.Controls.Clear()
        objController = New CashPaymentController(Me)
        objController.Setup(2)

        Utilities.ClearControls(grpMain)
        cmbPaymentType.SelectedIndex = 0

        'Disable Taxes because in Managed Investments, only one line allowed.
        objController.DisableTaxes()


        txtReferenceNumber.Focus()
        ' The snapshot is taken after everything is cleared, so leaving the blank entry without
        ' typing anything gives no save prompt.
        FormState = Utilities.ControlState(grpMain)
        ' No node belongs to a new entry, so a cancelled navigation has nothing to restore.
        SelectedNode = Nothing
    End Sub

    ''' <summary>
    ''' Closes the form after offering to save unsaved edits, exactly as cmdAddNew_Click does. The
    ''' form stays open when the save does not go through or the user cancels.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        If FormState IsNot Nothing Then

            If Not FormState.Equals(Utilities.ControlState(grpMain)) Then

                Dim Res As DialogResult
                Res = MessageBox.Show("The contents of this record has been changed." & ControlChars.CrLf & _
                   "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                If Res = Windows.Forms.DialogResult.Yes Then
                    'If user wish to save changes, then save changes
                    RemoveHandler trvCashPayments.AfterSelect, AddressOf trvJournals_AfterSelect
                    SaveChanges(True)
                    AddHandler trvCashPayments.AfterSelect, AddressOf trvJournals_AfterSelect
                    If FormState IsNot Nothing Then Exit Sub
                ElseIf Res = Windows.Forms.DialogResult.No Then
                    'Else if user chose not to save, then no action required
                    FormState = Nothing
                ElseIf Res = Windows.Forms.DialogResult.Cancel Then
                    Return
                End If
            End If
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Abandons a new entry without a prompt and returns to browsing with empty, locked fields and
    ''' no change tracking.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Mode = FormMode.View
        Utilities.ClearControls(grpMain)
        grpMain.Enabled = False
        objCurrentPayment = Nothing
        FormState = Nothing
        SelectedNode = Nothing
    End Sub

    ''' <summary>
    ''' Processes the entry through the controller. Fields are cleared only when Process returns
    ''' True. The tree is redrawn and tracking is reset either way, so an entry that was not
    ''' processed stays on screen with no save prompt attached.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        If objController.Process() = True Then Utilities.ClearControls(grpMain)
        objCurrentPayment = Nothing
        DrawTree()
        FormState = Nothing
        SelectedNode = Nothing

    End Sub

    ''' <summary>
    ''' Callers detect success through FormState, which is set to Nothing only at the end. Every
    ''' early Return (the user answers No, validation fails, Process fails) leaves it as it was.
    ''' BlnDrawTree False skips both the redraw and the return to View mode. With grpMain enabled
    ''' but no stored payment, as in Add mode, nothing is saved but tracking is still cleared.
    ''' </summary>
    Private Sub SaveChanges(Optional ByVal BlnDrawTree As Boolean = True)
        Dim blnResult As Boolean
        'Check that the group box that holds the information is actually active.
        If grpMain.Enabled = True Then
            'Check if the payment currently loaded into the screen is indeed in fact  initialised
            If objCurrentPayment IsNot Nothing Then
                'Check if the transaction has at some previous point been reversed
                'and warn the user of the action that they are about to take.
                If objCurrentPayment.Reversed Then
                    ' Each warning gives the user a way out; answering No returns before anything
                    ' is changed.
                    If MessageBox.Show("You are about to save changes to a transaction that was reversed at some point." & ControlChars.CrLf & ControlChars.CrLf & _
                     "Are you sure you wish to do this?", "Reversed Transaction Detected", MessageBoxButtons.YesNo, _
                     MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Return
                    End If
                End If
                If objCurrentPayment.IsProductOfReversal Then
                    If MessageBox.Show("You are about to save changes to a transaction that was produced as a " & _
                      "result of reversing another transaction." & ControlChars.CrLf & ControlChars.CrLf & _
                      "Are you sure you wish to do this?", "Transaction Is A Result of Reversal", _
                      MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Return
                    End If
                End If

                'Check if any one of the link lines has been removed or if any of the line amounts
                'has been significantly changed
                If Transaction.IsSignificantlyDifferent(objCurrentPayment, objController.CreateTransaction) = True Then

                    'Check that the objController has a valid InvestmentBase object referenced
                    'before going ahead.
                    If objController.ValidateReferencedForm = True Then

                        'To avoid inconsistencies in the way transactions are processed,
                        'we reverse the original transaction and save the varied record
                        'as a NEW transaction

                        If MessageBox.Show("It appears that there have been changes made to this transaction," & _
                         ControlChars.CrLf & "which make it significantly different from an accounting viewpoint." & _
                          ControlChars.CrLf & ControlChars.CrLf & "Saving these changes involves the reversal of the " & _
                         "original transaction," & ControlChars.CrLf & "and the processing of a separate transaction." & _
                          ControlChars.CrLf & ControlChars.CrLf & "Do you wish to proceed with the reversal and " & _
                         "processing as above?", "Significant Difference", MessageBoxButtons.YesNo, _
                          MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then


                            'Attempt to process MI
                            blnResult = objController.Process()

                            ' The new transaction is processed before the original is reversed. If
                            ' Process fails, the original is left untouched and nothing is
                            ' reversed.
                            If blnResult = True Then
                                'If processed correctly, then reverse original MI
                                objCurrentPayment.Reverse(True)
                                'Reset the form.
                                Utilities.ClearControls(grpMain)
                                objCurrentPayment = Nothing

                                If BlnDrawTree = True Then DrawTree()
                            Else
                                MessageBox.Show("Changes could not be saved.", "Not Saved", _
                                 MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Return
                            End If
                        Else
                            MessageBox.Show("Changes have not been saved.", "Not Saved", _
                             MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Return
                        End If
                    Else
                        Return
                    End If
                Else

                    'Nothing vital has been so changed, proceed as per normal.
                    objCurrentPayment.ReferenceNumber = txtReferenceNumber.Text.Trim
                    ' This branch copies only the reference number, memo, paid-to card and
                    ' attachments into the stored transaction. Amounts, lines, date, bank account
                    ' and type on screen are not copied here.
                    objCurrentPayment.Memo = txtMemo.Text.Trim

                    If bclPaidTo.Card IsNot Nothing Then
                        ' With no card chosen the ID becomes an empty string rather than keeping
                        ' the old card.
                        objCurrentPayment.BusinessCardID = bclPaidTo.Card.ID
                    Else
                        objCurrentPayment.BusinessCardID = ""
                    End If

                    ' Clearing first means the attachment control's list replaces the stored
                    ' attachments rather than adding to them.
                    objCurrentPayment.Attachments.Clear()
                    ctrAttachments.AttachItems(objCurrentPayment)

                    Utilities.ClearControls(grpMain)
                    MessageBox.Show("Current cash payment successfully saved.", "Save Cash Payment", _
                     MessageBoxButtons.OK, MessageBoxIcon.Information)

                    objCurrentPayment = Nothing
                End If

                ' The fields were cleared above, so returning to View leaves an empty, locked
                ' group.
                If BlnDrawTree = True Then Mode = FormMode.View

                'Save the current entity.
                Controller.SaveCurrentEntity(False)
            End If
        Else
            'Save the current entity.
            Controller.SaveCurrentEntity(False)
            ' With grpMain locked nothing is being edited, so Save only writes the entity file.
            MessageBox.Show("Entity file has been updated and saved.", "Entity Saved", _
               MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        FormState = Nothing
        SelectedNode = Nothing
    End Sub

    ''' <summary>
    ''' SaveChanges already clears FormState and SelectedNode when it finishes. This repeats it
    ''' whenever no payment remains loaded afterwards.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveChanges(True)
        If objCurrentPayment Is Nothing Then
            FormState = Nothing
            SelectedNode = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Reverses the selected payment after a chain of confirmations. Each kind of system-generated
    ''' transaction gets its own warning, then come warnings for one already reversed or itself
    ''' produced by a reversal, then a final confirmation. Any No returns at once and leaves
    ''' FormState and SelectedNode untouched. Other AdditionalInfoType values get no extra warning.
    ''' </summary>
    Private Sub btnReverse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReverse.Click
        If trvCashPayments.SelectedNode IsNot Nothing Then
            If TypeOf trvCashPayments.SelectedNode.Tag Is Transaction Then

                ' The transaction comes from the tree selection, not from objCurrentPayment, so
                ' unsaved edits on screen play no part in the reversal.
                Dim TransToReverse = CType(trvCashPayments.SelectedNode.Tag, Transaction)

                'Determine whether the transaction to be reversed has
                'been generated by the system.
                Select Case TransToReverse.AdditionalInfoType

                    Case AdditionalInfoType.AssetPurchase
                        If MessageBox.Show("This transaction was created to record the addition of an asset." & ControlChars.CrLf & ControlChars.CrLf & _
                         "Automatically generated transactions like this should not be reversed manually," & ControlChars.CrLf & _
                         "because changes made to the transaction will not be reflected in the asset record." & ControlChars.CrLf & ControlChars.CrLf & _
                         "Please change remove the asset record instead as that modification will also update purchase transactions." & ControlChars.CrLf & ControlChars.CrLf & _
                         "Do you still want to continue and reverse this transaction?", "Do not reverse this transaction.", MessageBoxButtons.YesNo, _
                         MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                            Return
                        End If

                    Case AdditionalInfoType.AssetSale
                        If MessageBox.Show("This transaction was created to record the sale of an asset or part of an asset." & ControlChars.CrLf & ControlChars.CrLf & _
                         "Automatically generated transactions like this should not be reversed manually," & ControlChars.CrLf & _
                         "because changes made to the transaction will not be reflected in the asset record." & ControlChars.CrLf & ControlChars.CrLf & _
                         "If the transaction appears to have been incorrect, please reverse the sale and reprocess it." & ControlChars.CrLf & ControlChars.CrLf & _
                         "Do you still want to continue and reverse this transaction?", "Do not reverse this transaction.", MessageBoxButtons.YesNo, _
                         MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                            Return
                        End If

                    Case AdditionalInfoType.CapitalReturn
                        If MessageBox.Show("This transaction was created to record the effects of a capital return for an asset." & ControlChars.CrLf & ControlChars.CrLf & _
                         "Automatically generated transactions like this should not be reversed manually," & ControlChars.CrLf & _
                         "because changes made to the transaction will not be reflected in the asset record." & ControlChars.CrLf & ControlChars.CrLf & _
                         "If the transaction appears to have been incorrect, please reverse the capital return event and reprocess it." & ControlChars.CrLf & _
                         ControlChars.CrLf & _
                         "Do you still want to continue and reverse this transaction?", "Do not reverse this transaction.", MessageBoxButtons.YesNo, _
                         MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                            Return
                        End If

                    Case AdditionalInfoType.Demerger
                        If MessageBox.Show("This transaction was created to record the effects of a demerger (spin-off)." & ControlChars.CrLf & ControlChars.CrLf & _
                         "Automatically generated transactions like this should not be reversed manually," & ControlChars.CrLf & _
                         "because changes made to the transaction will not be reflected in the asset record." & ControlChars.CrLf & ControlChars.CrLf & _
                         "If the transaction appears to have been incorrect, please reverse the demerger event and reprocess it." & ControlChars.CrLf & _
                         ControlChars.CrLf & _
                         "Do you still want to continue and reverse this transaction?", "Do not reverse this transaction.", MessageBoxButtons.YesNo, _
                         MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                            Return
                        End If

                    Case AdditionalInfoType.ScripForScrip
                        If MessageBox.Show("This transaction was created to record the effects of a scrip for scrip rollover." & ControlChars.CrLf & ControlChars.CrLf & _
                         "Automatically generated transactions like this should not be reversed manually," & ControlChars.CrLf & _
                         "because changes made to the transaction will not be reflected in the asset record." & ControlChars.CrLf & ControlChars.CrLf & _
                         "If the transaction appears to have been incorrect, please reverse the scrip for scrip rollover event and reprocess it." & ControlChars.CrLf & _
                         ControlChars.CrLf & _
                         "Do you still want to continue and reverse this transaction?", "Do not reverse this transaction.", MessageBoxButtons.YesNo, _
                         MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                            Return
                        End If


                End Select


                'Check if the transaction has already been reversed.
                If TransToReverse.Reversed Then
                    If MessageBox.Show("This transaction has already been reversed at some previous time." & _
                      ControlChars.CrLf & ControlChars.CrLf & "Would you like continue and process another " & _
                      "reversal for this transaction?", "Already Reversed.", _
                      MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                        Return
                    End If
                End If

                'check if this transaction is the product of a reversal
                If TransToReverse.IsProductOfReversal Then
                    'warn the user before reversing a reversal
                    If MessageBox.Show("This transaction is the product of the reversal of another transaction." & _
                    ControlChars.CrLf & ControlChars.CrLf & "Would you like continue and process a reversal " & _
                    "of this transaction?", "Product of Past Reversal.", _
                      MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                        Return
                    End If

                End If


                If MessageBox.Show("Are you sure you wish to process a Reversal for: " & CType(trvCashPayments.SelectedNode.Tag, Transaction).ID & "?", _
                 "Reverse?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' Afterwards the group is locked in View mode and the tree is rebuilt, so the
                    ' list shows the result of the reversal under the current filter.
                    CType(trvCashPayments.SelectedNode.Tag, Transaction).Reverse(True)
                    Mode = FormMode.View
                    DrawTree()
                End If
            Else
                ' Reached when the root node is selected; its Tag is never set, so the type check
                ' fails.
                MessageBox.Show("Please select which transaction you wish to reverse.", "None Selected.", _
                  MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End If
        Else
            MessageBox.Show("Please select which transaction you wish to reverse.", "None Selected.", _
              MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End If
        ' These resets run on both the reversal path and the nothing-selected paths, dropping
        ' change tracking for whatever is still shown.
        FormState = Nothing
        SelectedNode = Nothing
    End Sub

#End Region

#Region " Control Handlers "

    Private Sub cbxAllocated_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxAllocated.TextChanged
        ' Whenever the allocated text changes, the total amount is set to the total including tax.
        cbxTotalAmount.DecimalValue = cbxTotalIncTax.DecimalValue
    End Sub

    Private Sub cmbJournalType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPaymentType.SelectedIndexChanged
        ' Index 0 is the placeholder, so taxes stay disabled until a real payment type is picked.
        ' Every control in pnlLines is cast to ReceiptPaymentLine below, so the panel must hold
        ' only line controls.
        If cmbPaymentType.SelectedIndex = 0 Then
            objController.DisableTaxes()
        Else
            objController.EnableTaxes()
        End If
        For Each PR As ReceiptPaymentLine In pnlLines.Controls
            PR.PaymentReceiptType = CStr(cmbPaymentType.SelectedItem)
        Next
    End Sub

    Private Sub lnkAddLine_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddLine.LinkClicked
        ' A line added while the placeholder is selected gets the placeholder text as its type;
        ' the payment type handler updates it when a real type is picked.
        objController.AddLine.PaymentReceiptType = CStr(cmbPaymentType.SelectedItem)
    End Sub

#End Region

#Region " Other Controls "

    ''' <summary>
    ''' Toggling the filter redraws the tree, which drops the selection, so unsaved edits are
    ''' offered for saving first. A save that does not go through, or Cancel, returns without
    ''' redrawing and leaves the checkbox in its new state.
    ''' </summary>
    Private Sub chkIncludeReversals_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIncludeReversalsAndAutoGen.CheckedChanged
        'Check to see if there are details on the screen that have changed.
        If FormState IsNot Nothing Then
            If Not FormState.Equals(Utilities.ControlState(grpMain)) Then
                Dim Res As DialogResult

                Res = MessageBox.Show("The contents of this record has been changed." & ControlChars.CrLf & _
                   "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)

                If Res = Windows.Forms.DialogResult.Yes Then
                    'If user wish to save changes, then save changes
                    RemoveHandler trvCashPayments.AfterSelect, AddressOf trvJournals_AfterSelect
                    SaveChanges(True)
                    AddHandler trvCashPayments.AfterSelect, AddressOf trvJournals_AfterSelect
                    If FormState IsNot Nothing Then Exit Sub
                ElseIf Res = Windows.Forms.DialogResult.No Then
                    'Else if user chose not to save, then no action required
                    FormState = Nothing
                ElseIf Res = Windows.Forms.DialogResult.Cancel Then
                    Return
                End If
            End If
        End If
        'Redraw Tree.
        DrawTree()
    End Sub

    ''' <summary>
    ''' Runs on every selection change. Handlers that change the selection themselves detach it
    ''' first, which keeps a restore of the previous node from raising a second prompt.
    ''' </summary>
    Private Sub trvJournals_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvCashPayments.AfterSelect
        'Check to see if there are details on the screen that have changed.
        If FormState IsNot Nothing Then
            If Not FormState.Equals(Utilities.ControlState(grpMain)) Then
                Dim Res As DialogResult

                Res = MessageBox.Show("The contents of this record has been changed." & ControlChars.CrLf & _
                   "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)

                If Res = Windows.Forms.DialogResult.Yes Then
                    'If user wish to save changes, then save changes
                    RemoveHandler trvCashPayments.AfterSelect, AddressOf trvJournals_AfterSelect
                    SaveChanges(True)
                    ' A save that did not go through keeps the edited payment selected.
                    If FormState IsNot Nothing AndAlso SelectedNode IsNot Nothing Then trvCashPayments.SelectedNode = SelectedNode
                    AddHandler trvCashPayments.AfterSelect, AddressOf trvJournals_AfterSelect
                    If FormState IsNot Nothing Then Exit Sub
                ElseIf Res = Windows.Forms.DialogResult.No Then
                    'Else if user chose not to save, then no action required
                    FormState = Nothing
                ElseIf Res = Windows.Forms.DialogResult.Cancel Then
                    ' Cancel puts back the node whose edits are on screen, with the handler
                    ' detached so the restore does not prompt again.
                    If SelectedNode IsNot Nothing Then
                        RemoveHandler trvCashPayments.AfterSelect, AddressOf trvJournals_AfterSelect
                        trvCashPayments.SelectedNode = SelectedNode
                        AddHandler trvCashPayments.AfterSelect, AddressOf trvJournals_AfterSelect
                    End If
                    Return
                End If
            End If
        End If


        'Continue with reloading the processing as user did not need to save changes
        If (trvCashPayments.SelectedNode IsNot Nothing) AndAlso _
        (trvCashPayments.SelectedNode.Tag IsNot Nothing) AndAlso _
        (TypeOf trvCashPayments.SelectedNode.Tag Is Transaction) Then
            ShowTransaction(CType(trvCashPayments.SelectedNode.Tag, Transaction))
            ' The snapshot is taken after the payment is drawn, so only later user edits count as
            ' changes.
            FormState = Utilities.ControlState(grpMain)
            SelectedNode = trvCashPayments.SelectedNode
        Else
            ' Selecting the root, or nothing, shows an empty, locked group and stops tracking.
            Utilities.ClearControls(grpMain)
            Mode = FormMode.View
            FormState = Nothing
            SelectedNode = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Fills grpMain and rebuilds the line controls from a stored transaction, so it can be edited
    ''' and then saved with SaveChanges. The warnings about system-generated kinds are shown only
    ''' when the form was not opened for a specific transaction ID.
    ''' </summary>
    Private Sub ShowTransaction(ByVal argTrans As Transaction)
        If strTransIDToLoad.Trim.Length = 0 Then
            Dim objTrans As Transaction = argTrans
            Select Case objTrans.AdditionalInfoType

                Case AdditionalInfoType.AssetPurchase
                    MessageBox.Show("This transaction was created to record the addition of an asset." & ControlChars.CrLf & ControlChars.CrLf & _
                    "Automatically generated transactions like this should not be edited manually," & ControlChars.CrLf & _
                    "because changes made to the transaction will not be reflected in the asset record." & ControlChars.CrLf & ControlChars.CrLf & _
                    "Please change the asset record instead as that modification will also update purchase transactions.", _
                    "Do not modify this transaction", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                Case AdditionalInfoType.AssetSale
                    MessageBox.Show("This transaction was created to record the sale of an asset or part of an asset." & ControlChars.CrLf & ControlChars.CrLf & _
                   "Automatically generated transactions like this should not be edited manually," & ControlChars.CrLf & _
                   "because changes made to the transaction will not be reflected in the asset record." & ControlChars.CrLf & ControlChars.CrLf & _
                   "If the transaction appears to have been incorrect, please reverse the sale and reprocess it.", _
                   "Do not modify this transaction", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                Case AdditionalInfoType.CapitalReturn
                    MessageBox.Show("This transaction was created to record the effects of a capital return for an asset." & ControlChars.CrLf & ControlChars.CrLf & _
                    "Automatically generated transactions like this should not be edited manually," & ControlChars.CrLf & _
                    "because changes made to the transaction will not be reflected in the asset record." & ControlChars.CrLf & ControlChars.CrLf & _
                    "If the transaction appears to have been incorrect, please reverse the capital return event and reprocess it.", _
                    "Do not modify this transaction", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                Case AdditionalInfoType.Demerger
                    MessageBox.Show("This transaction was created to record the effects of a demerger (spin-off)." & ControlChars.CrLf & ControlChars.CrLf & _
                    "Automatically generated transactions like this should not be edited manually," & ControlChars.CrLf & _
                    "because changes made to the transaction will not be reflected in the asset record." & ControlChars.CrLf & ControlChars.CrLf & _
                    "If the transaction appears to have been incorrect, please reverse the demerger event and reprocess it.", _
                    "Do not modify this transaction", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                Case AdditionalInfoType.ScripForScrip
                    MessageBox.Show("This transaction was created to record the effects of a scrip for scrip rollover." & ControlChars.CrLf & ControlChars.CrLf & _
                    "Automatically generated transactions like this should not be edited manually," & ControlChars.CrLf & _
                    "because changes made to the transaction will not be reflected in the asset record." & ControlChars.CrLf & ControlChars.CrLf & _
                    "If the transaction appears to have been incorrect, please reverse the scrip for scrip rollover event and reprocess it.", _
                    "Do not modify this transaction", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            End Select
        End If

        'Set the form to display-only
        Mode = FormMode.View
        ' View mode locks grpMain. Re-enabling it makes a shown payment editable while the buttons
        ' keep their browsing layout.
        grpMain.Enabled = True

        txtPaymentID.Text = argTrans.ID
        TemplateName = argTrans.TemplateName
        txtReferenceNumber.Text = argTrans.ReferenceNumber
        cbxTotalIncTax.DecimalValue = argTrans.TotalAmount
        dctDate.DateValue = argTrans.DateMarked

        txtMemo.Text = argTrans.Memo
        ' The bank account and payment type are matched by selecting the stored object or text, so
        ' the combos must already hold the entity's accounts and types from the Load handler.
        cmbBankAccount.SelectedItem = CType(CurrentEntity.BankAccountCollection.GetObjectById(argTrans.BankAccountID), BankAccount)
        cmbPaymentType.SelectedItem = argTrans.PaymentReceiptJournalType
        bclPaidTo.Card = CurrentEntity.BusinessCardCollection.GetCardByID(argTrans.BusinessCardID)


        pnlLines.Controls.Clear()

        ' A new controller is created after the panel is cleared, so the lines added below belong
        ' only to this payment.
        objController = New CashPaymentController(Me)


        ' Automatically generated tax and bank lines are skipped; each remaining line becomes one
        ' line control.
        For Each Li As LineItem In TransactionDisplayHelper.GetLinesToDisplay(argTrans)
            'Show all valid lines to the user
            If Not Li.AutoGeneratedTax AndAlso Not Li.AutoGeneratedBankLine Then
                Dim R = objController.AddLine()
                R.PaymentReceiptType = CStr(cmbPaymentType.SelectedItem)

                Dim BC = CType(CurrentEntity.BusinessCardCollection.GetObjectById(Li.InvestorID), BusinessCard)
                If BC IsNot Nothing Then
                    R.cboInvestor.SelectedItem = BC
                    ' Index 0 after selecting the card is taken to mean the card is not among the
                    ' line's investors. The user is told, and the line shows as untagged.
                    If R.cboInvestor.SelectedIndex = 0 Then
                        MessageBox.Show("One of the lines in this transaction was tagged to an investor (" & BC.CardName & ")," & ControlChars.CrLf & _
                        "however they are no longer listed as an investor in this entity." & ControlChars.CrLf & ControlChars.CrLf & _
                        "For this reason the line is displayed as not being tagged to the investor." & ControlChars.CrLf & ControlChars.CrLf & _
                        "For full details of this transaction, please see the Transaction Reporter.", "Investor missing", MessageBoxButtons.OK, _
                        MessageBoxIcon.Exclamation)
                    End If
                End If

                ' Only the first asset ID of a line is shown. A physical asset is selected
                ' directly. A financial asset is matched by Code against the FinancialBlock
                ' entries, and if several match, the last one ends selected.
                If Li.AssetIDList IsNot Nothing AndAlso Li.AssetIDList.Count > 0 Then
                    Dim Ast = CType(CurrentEntity.AssetCollection.GetObjectById(CStr(Li.AssetIDList(0))), Asset)
                    If TypeOf Ast Is PhysicalAsset Then
                        R.cboAsset.SelectedItem = Ast
                    ElseIf TypeOf Ast Is FinancialBase Then
                        For Each Item In R.cboAsset.Items
                            If TypeOf Item Is FinancialBlock Then
                                If CType(Item, FinancialBlock).Code.Equals(CType(Ast, FinancialBase).Code) Then
                                    R.cboAsset.SelectedItem = Item
                                End If
                            End If
                        Next
                    End If
                Else
                    ' A line with no asset IDs gets index 0, the first entry of the asset list.
                    R.cboAsset.SelectedIndex = 0
                End If

                Dim A = CurrentEntity.AccountCollection.GetAccount(Li.AccountNumber)
                If A IsNot Nothing Then
                    R.aclAccount.Account = A
                End If

                Dim Ct = CType(CurrentEntity.ConsumptionTaxCollection.GetObjectById(Li.TaxID), ConsumptionTax)

                If Ct IsNot Nothing Then
                    R.cboTax.SelectedItem = Ct
                End If

                Dim dec = Li.Amount

                'Add on tax content to total amount
                If Ct IsNot Nothing Then
                    ' The tax is added back onto the stored line amount and rounded to two places;
                    ' for example, 100.00 at 10 percent gives Round(100 * 1.1, 2) = 110.00.
                    ' Math.Round with a digit count rounds exact midpoints to even.
                    dec = Math.Round((dec * (1 + (Ct.Percentage / 100))), 2)
                End If
                R.cbxAmount.DecimalValue = dec


                ' The attachment control is linked to the whole transaction once per displayed
                ' line. A payment with no displayed lines leaves the link unchanged.
                ctrAttachments.SetLinkedObject(CType(argTrans, ManageInvestObjectBase))

            End If
        Next
        ' Called once all lines exist. objCurrentPayment is set afterwards so SaveChanges compares
        ' the screen against this transaction.
        objController.UpdateHandler()
        objCurrentPayment = argTrans
    End Sub

    ''' <summary>
    ''' Same prompt as the filter checkbox, since redrawing the tree drops the selection.
    ''' </summary>
    Private Sub cmbSort_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSort.SelectedIndexChanged
        'Check to see if there are details on the screen that have changed.
        If FormState IsNot Nothing Then
            If Not FormState.Equals(Utilities.ControlState(grpMain)) Then
                Dim Res As DialogResult

                Res = MessageBox.Show("The contents of this record has been changed." & ControlChars.CrLf & _
                   "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)

                If Res = Windows.Forms.DialogResult.Yes Then
                    'If user wish to save changes, then save changes
                    RemoveHandler trvCashPayments.AfterSelect, AddressOf trvJournals_AfterSelect
                    SaveChanges(True)
                    AddHandler trvCashPayments.AfterSelect, AddressOf trvJournals_AfterSelect
                    If FormState IsNot Nothing Then Exit Sub
                ElseIf Res = Windows.Forms.DialogResult.No Then
                    'Else if user chose not to save, then no action required
                    FormState = Nothing
                ElseIf Res = Windows.Forms.DialogResult.Cancel Then
                    Return
                End If
            End If
        End If
        'Redraw Tree.
        DrawTree()
    End Sub

#End Region

    Private Sub cbxTotalIncTax_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxTotalIncTax.TextChanged
        ' Keeps the total amount equal to the total including tax.
        cbxTotalAmount.DecimalValue = cbxTotalIncTax.DecimalValue

        'If there is only one line in the collection, and it is at Add mode,
        'then make the value in the line the same.
        'This caters for single line transactions.
        If pnlLines.Controls.Count > 0 AndAlso Me.Mode = FormMode.Add Then
            With CType(pnlLines.Controls(0), ReceiptPaymentLine)
                .cbxAmount.DecimalValue = cbxTotalIncTax.DecimalValue
            End With
        End If
    End Sub

    ''' <summary>
    ''' Pre-fills a new entry from an existing transaction, such as a saved template. The form goes
    ''' to Add mode, so processing records a new transaction from the copied values. Unlike
    ''' ShowTransaction, it shows no warnings about system-generated transactions or missing
    ''' investors.
    ''' </summary>
    Public Sub LoadTransaction(ByVal argTrans As Transaction)
        Mode = FormMode.Add
        grpMain.Enabled = True


        ' Save-as-template is checked and then hidden, so the user cannot change it for an entry
        ' built this way.
        chkSaveTemplate.Checked = True
        chkSaveTemplate.Visible = False
        TemplateName = argTrans.TemplateName

        txtPaymentID.Text = argTrans.ID
        txtReferenceNumber.Text = argTrans.ReferenceNumber
        cbxTotalIncTax.DecimalValue = argTrans.TotalAmount
        bclPaidTo.Card = CurrentEntity.BusinessCardCollection.GetCardByID(argTrans.BusinessCardID)

        dctDate.DateValue = argTrans.DateMarked
        txtMemo.Text = argTrans.Memo

        cmbPaymentType.SelectedItem = argTrans.PaymentReceiptJournalType
        bclPaidTo.Card = CurrentEntity.BusinessCardCollection.GetCardByID(argTrans.BusinessCardID)

        pnlLines.Controls.Clear()

        ' Fresh controller for the rebuilt lines, as in ShowTransaction.
        objController = New CashPaymentController(Me)


        For Each Li As LineItem In TransactionDisplayHelper.GetLinesToDisplay(argTrans)
            'Show all valid lines to the user
            If Not Li.AutoGeneratedTax AndAlso Not Li.AutoGeneratedBankLine Then
                Dim R = objController.AddLine()
                R.PaymentReceiptType = CStr(cmbPaymentType.SelectedItem)

                Dim BC = CType(CurrentEntity.BusinessCardCollection.GetObjectById(Li.InvestorID), BusinessCard)
                ' An investor that is no longer listed is left unselected here without a message.
                If BC IsNot Nothing Then R.cboInvestor.SelectedItem = BC

                If Li.AssetIDList IsNot Nothing AndAlso Li.AssetIDList.Count > 0 Then
                    Dim Ast = CType(CurrentEntity.AssetCollection.GetObjectById(CStr(Li.AssetIDList(0))), Asset)
                    If TypeOf Ast Is PhysicalAsset Then
                        R.cboAsset.SelectedItem = Ast
                    ElseIf TypeOf Ast Is FinancialBase Then
                        For Each Item In R.cboAsset.Items
                            If TypeOf Item Is FinancialBlock Then
                                If CType(Item, FinancialBlock).Code.Equals(CType(Ast, FinancialBase).Code) Then
                                    R.cboAsset.SelectedItem = Item
                                End If
                            End If
                        Next
                    End If
                Else
                    R.cboAsset.SelectedIndex = 0
                End If

                Dim A = CurrentEntity.AccountCollection.GetAccount(Li.AccountNumber)
                If A IsNot Nothing Then
                    R.aclAccount.Account = A
                End If

                Dim Ct = CType(CurrentEntity.ConsumptionTaxCollection.GetObjectById(Li.TaxID), ConsumptionTax)

                If Ct IsNot Nothing Then
                    R.cboTax.SelectedItem = Ct
                End If

                Dim dec = Li.Amount

                'Add on tax content to total amount
                If Ct IsNot Nothing Then
                    ' Same gross-up as ShowTransaction; 50.00 at 10 percent becomes Round(50 *
                    ' 1.1, 2) = 55.00.
                    dec = Math.Round((dec * (1 + (Ct.Percentage / 100))), 2)
                End If
                R.cbxAmount.DecimalValue = dec

                ctrAttachments.SetLinkedObject(CType(argTrans, ManageInvestObjectBase))

            End If
        Next
        objController.UpdateHandler()
        ' objCurrentPayment points at the source transaction even in Add mode; the process button
        ' sets it back to Nothing after processing.
        objCurrentPayment = argTrans
    End Sub

    Private Sub lnkFxCalc_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFxCalc.LinkClicked
        ' A new calculator form is created and shown without blocking on each click, so several
        ' can be open at once.
        Dim Frm As New FrmForeignExchange
        Frm.Show()
    End Sub

End Class
