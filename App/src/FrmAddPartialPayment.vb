''' <summary>
''' Lets the user list, add, edit and remove the partial payments of one physical asset, and keeps
''' each payment's ledger transaction in step with it. Load fills the tax, transaction-type and bank
''' combos and draws a tree whose child nodes carry PartialPayment objects in their Tag; selecting a
''' node loads that payment into grpMain. A string snapshot of grpMain held in FormState marks a
''' pending edit. The tree, Add New and Exit handlers compare that snapshot with the live controls
''' and offer a save before moving on. New payments go through btnAdd_Click, edits go through
''' SaveChanges, which reverses a live transaction before raising a new one, and removals go through
''' btnRemove_Click, while the Mode property switches buttons and tree between browsing and adding.
''' </summary>
Public Class FrmAddPartialPayment
    ''' <summary>
    ''' Current mode, written only by the Mode setter after it has switched the controls.
    ''' </summary>
    Private enuMode As FormMode
    ''' <summary>
    ''' Payment whose values are loaded for editing; Nothing in Add mode or when no payment node is
    ''' selected, which SaveChanges and btnRemove_Click treat as nothing to change.
    ''' </summary>
    Private objCurrentPartialPayment As PartialPayment = Nothing
    ''' <summary>
    ''' Asset whose PartialPayments collection the form reads and changes; DrawTree and the add,
    ''' save and remove paths all dereference it.
    ''' </summary>
    Private ObjPhysicalAsset As PhysicalAsset = Nothing
    ''' <summary>
    ''' Snapshot of grpMain from Utilities.ControlState taken when an edit starts; Nothing means
    ''' there is no pending edit to prompt about.
    ''' </summary>
    Private StrFormState As String
    ''' <summary>
    ''' Node whose payment is currently loaded, used to put the tree selection back when the user
    ''' cancels leaving an edited payment.
    ''' </summary>
    Private NdSelectedNode As TreeNode

    Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' This is the constructor the form needs in use: Load calls DrawTree, which reads
    ''' ObjPhysicalAsset, and the parameterless constructor leaves that field Nothing.
    ''' </summary>
    Sub New(ByRef ArgsPhysicalAsset As PhysicalAsset)
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ObjPhysicalAsset = ArgsPhysicalAsset

    End Sub

#Region "Properties & Constants"
    Public Property SelectedNode() As TreeNode
        Get
            Return NdSelectedNode
        End Get
        Set(ByVal value As TreeNode)
            NdSelectedNode = value
        End Set
    End Property

    Public Property FormState() As String
        Get
            Return StrFormState
        End Get
        Set(ByVal value As String)
            StrFormState = value
        End Set
    End Property

    ''' <summary>
    ''' Setting the mode swaps the visible buttons and locks or unlocks the tree and grpMain; Add
    ''' also clears grpMain so a new payment starts empty, while View leaves the fields showing but
    ''' read-only.
    ''' </summary>
    Public Property Mode() As FormMode
        Get
            Return enuMode
        End Get
        Set(ByVal value As FormMode)
            Select Case value
                Case FormMode.Add
                    btnAdd.Visible = True
                    btnCancel.Visible = True
                    btnAddNew.Visible = False
                    btnExit.Visible = False
                    btnSave.Visible = False
                    btnRemove.Visible = False
                    ' The tree is disabled while adding, so no node click can load another payment
                    ' over the unsaved new one.
                    trvItems.Enabled = False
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
                    ' grpMain stays disabled in View until a payment node is selected; SaveChanges
                    ' uses this Enabled flag to choose between saving a payment edit and saving
                    ' the whole entity file.
                    grpMain.Enabled = False
            End Select
            enuMode = value
        End Set
    End Property
#End Region


#Region "Form Events"
    '----------------------------------------------------------------------------------------------
    ' Purpose : Handles the form load event.
    '----------------------------------------------------------------------------------------------
    Private Sub FrmPartialPaymentes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Utilities.CascadeHelp(Me, "PartialPayments.htm")

        Dim bnkAccount As BankAccount = Nothing
        ' Index 0 holds a plain string, not a ConsumptionTax, so the TypeOf checks when saving map
        ' it to an empty tax type ID and the tax-amount handlers ignore it.
        _CbxtaxOnPurchasePrice.Items.Clear()
        _CbxtaxOnPurchasePrice.Items.Add("-- None --")
        ' The items are the ConsumptionTax objects themselves, so the saved ID and the percentage
        ' used for recalculation come straight from the selection.
        For Each cLevy As ConsumptionTax In GlobalValues.CurrentEntity.ConsumptionTaxCollection.Items
            _CbxtaxOnPurchasePrice.Items.Add(cLevy)
        Next

        _CbxtaxOnPurchasePrice.SelectedIndex = 0

        '------------------------------------------
        '~~~Tax on Cost
        '------------------------------------------
        _CmbxTaxOnCost.Items.Clear()
        _CmbxTaxOnCost.Items.Add("-- None --")
        For Each cLevy As ConsumptionTax In GlobalValues.CurrentEntity.ConsumptionTaxCollection.Items
            _CmbxTaxOnCost.Items.Add(cLevy)
        Next

        _CmbxTaxOnCost.SelectedIndex = 0

        '---------------------
        '~~~Transaction to generate
        '--------------------
        _CbxTranToGenerate.Items.Clear()
        ' Only these two types are offered; btnAdd_Click casts the selected item back to
        ' TransactionType when it creates the payment's transaction.
        _CbxTranToGenerate.Items.Add(TransactionType.GeneralJournal)
        _CbxTranToGenerate.Items.Add(TransactionType.CashPayment)
        _CbxTranToGenerate.SelectedIndex = 0

        ' If several accounts are marked primary, the last one in the collection wins, because the
        ' loop keeps overwriting bnkAccount.
        _cmbBankAccounts.Items.Clear()
        For Each Account As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
            If Account.IsPrimary Then bnkAccount = Account
            _cmbBankAccounts.Items.Add(Account)

        Next

        ' Falls back to the first account when none is primary; with no accounts nothing is
        ' selected and later casts of SelectedItem give Nothing.
        If Not bnkAccount Is Nothing Then
            _cmbBankAccounts.SelectedItem = bnkAccount
        ElseIf _cmbBankAccounts.Items.Count > 0 Then
            _cmbBankAccounts.SelectedIndex = 0
        End If

        ' Mode is set last: its View branch enables the tree that DrawTree has just filled and
        ' leaves grpMain disabled until a node is picked.
        DrawTree()
        Mode = FormMode.View
    End Sub
    '----------------------------------------------------------------------------------------------
    ' Purpose : Fills the tree with the partial payments of the asset.
    '----------------------------------------------------------------------------------------------
    Private Sub DrawTree()
        ' The tree is rebuilt from scratch, so a TreeNode held in SelectedNode no longer belongs
        ' to it afterwards; each caller that redraws also clears SelectedNode.
        trvItems.Nodes.Clear()
        Dim RootNode As New TreeNode("Partial Payments for " & ObjPhysicalAsset.ShortName & ".")

        ' Each payment becomes a child node whose Tag is the payment; the root node has no Tag,
        ' which trvItems_AfterSelect uses to tell it apart.
        For Each objPayment As PartialPayment In ObjPhysicalAsset.PartialPayments.FullTable.Values
            ' The label total is amount plus fee plus the part of each tax not recovered as input
            ' credit. Example: amount 1000, fee 50, tax 100 under a type with 100% credit adds 0,
            ' and tax on fee 5 whose type ID is not found adds all 5, giving 1055.
            Dim decTotal As Decimal = objPayment.Amount + objPayment.Fee

            If objPayment.TaxOnAmount <> 0 Then
                Dim objAmountTax As ConsumptionTax = CType(GlobalValues.CurrentEntity.ConsumptionTaxCollection.GetObjectById(objPayment.TaxTypeOnAmountID), ConsumptionTax)
                Dim decAmountCredit As Decimal = 0
                ' InputCreditPercent is a percentage, so 40 becomes 0.4 and 60% of the tax is
                ' added; a tax type that cannot be found counts as no credit.
                If objAmountTax IsNot Nothing Then decAmountCredit = objAmountTax.InputCreditPercent / 100
                decTotal = decTotal + objPayment.TaxOnAmount * (1 - decAmountCredit)
            End If

            If objPayment.TaxAmountOnFee <> 0 Then
                Dim objFeeTax As ConsumptionTax = CType(GlobalValues.CurrentEntity.ConsumptionTaxCollection.GetObjectById(objPayment.TaxTypeOnFeeID), ConsumptionTax)
                Dim decFeeCredit As Decimal = 0
                If objFeeTax IsNot Nothing Then decFeeCredit = objFeeTax.InputCreditPercent / 100
                decTotal = decTotal + objPayment.TaxAmountOnFee * (1 - decFeeCredit)
            End If

            ' The date uses the entity's culture and its short date pattern "d", not the machine's
            ' culture.
            Dim PaymentNode As New TreeNode(Utilities.FormatAsLocalCurrency(decTotal, 2).ToString() & " on " & objPayment.PayDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo))
            PaymentNode.Tag = objPayment
            RootNode.Nodes.Add(PaymentNode)
        Next

        trvItems.Nodes.Add(RootNode)
        ' ExpandAll shows every payment without the user having to open the root.
        trvItems.ExpandAll()
    End Sub
    '----------------------------------------------------------------------------------------------
    ' Purpose : Handles the form close event.
    '----------------------------------------------------------------------------------------------
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        ' A Nothing FormState means nothing is being edited, so the form closes without asking.
        If FormState IsNot Nothing Then
            If Not FormState.Equals(Utilities.ControlState(grpMain)) Then
                Dim Result As DialogResult = MessageBox.Show("The contents of this record has been changed." + ControlChars.CrLf + "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                If Result = DialogResult.Yes Then
                    ' AfterSelect is detached around the save so that a selection change during
                    ' the save cannot re-run the prompt handler.
                    RemoveHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    SaveChanges(False)
                    AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    ' SaveChanges clears FormState only when it reaches its end; if validation
                    ' failed or the reversal was declined, FormState is still set and the form
                    ' stays open on the edit.
                    If FormState IsNot Nothing Then Exit Sub
                ElseIf Result = DialogResult.No Then
                    ' Answering No discards the edit by dropping the snapshot, then falls through
                    ' to close.
                    FormState = Nothing
                ElseIf Result = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If
        Me.Close()

    End Sub
    '----------------------------------------------------------------------------------------------
    ' Purpose : Handles the form add button click event.
    '----------------------------------------------------------------------------------------------
    Private Sub cmdAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        ' Same save prompt as btnExit_Click; a finished save or a No answer lets the new-payment
        ' entry open.
        If FormState IsNot Nothing Then
            If Not FormState.Equals(Utilities.ControlState(grpMain)) Then
                Dim Result As DialogResult = MessageBox.Show("The contents of this record has been changed." + ControlChars.CrLf + "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                If Result = DialogResult.Yes Then
                    RemoveHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    SaveChanges(False)
                    AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    If FormState IsNot Nothing Then Exit Sub
                ElseIf Result = DialogResult.No Then
                    FormState = Nothing
                ElseIf Result = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If
        ' Mode = Add already clears grpMain; the asset fields are filled after the clearing so
        ' they stay visible.
        Mode = FormMode.Add
        objCurrentPartialPayment = Nothing
        Utilities.ClearControls(grpMain)

        _TxtBxAssetID.Text = ObjPhysicalAsset.ID
        _TxtBxAssetShortName.Text = ObjPhysicalAsset.ShortName

        ' The snapshot is taken after the asset fields are filled, so leaving an untouched new
        ' entry does not prompt.
        FormState = Utilities.ControlState(grpMain)
        ' No node belongs to a new payment, so a later Cancel in the tree prompt has nothing to
        ' restore.
        Me.SelectedNode = Nothing
    End Sub
    '----------------------------------------------------------------------------------------------
    ' Purpose : Handles the form cancel button click event.
    '----------------------------------------------------------------------------------------------
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel drops the new payment without prompting; clearing FormState and SelectedNode
        ' leaves the form with no pending edit.
        Mode = FormMode.View
        grpMain.Enabled = False
        Utilities.ClearControls(grpMain)
        objCurrentPartialPayment = Nothing
        FormState = Nothing
        Me.SelectedNode = Nothing
    End Sub
    '----------------------------------------------------------------------------------------------
    ' Purpose : Handles the form add button click event.
    '----------------------------------------------------------------------------------------------
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' ValidateInformation shows its own message, so on failure the form simply stays in Add
        ' mode with the entered values.
        If ValidateInformation() Then
            Dim NPayment As New PartialPayment()

            With NPayment
                ' Attachments are moved onto the new payment before its values are set.
                AttachmentsControl1.AttachItems(NPayment)
                .PayDate = _DCPayment.DateValue

                .Amount = _CrbxPurPrice.DecimalValue
                ' The "-- None --" string item fails this TypeOf test and is stored as an empty
                ' tax type ID.
                If TypeOf (_CbxtaxOnPurchasePrice.SelectedItem) Is ConsumptionTax Then
                    .TaxTypeOnAmountID = DirectCast(_CbxtaxOnPurchasePrice.SelectedItem, ConsumptionTax).ID
                Else
                    .TaxTypeOnAmountID = ""
                End If
                .TaxOnAmount = _CurBxTaxonPurchase.DecimalValue

                .Fee = _CrBxCostOfAcq.DecimalValue
                If TypeOf (_CmbxTaxOnCost.SelectedItem) Is ConsumptionTax Then
                    .TaxTypeOnFeeID = DirectCast(_CmbxTaxOnCost.SelectedItem, ConsumptionTax).ID
                Else
                    .TaxTypeOnFeeID = ""
                End If
                .TaxAmountOnFee = _CrBxtaxAmtOnCost.DecimalValue

                ' The asset's own ledger account number is the asset class's GL account number, a
                ' space-dash-space, and the asset ID; class account 1-2000 and asset ID 17 give
                ' "1-2000 - 17".
                Dim accountNumber As String = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(ObjPhysicalAsset.AssetClassNumber).GLAccountNumber & " - " & ObjPhysicalAsset.ID

                ' The account is created only when it does not yet exist, so later payments reuse
                ' it; it is built from the asset and the class's GL account, and the asset's
                ' AccountNumber is pointed at it.
                If GlobalValues.CurrentEntity.AccountCollection.GetAccount(accountNumber) Is Nothing Then

                    Dim objAcc As Account = New Account(accountNumber, "", ObjPhysicalAsset.ToString, AccountType.Asset, False, Nothing, ObjPhysicalAsset, Nothing, GlobalValues.CurrentEntity.AccountCollection.GetAccount(GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(ObjPhysicalAsset.AssetClassNumber).GLAccountNumber), True, False)
                    ObjPhysicalAsset.AccountNumber = accountNumber
                    GlobalValues.CurrentEntity.AccountCollection.Add(objAcc)

                End If

                ' A payment is current when StartOfPeriod <= date < EndOfPeriod; a date equal to
                ' EndOfPeriod falls outside and is treated as historical.
                If _DCPayment.DateValue >= GlobalValues.CurrentEntity.StartOfPeriod AndAlso _DCPayment.DateValue < GlobalValues.CurrentEntity.EndOfPeriod Then

                    ' A transaction is raised only if some amount is non-zero; an all-zero payment
                    ' is still recorded, but without a TransactionID.
                    If NPayment.Amount <> 0 OrElse NPayment.Fee <> 0 OrElse NPayment.TaxAmountOnFee <> 0 OrElse NPayment.TaxOnAmount <> 0 Then

                        ' The transaction type and bank account come from the combos; the returned
                        ' ID links the payment to its transaction for later reversal or removal.
                        Dim strTransaction As String = AssetPurchaseHelper.CreatePurchaseTransaction(CType(_CbxTranToGenerate.SelectedItem, TransactionType), ObjPhysicalAsset, CType(_cmbBankAccounts.SelectedItem, BankAccount), NPayment)
                        NPayment.TransactionID = strTransaction
                    End If

                    ' The payment is added under its pay date only in this in-period branch.
                    ObjPhysicalAsset.PartialPayments.AddPartialPayment(_DCPayment.DateValue, NPayment)

                Else

                    If MessageBox.Show("Would you like to create opening balances for this asset now?", "Historical Purchase", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        ' Outside the period the payment is not added to the asset; the user is
                        ' offered the opening balances form instead, and the cast expects this
                        ' form to be an MDI child of FrmMain.
                        CType(MdiParent, FrmMain).ShowChild(New FrmOpeningBalances)
                    End If

                End If

            End With

            ' After the add the form returns to browsing, and the tree is redrawn so the new
            ' payment appears.
            Utilities.ClearControls(grpMain)

            grpMain.Enabled = False
            Mode = FormMode.View
            Me.DrawTree()

            objCurrentPartialPayment = Nothing
            FormState = Nothing
            Me.SelectedNode = Nothing

        End If
    End Sub
    '----------------------------------------------------------------------------------------------
    ' Purpose : Handles the after select event of treeview control.
    '----------------------------------------------------------------------------------------------
    Private Sub trvItems_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvItems.AfterSelect

        ' The prompt runs only when a snapshot exists and the controls no longer match it.
        If FormState IsNot Nothing Then

            If Not FormState.Equals(Utilities.ControlState(grpMain)) Then
                Dim Result As DialogResult = MessageBox.Show("The contents of this record has been changed." + ControlChars.CrLf + "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                If Result = DialogResult.Yes Then
                    RemoveHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    SaveChanges(False)
                    ' A save that fails its check or is declined keeps the edited payment shown.
                    If FormState IsNot Nothing AndAlso SelectedNode IsNot Nothing Then trvItems.SelectedNode = SelectedNode
                    AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    If FormState IsNot Nothing Then Exit Sub
                ElseIf Result = DialogResult.No Then
                    ' No drops the edit and lets the newly clicked node load below.
                    FormState = Nothing
                ElseIf Result = DialogResult.Cancel Then
                    ' Cancel puts the selection back on the node being edited; the handler is
                    ' detached so that reselecting does not fire this prompt again.
                    If SelectedNode IsNot Nothing Then

                        RemoveHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                        trvItems.SelectedNode = SelectedNode
                        AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    End If

                    Exit Sub
                End If
            End If

        End If
        ' Cleared before loading so that a non-payment node leaves no payment current.
        objCurrentPartialPayment = Nothing

        ' Only payment nodes carry a PartialPayment in Tag; selecting the root clears and disables
        ' grpMain instead.
        If trvItems.SelectedNode.Tag IsNot Nothing AndAlso TypeOf trvItems.SelectedNode.Tag Is PartialPayment Then
            grpMain.Enabled = True
            ShowPartialPayment(CType(trvItems.SelectedNode.Tag, PartialPayment))
            objCurrentPartialPayment = CType(trvItems.SelectedNode.Tag, PartialPayment)
            ' The GroupBox5 snapshot is taken after ShowPartialPayment has filled the controls;
            ' SaveChanges compares against it to tell an attachment-only change from one that
            ' needs the transaction reversed.
            OriginalFormState = Utilities.ControlState(GroupBox5)

            ' This grpMain snapshot is what the save prompts in the navigation handlers compare
            ' against.
            FormState = Utilities.ControlState(grpMain)
            Me.SelectedNode = trvItems.SelectedNode
        Else
            Utilities.ClearControls(grpMain)
            grpMain.Enabled = False
            FormState = Nothing
            Me.SelectedNode = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Initialised to an empty string so that SaveChanges can call Equals on it before any payment
    ''' has been selected.
    ''' </summary>
    Private OriginalFormState As String = ""
    '----------------------------------------------------------------------------------------------
    ' Purpose : Shows the given partial payment in the controls.
    '----------------------------------------------------------------------------------------------
    Private Sub ShowPartialPayment(ByVal argPartialPayment As PartialPayment)
        With argPartialPayment
            _TxtBxAssetID.Text = ObjPhysicalAsset.ID
            _TxtBxAssetShortName.Text = ObjPhysicalAsset.ShortName
            ' The attachment list is emptied before linking, so items from the previously shown
            ' payment do not carry over.
            AttachmentsControl1.lstAttachments.Items.Clear()
            AttachmentsControl1.SetLinkedObject(argPartialPayment)
            _DCPayment.DateValue = .PayDate

            ' The amount is set before the tax combo because changing the combo fires its
            ' SelectedIndexChanged handler, which recomputes the tax from the amount; the stored
            ' tax amount set two steps later then overrides that result.
            _CrbxPurPrice.DecimalValue = .Amount

            ' The combo is changed only when the stored ID resolves to a known tax; an empty or
            ' unknown ID leaves the combo's current selection.
            If .TaxTypeOnAmountID IsNot Nothing AndAlso .TaxTypeOnAmountID IsNot "" AndAlso GlobalValues.CurrentEntity.ConsumptionTaxCollection.GetObjectById(.TaxTypeOnAmountID) IsNot Nothing Then _CbxtaxOnPurchasePrice.SelectedItem = DirectCast(GlobalValues.CurrentEntity.ConsumptionTaxCollection.GetObjectById(.TaxTypeOnAmountID), ConsumptionTax)

            _CurBxTaxonPurchase.DecimalValue = .TaxOnAmount

            ' Fee, tax type and tax amount follow the same order as above, so the stored tax on
            ' the fee wins over the recalculated one.
            _CrBxCostOfAcq.DecimalValue = .Fee
            If .TaxTypeOnFeeID IsNot Nothing AndAlso .TaxTypeOnFeeID IsNot "" AndAlso GlobalValues.CurrentEntity.ConsumptionTaxCollection.GetObjectById(.TaxTypeOnFeeID) IsNot Nothing Then _CmbxTaxOnCost.SelectedItem = DirectCast(GlobalValues.CurrentEntity.ConsumptionTaxCollection.GetObjectById(.TaxTypeOnFeeID), ConsumptionTax)

            _CrBxtaxAmtOnCost.DecimalValue = .TaxAmountOnFee

            ' The transaction type and bank account are not stored on the payment, so they are
            ' read back from its linked transaction; when no transaction is found, both combos
            ' keep their current selection.
            Dim objTransaction As Transaction = DirectCast(GlobalValues.CurrentEntity.TransactionCollection.GetObjectById(.TransactionID), Transaction)

            If objTransaction IsNot Nothing AndAlso objTransaction.Type = TransactionType.GeneralJournal Then
                _CbxTranToGenerate.SelectedItem = TransactionType.GeneralJournal
                _cmbBankAccounts.SelectedItem = DirectCast(GlobalValues.CurrentEntity.BankAccountCollection.GetObjectById(objTransaction.BankAccountID), BankAccount)

            ElseIf objTransaction IsNot Nothing AndAlso objTransaction.Type = TransactionType.CashPayment Then
                _CbxTranToGenerate.SelectedItem = TransactionType.CashPayment
                _cmbBankAccounts.SelectedItem = DirectCast(GlobalValues.CurrentEntity.BankAccountCollection.GetObjectById(objTransaction.BankAccountID), BankAccount)
            End If

        End With

    End Sub


    ''' <summary>
    ''' Saves the loaded payment, or the whole entity when no payment is being edited, then clears
    ''' the edit snapshot and node.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveChanges()
        FormState = Nothing
        Me.SelectedNode = Nothing
    End Sub
#End Region

#Region "Functions"
    '----------------------------------------------------------------------------------------------
    ' Purpose : Verifies the values in the control on the form.
    '----------------------------------------------------------------------------------------------
    Private Function ValidateInformation() As Boolean
        ' The checks stop at the first failure, show one message and return False; callers leave
        ' the entered values in place.
        If _DCPayment.DateValue < GlobalValues.CurrentEntity.DateFormed Then
            MessageBox.Show("Date of payment must not be prior to date of entity formation. Please either change the date of payment or change the date of formation under settings.", "Invalid Date Supplied Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        ' Comparing with tomorrow at midnight accepts any time today but rejects tomorrow and
        ' later.
        If _DCPayment.DateValue >= Date.Today.AddDays(1) Then
            MessageBox.Show("Date of Payment can not be in the future.", "Invalid Date Supplied Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        ' The amounts are read through CDec on the control text, so text that does not convert to
        ' Decimal throws instead of returning False.
        If CDec(_CrbxPurPrice.Text) < 0 Then
            MessageBox.Show("Purchase Price value can not be negative.", "Invalid Amount Supplied Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        If CDec(_CrbxPurPrice.Text) < 0 Then
            MessageBox.Show("Purchase Price value can not be negative.", "Invalid Amount Supplied Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        If CDec(_CurBxTaxonPurchase.Text) < 0 Then
            MessageBox.Show("Tax amount on purchase price value can not be negative.", "Invalid Amount Supplied Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        If CDec(_CurBxTaxonPurchase.Text) < 0 Then
            MessageBox.Show("Tax amount on purchase price value can not be negative.", "Invalid Amount Supplied Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        If CDec(_CrBxCostOfAcq.Text) < 0 Then
            MessageBox.Show("Cost of Acquisition(ex tax) value can not be negative.", "Invalid Amount Supplied Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        If CDec(_CrBxtaxAmtOnCost.Text) < 0 Then
            MessageBox.Show("Tax amount on cost value can not be negative.", "Invalid Amount Supplied Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If


        Return True

    End Function
    '----------------------------------------------------------------------------------------------
    ' Purpose : Saves the changes to a partial payment.
    '----------------------------------------------------------------------------------------------
    Private Sub SaveChanges(Optional ByVal BlnDrawTree As Boolean = True)

        ' grpMain is enabled only while a payment is loaded or being added; when it is disabled
        ' there is no edit, and the whole entity file is saved instead.
        If grpMain.Enabled Then
            If Not ValidateInformation() Then Exit Sub

            ' With no current payment, as in Add mode, nothing is written here; new payments go
            ' through btnAdd_Click.
            If objCurrentPartialPayment IsNot Nothing Then

                ' nPartialPayment refers to the same object as objCurrentPartialPayment, so
                ' setting its fields changes the payment held by the asset in place.
                Dim nPartialPayment As PartialPayment = objCurrentPartialPayment

                ' If the GroupBox5 controls still match their state at selection, only the
                ' attachments are replaced and the existing transaction is kept.
                If OriginalFormState.Equals(Utilities.ControlState(GroupBox5)) Then
                    objCurrentPartialPayment.Attachments.Clear()
                    AttachmentsControl1.AttachItems(objCurrentPartialPayment)
                Else
                    Dim objTran As Transaction = CType(GlobalValues.CurrentEntity.TransactionCollection.GetObjectById(nPartialPayment.TransactionID), Transaction)
                    ' A live transaction must be reversed before changed values are booked;
                    ' declining leaves the payment and its transaction as they were.
                    If objTran IsNot Nothing AndAlso Not objTran.Reversed Then
                        If MessageBox.Show("The current partial payment has been modified. " & vbCrLf & "The current transaction for this partial payment will be reversed before a new one is created." & vbCrLf & vbCrLf & "Are you sure you wish to save?", "Manage Invest", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            ' The old transaction is reversed first and a new one is created from
                            ' the updated values afterwards, so the old and new bookings do not
                            ' both stand.
                            objTran.Reverse(True)
                            AttachmentsControl1.AttachItems(objCurrentPartialPayment)
                            With nPartialPayment
                                .PayDate = _DCPayment.DateValue

                                .Amount = _CrbxPurPrice.DecimalValue
                                If TypeOf (_CbxtaxOnPurchasePrice.SelectedItem) Is ConsumptionTax Then
                                    .TaxTypeOnAmountID = DirectCast(_CbxtaxOnPurchasePrice.SelectedItem, ConsumptionTax).ID
                                Else
                                    .TaxTypeOnAmountID = ""
                                End If
                                .TaxOnAmount = _CurBxTaxonPurchase.DecimalValue

                                .Fee = _CrBxCostOfAcq.DecimalValue
                                If TypeOf (_CmbxTaxOnCost.SelectedItem) Is ConsumptionTax Then
                                    .TaxTypeOnFeeID = DirectCast(_CmbxTaxOnCost.SelectedItem, ConsumptionTax).ID
                                Else
                                    .TaxTypeOnFeeID = ""
                                End If
                                .TaxAmountOnFee = _CrBxtaxAmtOnCost.DecimalValue

                                If _DCPayment.DateValue >= GlobalValues.CurrentEntity.StartOfPeriod AndAlso _DCPayment.DateValue < GlobalValues.CurrentEntity.EndOfPeriod Then

                                    If .Amount <> 0 OrElse .Fee <> 0 OrElse .TaxAmountOnFee <> 0 OrElse .TaxOnAmount <> 0 Then
                                        ' The new transaction is built from the updated payment
                                        ' and the selected bank account, and its ID replaces the
                                        ' old one on the payment.
                                        Dim strTransaction As String = AssetPurchaseHelper.CreatePurchaseTransaction(TransactionType.GeneralJournal, ObjPhysicalAsset, CType(_cmbBankAccounts.SelectedItem, BankAccount), objCurrentPartialPayment)
                                        nPartialPayment.TransactionID = strTransaction
                                    End If
                                Else

                                    If MessageBox.Show("Would you like to create opening balances for this asset now?", "Historical Purchase", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                                        CType(MdiParent, FrmMain).ShowChild(New FrmOpeningBalances)
                                    End If
                                End If
                            End With
                        Else
                            ' Returning here skips the clearing at the end, so FormState still
                            ' holds the edit and the calling prompt keeps the user on it.
                            MessageBox.Show("Changes made to the partial payment have not been saved.", "Manage Invest", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                    Else

                        ' With no transaction, or one already reversed, the values are written
                        ' straight onto the payment without asking.
                        AttachmentsControl1.AttachItems(objCurrentPartialPayment)
                        With nPartialPayment
                            .PayDate = _DCPayment.DateValue

                            .Amount = _CrbxPurPrice.DecimalValue
                            If TypeOf (_CbxtaxOnPurchasePrice.SelectedItem) Is ConsumptionTax Then
                                .TaxTypeOnAmountID = DirectCast(_CbxtaxOnPurchasePrice.SelectedItem, ConsumptionTax).ID
                            Else
                                .TaxTypeOnAmountID = ""
                            End If
                            .TaxOnAmount = _CurBxTaxonPurchase.DecimalValue

                            .Fee = _CrBxCostOfAcq.DecimalValue
                            If TypeOf (_CmbxTaxOnCost.SelectedItem) Is ConsumptionTax Then
                                .TaxTypeOnFeeID = DirectCast(_CmbxTaxOnCost.SelectedItem, ConsumptionTax).ID
                            Else
                                .TaxTypeOnFeeID = ""
                            End If
                            .TaxAmountOnFee = _CrBxtaxAmtOnCost.DecimalValue

                            If _DCPayment.DateValue >= GlobalValues.CurrentEntity.StartOfPeriod AndAlso _DCPayment.DateValue < GlobalValues.CurrentEntity.EndOfPeriod Then

                                If .Amount <> 0 OrElse .Fee <> 0 OrElse .TaxAmountOnFee <> 0 OrElse .TaxOnAmount <> 0 Then
                                    Dim strTransaction As String = AssetPurchaseHelper.CreatePurchaseTransaction(TransactionType.GeneralJournal, ObjPhysicalAsset, CType(_cmbBankAccounts.SelectedItem, BankAccount), objCurrentPartialPayment)
                                    nPartialPayment.TransactionID = strTransaction
                                End If
                            Else

                                If MessageBox.Show("Would you like to create opening balances for this asset now?", "Historical Purchase", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                                    CType(MdiParent, FrmMain).ShowChild(New FrmOpeningBalances)
                                End If

                            End If
                        End With
                        MessageBox.Show("The transaction for this partial payment has been manually reversed.A new transaction has been created.", "Manage Invest", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    End If
                End If

                ' Only the local reference is cleared; objCurrentPartialPayment still points at
                ' the saved payment.
                nPartialPayment = Nothing
                Utilities.ClearControls(grpMain)
                ' The navigation handlers pass False, so the tree is not rebuilt while their node
                ' click is still being handled; cmdSave_Click uses the default True.
                If BlnDrawTree Then
                    DrawTree()
                    Mode = FormMode.View
                End If
            End If
        Else

            ' With no edit open, the Save button writes the whole entity file.
            Controller.SaveCurrentEntity(False)
            MessageBox.Show("Entity file has been updated and saved.", "Save Entity", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' Clearing the snapshot stops the next navigation from prompting about changes that were
        ' just handled. A failed check or a declined save returns above with the edit pending.
        FormState = Nothing
        Me.SelectedNode = Nothing
    End Sub
#End Region

    ''' <summary>
    ''' Recalculates the tax on the purchase price when a tax type is picked, e.g. price 1000 at 10%
    ''' gives 100; the exact type test skips the "-- None --" string and leaves the tax amount as it
    ''' was.
    ''' </summary>
    Private Sub _CbxtaxOnPurchasePrice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CbxtaxOnPurchasePrice.SelectedIndexChanged
        If Not _CbxtaxOnPurchasePrice.SelectedItem Is Nothing AndAlso _CbxtaxOnPurchasePrice.SelectedItem.GetType Is GetType(ConsumptionTax) Then
            Dim objCTax As ConsumptionTax = CType(_CbxtaxOnPurchasePrice.SelectedItem, ConsumptionTax)
            Dim decTaxonPurchase As Decimal = _CrbxPurPrice.DecimalValue * (objCTax.Percentage / 100)
            _CurBxTaxonPurchase.DecimalValue = decTaxonPurchase

        End If
    End Sub
    ''' <summary>
    ''' The same calculation for the fee: a fee of 200 at 10% gives 20.
    ''' </summary>
    Private Sub _CmbxTaxOnCost_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CmbxTaxOnCost.SelectedIndexChanged
        If Not _CmbxTaxOnCost.SelectedItem Is Nothing AndAlso _CmbxTaxOnCost.SelectedItem.GetType Is GetType(ConsumptionTax) Then
            _CrBxtaxAmtOnCost.DecimalValue = _CrBxCostOfAcq.DecimalValue * (CType(_CmbxTaxOnCost.SelectedItem, ConsumptionTax).Percentage / 100)
        End If
    End Sub

    ''' <summary>
    ''' Removes the loaded payment; a live transaction must be reversed first, and declining leaves
    ''' the payment in place.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        If objCurrentPartialPayment IsNot Nothing Then
            Dim objPartialPayment As PartialPayment = objCurrentPartialPayment
            Dim objTran As Transaction = CType(GlobalValues.CurrentEntity.TransactionCollection.GetObjectById(objPartialPayment.TransactionID), Transaction)
            If objTran IsNot Nothing AndAlso Not objTran.Reversed Then
                If MessageBox.Show("There appears to be a transaction associated with the current partial payment entry." & vbCrLf & "This transaction must be reversed before removing the partial payment." & vbCrLf & vbCrLf & "Would you like to reverse this transaction? ", "Remove Partial Payment", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    objTran.Reverse(True)
                    ' After the reversal the payment is removed by its pay date and transaction
                    ' ID.
                    ObjPhysicalAsset.PartialPayments.Remove(objCurrentPartialPayment.PayDate, objCurrentPartialPayment.TransactionID)

                Else
                    MessageBox.Show("Changes made to the partial payment were not saved.", "Partial Payment Unchanged", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                ' With no live transaction the payment is removed straight away.
                ObjPhysicalAsset.PartialPayments.Remove(objCurrentPartialPayment.PayDate, objCurrentPartialPayment.TransactionID)
                MessageBox.Show("Transaction for this partial payment has already been manually reversed." & vbCrLf & " A new reversal transaction has been created for this removal.", "Partial Payment Reversed", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Utilities.ClearControls(grpMain)
            DrawTree()
            Mode = FormMode.View
            objPartialPayment = Nothing
        End If
        ' The entity file is saved at the end whether or not a payment was removed.
        Controller.SaveCurrentEntity(False)
        FormState = Nothing
        Me.SelectedNode = Nothing
    End Sub

    ''' <summary>
    ''' Each click opens a new, non-modal foreign exchange form.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim Frm As FrmForeignExchange
        Frm = New FrmForeignExchange()
        Frm.Show()
    End Sub
End Class
