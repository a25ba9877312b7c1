''' <summary>
''' Lets the user browse, add, edit and remove the current entity's consumption taxes, shown in a
''' tree grouped by tax code. Selecting a tax node loads it into the grpMain panel and records a
''' text snapshot of the panel in FormState and the node in SelectedNode. Leaving the record, by
''' exit, add-new or a new selection, compares the panel with that snapshot and offers to save
''' through SaveChanges. SaveChanges leaves FormState set when validation fails, and callers read
''' that as a failed save. Add mode builds a new tax from the panel, while View mode edits the tax
''' held in objCurrenTax.
''' </summary>
Public Class FrmConsumptionTax

    ''' <summary>
    ''' Backing field for Mode; assign through the property so the buttons, tree and panel are
    ''' switched with it.
    ''' </summary>
    Public enuMode As FormMode

    ''' <summary>
    ''' The tax whose values are loaded in the panel and are written back by SaveChanges; Nothing in
    ''' Add mode, after Cancel, and when a group node or no node is selected.
    ''' </summary>
    Public objCurrenTax As ConsumptionTax

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub FrmTax_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CascadeHelp(Me, "ConsumptionTaxes.htm")

        DrawList()
        ' Starting in View mode leaves the panel cleared and disabled until a tax node is
        ' selected.
        Mode = FormMode.View
    End Sub

    Public Property Mode() As FormMode
        Get
            Return enuMode
        End Get
        Set(ByVal Value As FormMode)
            ' Add mode hides the four account pickers and their labels and locks the tree, so the
            ' user can only finish with Add or Cancel; View mode restores them. Both modes clear
            ' the panel.
            Select Case Value
                Case FormMode.Add
                    btnAdd.Visible = True
                    btnCancel.Visible = True
                    btnAddNew.Visible = False
                    btnExit.Visible = False
                    btnSave.Visible = False
                    btnRemove.Visible = False
                    trvTaxes.Enabled = False

                    Label7.Visible = False
                    Label8.Visible = False
                    Label9.Visible = False
                    Label10.Visible = False
                    aclClearingAccount.Visible = False
                    aclCollectedAccount.Visible = False
                    aclExpenseAccount.Visible = False
                    aclPaidAccount.Visible = False

                    ClearControls(grpMain)

                    grpMain.Enabled = True

                Case FormMode.View
                    btnAdd.Visible = False
                    btnCancel.Visible = False
                    btnAddNew.Visible = True
                    btnSave.Visible = True
                    btnExit.Visible = True
                    btnRemove.Visible = True
                    trvTaxes.Enabled = True

                    Label7.Visible = True
                    Label8.Visible = True
                    Label9.Visible = True
                    Label10.Visible = True
                    aclClearingAccount.Visible = True
                    aclCollectedAccount.Visible = True
                    aclExpenseAccount.Visible = True
                    aclPaidAccount.Visible = True

                    ClearControls(grpMain)
                    grpMain.Enabled = False
            End Select

            enuMode = Value
        End Set
    End Property

    Private Sub DrawList()
        ' Every node is rebuilt, so TreeNode references held elsewhere, such as SelectedNode, no
        ' longer belong to the tree afterwards.
        trvTaxes.Nodes.Clear()
        Dim StrNodeCode As String
        Dim NdCode As TreeNode, NdTax As TreeNode
        For Each StrNodeCode In GlobalValues.CurrentEntity.ConsumptionTaxCollection.GetUniqueCodes
            NdCode = New TreeNode(StrNodeCode)
            For Each TxTitle As ConsumptionTax In GlobalValues.CurrentEntity.ConsumptionTaxCollection.Items
                ' A tax is placed under a group only when its trimmed, upper-cased Code equals the
                ' group string exactly; for example a Code of " gst" lands under "GST". Tag keeps
                ' the tax object so it can be found again after a rebuild.
                If TxTitle.Code.Trim.ToUpper.Equals(StrNodeCode) Then
                    NdTax = New TreeNode(TxTitle.FullCode)
                    NdTax.Tag = TxTitle
                    NdCode.Nodes.Add(NdTax)
                End If
            Next
            trvTaxes.Nodes.Add(NdCode)
        Next
        trvTaxes.ExpandAll()
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' FormState is Nothing when no record is loaded; otherwise any difference from the
        ' snapshot means unsaved edits.
        If Not FormState Is Nothing Then
            If Not FormState.Equals(ControlState(grpMain)) Then
                Dim drsResult As DialogResult = MessageBox.Show("The contents of this record has been changed." & ControlChars.NewLine & "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                If drsResult = DialogResult.Yes Then
                    ' The selection handler is detached during the save so that any AfterSelect
                    ' raised while SaveChanges rebuilds the tree does not run the unsaved-changes
                    ' prompt again.
                    RemoveHandler trvTaxes.AfterSelect, AddressOf trvTaxes_SelectedIndexChanged
                    SaveChanges()
                    AddHandler trvTaxes.AfterSelect, AddressOf trvTaxes_SelectedIndexChanged
                    ' A snapshot still held means the save did not go through, so the form stays open.
                    If Not FormState Is Nothing Then Exit Sub
                ElseIf drsResult = DialogResult.No Then
                    ' Choosing No discards the edits by dropping the snapshot.
                    Me.FormState = Nothing
                ElseIf drsResult = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If
        Me.Close()
    End Sub

    Private Sub cmdAddNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        If Not FormState Is Nothing Then
            ' Same unsaved-changes prompt as on exit; a failed save or Cancel keeps the current
            ' record instead of entering Add mode.
            If Not FormState.Equals(ControlState(grpMain)) Then
                Dim drsResult As DialogResult = MessageBox.Show("The contents of this record has been changed." & ControlChars.NewLine & "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                If drsResult = DialogResult.Yes Then
                    RemoveHandler trvTaxes.AfterSelect, AddressOf trvTaxes_SelectedIndexChanged
                    SaveChanges()
                    AddHandler trvTaxes.AfterSelect, AddressOf trvTaxes_SelectedIndexChanged
                    If Not FormState Is Nothing Then Exit Sub
                ElseIf drsResult = DialogResult.No Then
                    Me.FormState = Nothing
                ElseIf drsResult = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If
        Mode = FormMode.Add
        objCurrenTax = Nothing
        ClearControls(grpMain)
        txtTaxCode.Focus()
        ' The snapshot is taken of the empty panel, so leaving Add mode without typing anything
        ' raises no save prompt.
        FormState = ControlState(grpMain)
        ' There is no previous node to return to while adding.
        SelectedNode = Nothing
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel discards the entry without a prompt and drops both the snapshot and the
        ' remembered node.
        Mode = FormMode.View
        grpMain.Enabled = False
        objCurrenTax = Nothing
        FormState = Nothing
        SelectedNode = Nothing
    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Validation includes the duplicate check; because objCurrenTax is Nothing in Add mode,
        ' the new Code and SubCode are compared against every existing tax.
        If ValidateInput(True) = True Then
            Dim objTax As ConsumptionTax = CreateTax()
            ' The new tax is passed to the setup utilities with the entity's culture before it
            ' joins the collection; its account numbers come from the pickers, which Add mode hid
            ' and cleared.
            SetupUtilities.AddNewTaxAccounts(GlobalValues.CurrentEntity.CultureInfo, objTax)
            GlobalValues.CurrentEntity.ConsumptionTaxCollection.Add(objTax)
            ClearControls(grpMain)
            grpMain.Enabled = False
            Mode = FormMode.View
            DrawList()
            objCurrenTax = Nothing
            FormState = Nothing
            SelectedNode = Nothing
        End If
    End Sub

    Private Sub SaveChanges(Optional ByVal BlnDrawTree As Boolean = True)
        ' Editing is only possible when a tax is loaded and the panel is enabled; in any other
        ' case the else branch just redraws, persists the entity and confirms the save.
        If Not (objCurrenTax Is Nothing OrElse grpMain.Enabled = False) Then
            ' Duplicates are checked on edit against every tax other than the one being edited.
            If ValidateInput(True) Then
                ' ValidateInput strips "%" anywhere, but only trailing spaces and "%" are trimmed
                ' here. For example "%5" passes validation as 5 but fails this check, so the user
                ' sees this message instead of a conversion error below.
                If Not IsNumeric(txtRate.Text.TrimEnd(" %".ToCharArray())) Then
                    MessageBox.Show("The value entered for Rate could not be converted to a numerical figure." & ControlChars.NewLine & "Please change this value and try again.", "Rate Not Numeric", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                If Not IsNumeric(txtInputCredit.Text.TrimEnd(" %".ToCharArray())) Then
                    MessageBox.Show("The value entered for Input Credit could not be converted to a numerical figure." & ControlChars.NewLine & "Please change this value and try again.", "Input Credit", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                ' Code and SubCode keep the case the user typed, whereas CreateTax upper-cases
                ' them; DrawList and the duplicate check compare upper-cased values.
                objCurrenTax.Code = txtTaxCode.Text.Trim
                objCurrenTax.SubCode = txtTaxSubCode.Text.Trim
                objCurrenTax.Description = txtTaxDescription.Text.Trim
                objCurrenTax.Percentage = CDec(txtRate.Text.TrimEnd(" %".ToCharArray))
                objCurrenTax.InputCreditPercent = CDec(txtInputCredit.Text.TrimEnd(" %".ToCharArray))
                objCurrenTax.ClearingAccountNumber = aclClearingAccount.AccountNumber
                objCurrenTax.CollectedAccountNumber = aclCollectedAccount.AccountNumber
                objCurrenTax.ExpenseAccountNumber = aclExpenseAccount.AccountNumber
                objCurrenTax.PaidAccountNumber = aclPaidAccount.AccountNumber
                ' The collection is updated before the entity is persisted, and the tree is
                ' redrawn so a changed code moves the tax to its new group.
                GlobalValues.CurrentEntity.ConsumptionTaxCollection.Update(objCurrenTax)
                If BlnDrawTree Then DrawList()
                Mode = FormMode.View
                Controller.SaveCurrentEntity(False)
            Else
                ' Leaving here keeps FormState set, which the callers take as a failed save.
                Exit Sub
            End If
        Else
            If BlnDrawTree Then DrawList()
            Mode = FormMode.View
            Controller.SaveCurrentEntity(False)
            MessageBox.Show("Entity file has been updated and saved.", "Entity Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' Clearing the snapshot signals success to callers, and since the tree may have been
        ' rebuilt, the remembered node is dropped too.
        FormState = Nothing
        SelectedNode = Nothing
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveChanges()
    End Sub

    Private Sub trvTaxes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvTaxes.AfterSelect
        If Not FormState Is Nothing Then
            If Not FormState.Equals(ControlState(grpMain)) Then
                Dim drsResult As DialogResult = MessageBox.Show("The contents of this record has been changed." & ControlChars.NewLine & "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                If drsResult = DialogResult.Yes Then
                    ' The clicked tax is captured before saving because DrawList replaces every
                    ' node, leaving e.Node detached; the new node is found again by its Tag.
                    Dim objClicked As Object = e.Node.Tag
                    RemoveHandler trvTaxes.AfterSelect, AddressOf trvTaxes_SelectedIndexChanged
                    SaveChanges()
                    If Not FormState Is Nothing Then
                        ' The save did not go through: the edited tax stays selected with its edits.
                        trvTaxes.SelectedNode = SelectedNode
                        AddHandler trvTaxes.AfterSelect, AddressOf trvTaxes_SelectedIndexChanged
                        Exit Sub
                    End If
                    ' A group node has no Tag, so no node is reselected and the loading code below
                    ' then sees whatever selection remains after the rebuild.
                    If Not objClicked Is Nothing Then trvTaxes.SelectedNode = Utilities.FindNodeByTag(trvTaxes.Nodes, objClicked)
                    AddHandler trvTaxes.AfterSelect, AddressOf trvTaxes_SelectedIndexChanged
                ElseIf drsResult = DialogResult.No Then
                    Me.FormState = Nothing
                ElseIf drsResult = DialogResult.Cancel Then
                    ' Cancel moves the highlight back to the node being edited, with the handler
                    ' detached so this reselection does not prompt again.
                    If Not SelectedNode Is Nothing Then
                        RemoveHandler trvTaxes.AfterSelect, AddressOf trvTaxes_SelectedIndexChanged
                        trvTaxes.SelectedNode = SelectedNode
                        AddHandler trvTaxes.AfterSelect, AddressOf trvTaxes_SelectedIndexChanged
                    End If
                    Exit Sub
                End If
            End If
        End If

        ' Reset first so that choosing a group node or an unexpected tag leaves no tax to edit or
        ' remove.
        objCurrenTax = Nothing
        If Not (trvTaxes.SelectedNode Is Nothing OrElse trvTaxes.SelectedNode.Tag Is Nothing) Then
            grpMain.Enabled = True
            If TypeOf trvTaxes.SelectedNode.Tag Is ConsumptionTax Then
                ShowTax(CType(trvTaxes.SelectedNode.Tag, ConsumptionTax))
                objCurrenTax = CType(trvTaxes.SelectedNode.Tag, ConsumptionTax)
            Else
                MessageBox.Show("This item has an unexpected type: " & trvTaxes.SelectedNode.Tag.GetType.ToString, "Cannot Display", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' The snapshot is taken after ShowTax fills the panel, so later comparisons pick up
            ' only the user's own edits.
            FormState = ControlState(grpMain)
            SelectedNode = trvTaxes.SelectedNode
        Else
            ' Group nodes and an empty selection clear and lock the panel and drop the snapshot,
            ' so moving away from them never prompts.
            ClearControls(grpMain)
            grpMain.Enabled = False
            FormState = Nothing
            SelectedNode = Nothing
        End If
    End Sub

    Public Sub ShowTax(ByVal argTax As ConsumptionTax)
        With argTax
            txtTaxCode.Text = .Code
            txtTaxSubCode.Text = .SubCode
            txtTaxDescription.Text = .Description
            ' Every account number is shown as stored, including an empty one.
            aclClearingAccount.AccountNumber = .ClearingAccountNumber
            aclCollectedAccount.AccountNumber = .CollectedAccountNumber
            aclExpenseAccount.AccountNumber = .ExpenseAccountNumber
            aclPaidAccount.AccountNumber = .PaidAccountNumber
            txtRate.Text = .Percentage.ToString & " %"
            txtInputCredit.Text = .InputCreditPercent.ToString & " %"
        End With

    End Sub

    Private Function ValidateInput(ByVal argCheckDuplicates As Boolean) As Boolean
        Dim decRate As Decimal

        ' Checks run in order and stop at the first failure, showing one message each time.
        If txtTaxCode.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter a Tax Family Code.", "No Code Entered.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        If argCheckDuplicates Then
            For Each objTax As ConsumptionTax In GlobalValues.CurrentEntity.ConsumptionTaxCollection.Items
                ' The tax being edited is skipped by reference, so saving it unchanged is not a
                ' duplicate. The comparison ignores case and surrounding spaces: "gst"/"" clashes
                ' with an existing "GST"/"".
                If Not objTax Is objCurrenTax AndAlso objTax.Code.Trim.ToUpper.Equals(txtTaxCode.Text.ToUpper.Trim) AndAlso objTax.SubCode.Trim.ToUpper.Equals(txtTaxSubCode.Text.Trim.ToUpper) Then
                    MessageBox.Show("There is already another tax in the system with the same Code and Subcode." & ControlChars.NewLine & ControlChars.NewLine & "Duplicates are not allowed.  Please change Code or Sub Code.", "Duplicate.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            Next
        End If

        If txtRate.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter a Rate for this tax.", "No rate entered.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        Try
            ' A rate that cannot be converted throws and is reported as not numeric. For a
            ' negative or zero rate, answering Yes to the prompt means the user wants to change
            ' it, so validation fails; No accepts the rate.
            decRate = CDec(txtRate.Text.Replace("%", "").Trim)
            If decRate < 0 Then
                If MessageBox.Show("The Tax Rate entered for this tax is negative." & ControlChars.NewLine & "This is very unusual." & ControlChars.NewLine & ControlChars.NewLine & "It is recommended that you change this amount. Would you like to do so?", "Negative Tax Rate.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Return False
                End If
            ElseIf decRate = 0 Then
                If MessageBox.Show("The Tax Rate entered for this tax is zero." & ControlChars.NewLine & "This is very unusual." & ControlChars.NewLine & ControlChars.NewLine & "It is recommended that you change this amount. Would you like to do so?", "Zero Percent Tax Rate.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Return False
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("The value entered in the Rate field is not numeric.  Please enter a numeric Tax Rate.", "Not a Number.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        Try
            ' The input credit may be zero without a prompt; only a negative value asks for
            ' confirmation. Unlike Rate, an empty input credit is not checked separately and is
            ' reported by the catch.
            decRate = CDec(txtInputCredit.Text.Replace("%", "").Trim)
            If decRate < 0 Then
                If MessageBox.Show("The Input Credit Rate entered for this tax is negative." & ControlChars.NewLine & "This is very unusual." & ControlChars.NewLine & ControlChars.NewLine & "It is recommended that you change this amount. Would you like to do so?", "Negative Input Tax Rate.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Return False
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("The value entered in the Input Credit Rate field is not numeric.  Please enter a numeric Input Credit Rate.", "Not a Number.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        Return True
    End Function

    Private Function CreateTax() As ConsumptionTax
        ' Code and SubCode are stored upper-cased here; the rates are converted after removing
        ' every "%", matching the validation that ran just before.
        Dim newTax As New ConsumptionTax(txtTaxCode.Text.Trim.ToUpper, txtTaxSubCode.Text.Trim.ToUpper, txtTaxDescription.Text.Trim, CDec(txtRate.Text.Replace("%", "").Trim), CDec(txtInputCredit.Text.Replace("%", "").Trim))
        newTax.ClearingAccountNumber = aclClearingAccount.AccountNumber
        newTax.CollectedAccountNumber = aclCollectedAccount.AccountNumber
        newTax.ExpenseAccountNumber = aclExpenseAccount.AccountNumber
        newTax.PaidAccountNumber = aclPaidAccount.AccountNumber
        Return newTax
    End Function

    Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ' The tag check guards against group nodes; the tax actually removed is objCurrenTax,
        ' which the selection handler set from the same node's tag.
        If (trvTaxes.SelectedNode Is Nothing OrElse trvTaxes.SelectedNode.Tag Is Nothing) _
           OrElse Not (TypeOf trvTaxes.SelectedNode.Tag Is ConsumptionTax) Then
            MessageBox.Show("Please select which Tax you would like to Remove, and try again.", "No Tax Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Removal is refused while any transaction line still refers to the tax; only the tax
        ' entry is removed, not its accounts.
        If RemovalAllowed(objCurrenTax) Then
            Dim drgThing As DialogResult = MessageBox.Show("Are you sure you wish to permanently remove " & objCurrenTax.ToString & " from the Tax Table?" & ControlChars.NewLine & ControlChars.NewLine & "Please note that this does not remove any of the associated accounts.", "Please Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If drgThing = DialogResult.Yes Then
                ' The tree is redrawn and the entity persisted straight away, and the snapshot and
                ' remembered node are cleared so no save prompt follows.
                GlobalValues.CurrentEntity.ConsumptionTaxCollection.Remove(objCurrenTax)
                DrawList()
                Mode = FormMode.View
                Controller.SaveCurrentEntity(False)
                FormState = Nothing
                SelectedNode = Nothing
            End If
        Else
            MessageBox.Show("The Tax you have selected for Removal is used in one or more Transactions and could not be Removed.", "Removal Not Allowed", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Function RemovalAllowed(ByVal argTax As ConsumptionTax) As Boolean
        ' Scans every line item of every transaction and stops at the first whose TaxID equals the
        ' tax's ID; with no transactions the tax can be removed.
        For Each tempTrans As Transaction In GlobalValues.CurrentEntity.TransactionCollection.Items
            For Each tempLine As LineItem In tempTrans.LineItems.Items
                If tempLine.TaxID.Equals(argTax.ID) Then
                    Return False
                End If
            Next
        Next
        Return True
    End Function

    ''' <summary>
    ''' The node whose tax is loaded in the panel, used to move the highlight back when a save is
    ''' cancelled or fails.
    ''' </summary>
    Private NdSelectedNode As System.Windows.Forms.TreeNode
    Public Property SelectedNode() As System.Windows.Forms.TreeNode
        Get
            Return NdSelectedNode
        End Get
        Set(ByVal Value As System.Windows.Forms.TreeNode)
            NdSelectedNode = Value
        End Set
    End Property

    ''' <summary>
    ''' Text snapshot of the panel taken by ControlState when a record is loaded; Nothing means
    ''' there is nothing to compare and no save prompt is shown.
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
End Class
