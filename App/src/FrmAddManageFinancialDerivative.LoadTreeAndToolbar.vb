' Lists the financial derivatives of one asset class in a tree and lets the user view, add and
' edit them. The asset class comes from AssetClassNumber, and Load and DrawTree look that class
' up, so AssetClassNumber should be set before the form is shown. On load the form fills its
' combos, allocation, user-defined and ownership panels from the current entity, draws the tree
' and enters View mode. FormState holds a snapshot of the tab controls, taken when a record is
' shown or an add begins. Exit, Add New and tree selection compare that snapshot with the
' controls' current state and offer to save if they differ. objCurrentAsset is the record being
' edited; when it is Nothing, the panels are filled with defaults for a new record.
Partial Public Class FrmAddManageFinancialDerivative
    Inherits System.Windows.Forms.Form

#Region " Properties "

    ''' <summary>
    ''' The tree node of the record now shown. When a save fails or the user cancels a change of
    ''' selection, the tree is moved back to this node.
    ''' </summary>
    Public Property SelectedNode() As TreeNode
        Get
            Return NdSelectedNode
        End Get
        Set(ByVal Value As TreeNode)
            NdSelectedNode = Value
        End Set
    End Property

    ''' <summary>
    ''' Snapshot string from Utilities.ControlState(tbcMain). Nothing means there is no record whose
    ''' edits need guarding. Any other value is compared with a fresh ControlState to find unsaved
    ''' edits.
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
    ''' Type number of the asset class this form manages. It filters which assets the tree shows and
    ''' picks the default allocations and user-defined fields.
    ''' </summary>
    Public Property AssetClassNumber() As String
        Get
            Return strAssetClassNumber
        End Get
        Set(ByVal Value As String)
            strAssetClassNumber = Value
        End Set
    End Property

    ''' <summary>
    ''' The order matters: the combos are filled first, then the three panels, then the tree.
    ''' Setting Mode to View last disables the tab pages until a record is selected.
    ''' </summary>
    Private Sub FrmAddManageFinancialDerivative_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Utilities.CascadeHelp(Me, "Derivatives.htm")

        'Populate form with various controls
        cmbAction.Items.Clear()
        ' "-- Select --" sits at index 0, so the enum names start at index 1. A selection left at
        ' 0 means nothing was chosen.
        cmbAction.Items.Add("-- Select --")
        cmbAction.Items.AddRange([Enum].GetNames(GetType(DerivativeAction)))
        cmbAction.SelectedIndex = 0

        cmbChartAction.Items.Clear()
        cmbChartAction.Items.Add("-- Select --")
        cmbChartAction.Items.AddRange([Enum].GetNames(GetType(DerivativeAction)))
        cmbChartAction.SelectedIndex = 0

        'stock exchange
        cmbDerivativeExchange.Items.Clear()
        cmbDerivativeExchange.Items.Add("-- Select --")
        cmbUnderlyingExchange.Items.Clear()
        cmbUnderlyingExchange.Items.Add("-- Select --")
        ' Sorting a copy in an ArrayList leaves the entity's own collection in its order. Both
        ' exchange combos get the same sorted list after their placeholder.
        Dim ar As New ArrayList(GlobalValues.CurrentEntity.ExchangeCollection.Items)
        ar.Sort()
        For Each Ex As Exchange In ar
            cmbDerivativeExchange.Items.Add(Ex)
            cmbUnderlyingExchange.Items.Add(Ex)
        Next
        cmbDerivativeExchange.SelectedIndex = 0
        cmbUnderlyingExchange.SelectedIndex = 0

        cmbPutCall.Items.Clear()
        cmbPutCall.Items.Add("-- Select --")
        cmbPutCall.Items.AddRange([Enum].GetNames(GetType(DerivativeType)))
        cmbPutCall.SelectedIndex = 0

        cmbChartPutCall.Items.Clear()
        cmbChartPutCall.Items.Add("-- Select --")
        cmbChartPutCall.Items.AddRange([Enum].GetNames(GetType(DerivativeType)))
        cmbChartPutCall.SelectedIndex = 0

        cmbStyle.Items.Clear()
        cmbStyle.Items.Add("-- Select --")
        cmbStyle.Items.AddRange([Enum].GetNames(GetType(DerivativeStyle)))
        ' Index 2 is the second DerivativeStyle name, because index 0 is the placeholder. Add New
        ' sets the same default again.
        cmbStyle.SelectedIndex = 2

        'Taxes
        cmbTaxOnBrokerage.Items.Clear()
        cmbTaxOnBrokerage.Items.Add("-- Select --")
        cmbTaxOnPremium.Items.Clear()
        cmbTaxOnPremium.Items.Add("-- Select --")
        ' Taxes are not sorted; they keep the collection's order. Both tax combos list the same
        ' items.
        For Each Ct As ConsumptionTax In GlobalValues.CurrentEntity.ConsumptionTaxCollection.Items
            cmbTaxOnBrokerage.Items.Add(Ct)
            cmbTaxOnPremium.Items.Add(Ct)
        Next
        cmbTaxOnBrokerage.SelectedIndex = 0
        cmbTaxOnPremium.SelectedIndex = 0

        'underlying asset class
        cmbUnderlyingAssetClass.Items.Clear()
        cmbUnderlyingAssetClass.Items.Add("-- Select --")
        Dim ar1 As New ArrayList(GlobalValues.CurrentEntity.AssetClassCollection.Items)
        ar1.Sort()
        For Each Ac As AssetClass In ar1
            ' Undefined and cash classes are left out, so neither can be chosen as the underlying.
            If Not Ac.Undefined AndAlso Not Ac.IsCash Then cmbUnderlyingAssetClass.Items.Add(Ac)
        Next
        cmbUnderlyingAssetClass.SelectedIndex = 0

        'bank account
        cmbBankAccountToUse.Items.Clear()
        ' There is no placeholder here. A primary account is preselected; if several are flagged
        ' primary, the last one wins. With none, the first account is picked, and an empty list
        ' leaves nothing selected.
        Dim baPrimary As BankAccount = Nothing
        For Each ba As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
            If ba.IsPrimary Then baPrimary = ba
            cmbBankAccountToUse.Items.Add(ba)
        Next
        If baPrimary IsNot Nothing Then
            cmbBankAccountToUse.SelectedItem = baPrimary
        ElseIf cmbBankAccountToUse.Items.Count > 0 Then
            cmbBankAccountToUse.SelectedIndex = 0
        End If

        'Transaction
        cmbTransactionToGenerate.Items.Clear()
        ' Enum values are added rather than strings. btnAdd_Click turns the selected item back
        ' into a TransactionType with Enum.Parse. General journal is the default.
        cmbTransactionToGenerate.Items.Add(TransactionType.GeneralJournal)
        cmbTransactionToGenerate.Items.Add(TransactionType.CashPayment)
        cmbTransactionToGenerate.SelectedIndex = 0

        LoadAssetAllocationsTable()
        LoadUserDefinedValues()
        LoadOwnershipTable()
        DrawTree()

        Mode = FormMode.View

    End Sub

    ''' <summary>
    ''' Builds one line for each allocation unit in the entity's table, then fills in percentages. A
    ''' new record (objCurrentAsset is Nothing) takes the asset class defaults; an existing one
    ''' takes its saved table. Matching is by unit name, so a default or saved name missing from the
    ''' entity table is skipped. Lines with no match keep "0.00".
    ''' </summary>
    Private Sub LoadAssetAllocationsTable()

        pnlAssetAllocation.Controls.Clear()
        dtxAllocationTotal.Text = "0.00"

        Dim Alp As AllocationPercentageLine
        For Each Aau As AssetAllocationUnit In GlobalValues.CurrentEntity.AssetAllocationTable.SortedList()
            Alp = New AllocationPercentageLine
            Alp.lblAllocationCategoryName.Text = Aau.Name
            Alp.vtxPercentage.Text = "0.00"
            ' The count is read before the add, so it is the row index. The third line, for
            ' example, lands at y = 2 * 24 = 48.
            Alp.Location = New Point(0, pnlAssetAllocation.Controls.Count * 24)
            ' Rows 0, 2, 4 and so on get the lighter shade.
            If pnlAssetAllocation.Controls.Count Mod 2 = 0 Then Alp.BackColor = SystemColors.ControlLight
            ' The handler is attached after "0.00" is set but before the default or saved
            ' percentages are written below. Each of those writes therefore raises
            ' AllocationChaged.
            AddHandler Alp.vtxPercentage.TextChanged, AddressOf AllocationChaged
            pnlAssetAllocation.Controls.Add(Alp)
        Next

        If objCurrentAsset Is Nothing Then

            Dim Ac As AssetClass = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(strAssetClassNumber)
            For Each DefaultAllocation As AssetAllocationUnit In Ac.DefaultAssetAllocationTable.SortedList()
                ' This loop casts every panel control to AllocationPercentageLine. It works
                ' because the panel was cleared above and only such lines were added.
                For Each Alp In pnlAssetAllocation.Controls
                    If Alp.lblAllocationCategoryName.Text.Equals(DefaultAllocation.Name) Then
                        Alp.vtxPercentage.Text = DefaultAllocation.Percentage
                    End If
                Next
            Next

        Else

            For Each SavedAssetAllocation As AssetAllocationUnit In objCurrentAsset.AssetAllocationTable.SortedList()
                For Each Alp In pnlAssetAllocation.Controls
                    If Alp.lblAllocationCategoryName.Text.Equals(SavedAssetAllocation.Name) Then
                        Alp.vtxPercentage.Text = SavedAssetAllocation.Percentage
                    End If
                Next
            Next

        End If

    End Sub

    ''' <summary>
    ''' Shows one label-and-textbox line for each user-defined field of the asset class whose
    ''' Displayed flag is set. For an existing record, saved values are looked up by the line's
    ''' label text. If no field is displayed, a note is shown instead of an empty panel.
    ''' </summary>
    Private Sub LoadUserDefinedValues()

        pnlUserDefined.Controls.Clear()
        Dim Ac As AssetClass = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(AssetClassNumber)
        Dim Udd As UserDefinedDisplay
        For Each Ud As UserDefined In Ac.UserDefinedCollection
            If Ud.Displayed Then
                Udd = New UserDefinedDisplay
                Udd.lblKey.Text = Ud.Label
                Udd.Location = New Point(0, pnlUserDefined.Controls.Count * 24)
                pnlUserDefined.Controls.Add(Udd)
            End If
        Next

        'Add values in saved asset
        If Not objCurrentAsset Is Nothing Then
            For Each savedControl As UserDefinedDisplay In pnlUserDefined.Controls
                ' A Nothing result leaves the box empty, as created.
                Dim savedValue As String = CType(objCurrentAsset.UserDefinedTable(savedControl.lblKey.Text), String)
                If Not savedValue Is Nothing Then savedControl.txtValue.Text = savedValue
            Next
        End If

        If pnlUserDefined.Controls.Count = 0 Then
            lblUserDefInfo.Text = "(none of the fields are assigned to be displayed)"
            lblUserDefInfo.Visible = True
        Else
            lblUserDefInfo.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Lists one label per date in the asset's ownership record, in the order Records.Keys yields
    ''' them. Each label reads "On &lt;date&gt; &lt;units&gt; units owned", with the date in the
    ''' entity culture's short format. With no current asset the panel is just emptied.
    ''' </summary>
    Private Sub LoadOwnershipRecords()

        pnlOwnership.Controls.Clear()

        If Not objCurrentAsset Is Nothing Then

            Dim lbl As Label
            For Each de As DateTime In objCurrentAsset.OwnershipRecord.Records.Keys
                lbl = New Label()
                lbl.Width = 300
                lbl.Text = "On " + de.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & " " & CType(objCurrentAsset.OwnershipRecord.Records(de), String) + " units owned"
                lbl.Location = New Point(0, pnlOwnership.Controls.Count * 23)
                pnlOwnership.Controls.Add(lbl)
            Next

        End If

    End Sub

    ''' <summary>
    ''' Builds one line per investor business card. The card is kept in Tag so the percentage can be
    ''' matched back to its investor. The percentage is taken from the asset's OwnershipTable by
    ''' card ID, or "0" when the card is absent or there is no asset or table. The handler is
    ''' attached before the text is set, so each initial value raises OwnershipTableChanged.
    ''' </summary>
    Private Sub LoadOwnershipTable()

        pnlOwnershipTable.Controls.Clear()

        If Not objCurrentAsset Is Nothing AndAlso Not objCurrentAsset.OwnershipTable Is Nothing Then

            Dim OTL As OwnershipTableLine
            For Each bc As BusinessCard In GlobalValues.CurrentEntity.BusinessCardCollection.InvestorsOnly
                OTL = New OwnershipTableLine
                ' The same handler is wired in both branches. Both branches differ only in where
                ' the percentage comes from.
                AddHandler OTL.dtxInvestorPercentage.TextChanged, New EventHandler(AddressOf OwnershipTableChanged)
                OTL.Tag = bc
                OTL.lblInvestorName.Text = bc.CardName

                If objCurrentAsset.OwnershipTable.ContainsKey(bc.ID) Then
                    OTL.dtxInvestorPercentage.Text = CType(objCurrentAsset.OwnershipTable(bc.ID), String)
                Else
                    OTL.dtxInvestorPercentage.Text = "0"
                End If

                OTL.Location = New Point(0, pnlOwnershipTable.Controls.Count * 24)
                pnlOwnershipTable.Controls.Add(OTL)
            Next
        Else
            Dim OTL As OwnershipTableLine
            For Each bc As BusinessCard In GlobalValues.CurrentEntity.BusinessCardCollection.InvestorsOnly
                OTL = New OwnershipTableLine
                AddHandler OTL.dtxInvestorPercentage.TextChanged, New EventHandler(AddressOf OwnershipTableChanged)
                OTL.Tag = bc
                OTL.lblInvestorName.Text = bc.CardName
                OTL.dtxInvestorPercentage.Text = "0"
                OTL.Location = New Point(0, pnlOwnershipTable.Controls.Count * 24)
                pnlOwnershipTable.Controls.Add(OTL)
            Next
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Switches between two sets of toolbar buttons. Other FormMode values change nothing on screen
    ''' but are still stored.
    ''' </summary>
    Public Property Mode() As FormMode
        Get
            Return enuMode
        End Get
        Set(ByVal Value As FormMode)

            Select Case Value

                Case FormMode.Add

                    btnAdd.Visible = True
                    btnCancel.Visible = True
                    btnAddNew.Visible = False
                    btnExit.Visible = False
                    btnSave.Visible = False
                    btnRemove.Visible = False

                    ' The tree is disabled while adding, so the selection cannot change in the
                    ' middle of an add.
                    trvItems.Enabled = False

                    txtID.Visible = False
                    txtAssociations.Visible = False

                    Label1.Visible = False
                    Label3.Visible = False

                    ' Add clears and enables the tabs, ready for data entry.
                    Utilities.ClearControls(tbcMain)
                    tbcMain.Enabled = True
                    chart1.Data.Clear()

                Case FormMode.View

                    btnAdd.Visible = False
                    btnCancel.Visible = False
                    btnAddNew.Visible = True
                    btnSave.Visible = True
                    btnExit.Visible = True
                    btnRemove.Visible = True

                    trvItems.Enabled = True

                    txtID.Visible = True
                    txtAssociations.Visible = True

                    Label1.Visible = True
                    Label3.Visible = True

                    ' View disables the tabs. Callers that show a record, such as
                    ' trvItems_AfterSelect, re-enable tbcMain after setting this mode.
                    tbcMain.Enabled = False
                    chart1.Data.Clear()

            End Select

            enuMode = Value

        End Set

    End Property

#Region " Tree "

    ''' <summary>
    ''' Rebuilds the tree with three fixed roots: current, expired and sold. Each asset of this
    ''' form's class sits under a group node named by its Code. Each asset is cast to
    ''' FinancialDerivative, so the class must hold only that type or the cast throws. Within a
    ''' group, assets keep the sorted order of arAssets.
    ''' </summary>
    Private Sub DrawTree()

        trvItems.Nodes.Clear()

        Dim AssetClassName As String = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(strAssetClassNumber).Name
        Dim tndCurrentAsset As New TreeNode("Current " & AssetClassName)
        Dim tndExpiredAsset As New TreeNode("Expired " & AssetClassName)
        Dim tndSoldAsset As New TreeNode("Sold " & AssetClassName)

        Dim htCurrent As New Hashtable, htExpired As New Hashtable, htSold As New Hashtable

        Dim arAssets As New ArrayList(GlobalValues.CurrentEntity.AssetCollection.Items)
        arAssets.Sort()

        Dim fdDerivative As FinancialDerivative
        Dim tndParentNode As TreeNode
        For Each aAs As Asset In arAssets
            If aAs.AssetClassNumber.Equals(AssetClassNumber) Then

                fdDerivative = CType(aAs, FinancialDerivative)

                tndParentNode = New TreeNode(aAs.ToString())
                tndParentNode.Tag = aAs

                ' A positive value from the derivative for today's date files it as current or
                ' expired, by its Expired flag. Zero or less files it as sold. For example, two
                ' assets with code X, one held and unexpired and one at zero, give an X group
                ' under Current and another X group under Sold.
                If fdDerivative(Today) > 0 Then
                    If Not fdDerivative.Expired Then

                        If htCurrent.ContainsKey(fdDerivative.Code) Then
                            CType(htCurrent(fdDerivative.Code), TreeNode).Nodes.Add(tndParentNode)
                        Else
                            htCurrent.Add(fdDerivative.Code, New TreeNode(fdDerivative.Code))
                            CType(htCurrent(fdDerivative.Code), TreeNode).Nodes.Add(tndParentNode)
                        End If

                    Else

                        If htExpired.ContainsKey(fdDerivative.Code) Then
                            CType(htExpired(fdDerivative.Code), TreeNode).Nodes.Add(tndParentNode)
                        Else
                            htExpired.Add(fdDerivative.Code, New TreeNode(fdDerivative.Code))
                            CType(htExpired(fdDerivative.Code), TreeNode).Nodes.Add(tndParentNode)
                        End If

                    End If

                Else

                    If htSold.ContainsKey(fdDerivative.Code) Then
                        CType(htSold(fdDerivative.Code), TreeNode).Nodes.Add(tndParentNode)
                    Else
                        htSold.Add(fdDerivative.Code, New TreeNode(fdDerivative.Code))
                        CType(htSold(fdDerivative.Code), TreeNode).Nodes.Add(tndParentNode)
                    End If

                End If

            End If
        Next

        ' Group nodes follow Hashtable key order, which is not sorted by code.
        For Each str As String In htCurrent.Keys
            tndCurrentAsset.Nodes.Add(CType(htCurrent(str), TreeNode))
        Next

        For Each str As String In htSold.Keys
            tndSoldAsset.Nodes.Add(CType(htSold(str), TreeNode))
        Next

        For Each str As String In htExpired.Keys
            tndExpiredAsset.Nodes.Add(CType(htExpired(str), TreeNode))
        Next

        ' All three roots are always added in this order, even when a root has no children.
        trvItems.Nodes.Add(tndCurrentAsset)
        trvItems.Nodes.Add(tndExpiredAsset)
        trvItems.Nodes.Add(tndSoldAsset)

        tndCurrentAsset.Expand()
        tndExpiredAsset.Expand()
        tndSoldAsset.Expand()


    End Sub

#End Region

#Region " Toolbar "

    ''' <summary>
    ''' With a snapshot that differs from the controls, the user is asked to save. Yes saves, and
    ''' the form stays open if FormState is still set afterwards, which is taken as a failed save.
    ''' No drops the snapshot. Cancel keeps the form open. With no snapshot the form simply closes.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExit.Click
        If Not FormState Is Nothing Then
            If Not FormState.Equals(Utilities.ControlState(tbcMain)) Then
                Dim ShouldSave As DialogResult = MessageBox.Show("The contents of this record has been changed." + Chr(13) + Chr(10) + "Do you wish to save changes?", _
                "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                If ShouldSave = DialogResult.Yes Then
                    SaveChanges(True)
                    If Not FormState Is Nothing Then Exit Sub
                ElseIf ShouldSave = DialogResult.No Then
                    FormState = Nothing 'so that save changes doesn't ask
                ElseIf ShouldSave = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Uses the same unsaved-changes guard as Exit, then starts a blank record.
    ''' </summary>
    Private Sub cmdAddNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddNew.Click
        If Not FormState Is Nothing Then
            If Not FormState.Equals(Utilities.ControlState(tbcMain)) Then
                Dim ShouldSave As DialogResult = MessageBox.Show("The contents of this record has been changed." + Chr(13) + Chr(10) + "Do you wish to save changes?", _
                 "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                If ShouldSave = DialogResult.Yes Then
                    SaveChanges(True)
                    If Not FormState Is Nothing Then Exit Sub
                ElseIf ShouldSave = DialogResult.No Then
                    FormState = Nothing 'so that save changes doesn't ask
                ElseIf ShouldSave = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If

        ' Add mode clears the tabs. objCurrentAsset is cleared before LoadOwnershipTable, so every
        ' investor line starts at "0".
        Mode = FormMode.Add
        objCurrentAsset = Nothing
        Utilities.ClearControls(tbcMain)
        cmbStyle.SelectedIndex = 2
        LoadOwnershipTable()
        dtxNumberOfContracts.Text = "1"
        dtxUnitsCoveredPerContract.Text = "1000"
        ' The snapshot is taken after the defaults are set, so the defaults alone do not count as
        ' an edit.
        FormState = Utilities.ControlState(tbcMain)
        SelectedNode = Nothing
    End Sub

    ''' <summary>
    ''' Drops the record in progress without prompting. Clearing FormState and SelectedNode stops
    ''' later guards from asking about it.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Mode = FormMode.View
        tbcMain.Enabled = False
        Utilities.ClearControls(tbcMain)
        objCurrentAsset = Nothing
        FormState = Nothing
        SelectedNode = Nothing
    End Sub

    ''' <summary>
    ''' Runs only when ValidateInformation passes. It adds the asset, gives it an opening
    ''' revaluation and a ledger account, then either posts a take or write transaction or offers
    ''' opening balances. Finally it resets the form and redraws the tree.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdd.Click

        Dim tnsTransactionMode As TransactionType
        Dim idFinancialDerivative As FinancialDerivative

        If ValidateInformation() Then

            'asset
            idFinancialDerivative = CreateItem()
            ' The object returned by the collection is used from here on, since its ID feeds the
            ' revaluation and the account number.
            idFinancialDerivative = CType(GlobalValues.CurrentEntity.AssetCollection.Add(idFinancialDerivative), FinancialDerivative)

            idFinancialDerivative.RevaluationCollection.AssetID = idFinancialDerivative.ID
            If idFinancialDerivative.DerivativeAction = DerivativeAction.Take Then
                ' The first revaluation is dated when the derivative was taken or written, at its
                ' market value per contract.
                idFinancialDerivative.RevaluationCollection.AddRevaluation(New Revaluation(idFinancialDerivative.DateTakenOrWritten, idFinancialDerivative, idFinancialDerivative.MarketValuePerContract, Nothing))
            Else
                idFinancialDerivative.RevaluationCollection.AddRevaluation(New Revaluation(idFinancialDerivative.DateTakenOrWritten, idFinancialDerivative, idFinancialDerivative.MarketValuePerContract, Nothing))
            End If
            'asset account
            Dim strAccountNumber As String = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(AssetClassNumber).GLAccountNumber + " - " + idFinancialDerivative.ID
            ' The account number is the class GL number, " - ", then the asset ID; GL "1500" with
            ' ID "7" gives "1500 - 7". Its parent is the class's own GL account.
            Dim acAssetAccount As New Account(strAccountNumber, "", idFinancialDerivative.ToString, AccountType.Asset, False, Nothing, idFinancialDerivative, Nothing, GlobalValues.CurrentEntity.AccountCollection.GetAccount(GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(AssetClassNumber).GLAccountNumber), True, False)
            idFinancialDerivative.AccountNumber = strAccountNumber
            GlobalValues.CurrentEntity.AccountCollection.Add(acAssetAccount)

            'transaction
            tnsTransactionMode = [Enum].Parse(GetType(TransactionType), CStr(cmbTransactionToGenerate.SelectedItem))

            'variables
            Dim strPremiumTaxID As String = ""
            ' Each tax ID stays "" when its combo is on the placeholder, because only a
            ' ConsumptionTax item passes the TypeOf test.
            If TypeOf cmbTaxOnPremium.SelectedItem Is ConsumptionTax Then strPremiumTaxID = CType(cmbTaxOnPremium.SelectedItem, ConsumptionTax).ID
            Dim strBrokerageTaxID As String = ""
            If TypeOf cmbTaxOnBrokerage.SelectedItem Is ConsumptionTax Then strBrokerageTaxID = CType(cmbTaxOnBrokerage.SelectedItem, ConsumptionTax).ID

            ' A date on or after the start of the period posts a transaction now. An earlier date
            ' is treated as a historical purchase and offers the opening balances form instead.
            If dctDateTakenWritten.DateValue >= GlobalValues.CurrentEntity.StartOfPeriod Then
                Dim idTransaction As Transaction = Nothing
                If idFinancialDerivative.DerivativeAction = DerivativeAction.Take Then

                    Dim tsMoneyOut As TransactionType
                    tsMoneyOut = [Enum].Parse(GetType(TransactionType), CStr(cmbTransactionToGenerate.SelectedItem))

                    idTransaction = DerivativeTransactionHelper.CreateTakeTransaction( _
                    tnsTransactionMode, _
                    idFinancialDerivative, _
                    CType(cmbBankAccountToUse.SelectedItem, BankAccount).ID, _
                    ctxTotalPremium.DecimalValue, _
                    strPremiumTaxID, _
                    ctxTaxAmountOnPremium.DecimalValue, _
                    ctxBrokerage.DecimalValue, _
                    strBrokerageTaxID, _
                    ctxTaxAmountOnBrokerage.DecimalValue, _
                    tsMoneyOut)

                ElseIf idFinancialDerivative.DerivativeAction = DerivativeAction.Write Then

                    Dim tsMoneyIn As TransactionType
                    tsMoneyIn = [Enum].Parse(GetType(TransactionType), CStr(cmbTransactionToGenerate.SelectedItem))

                    ' A write also passes the chosen income account. Any DerivativeAction other
                    ' than Take or Write leaves idTransaction as Nothing.
                    idTransaction = DerivativeTransactionHelper.CreateWriteTransaction( _
                    tnsTransactionMode, _
                    idFinancialDerivative, _
                    CType(cmbBankAccountToUse.SelectedItem, BankAccount).ID, _
                    ctxTotalPremium.DecimalValue, _
                    strPremiumTaxID, _
                    ctxTaxAmountOnPremium.DecimalValue, _
                    ctxBrokerage.DecimalValue, _
                    strBrokerageTaxID, _
                    ctxTaxAmountOnBrokerage.DecimalValue, _
                    tsMoneyIn, _
                    aclIncome.Account.Number)

                End If

                ' Process decides between the posted and the not-posted message. A Nothing
                ' transaction gets the generic error.
                If idTransaction IsNot Nothing AndAlso idTransaction.Process() Then
                    MessageBox.Show("The following transaction has been posted as part of recording this transaction:" + Chr(13) + Chr(10) + Chr(13) + Chr(10) + idTransaction.FullDisplayString, "Transaction posted", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ElseIf Not idTransaction Is Nothing Then
                    MessageBox.Show("The following transaction could not be posted as part of recording this transaction:" + Chr(13) + Chr(10) + Chr(13) + Chr(10) + idTransaction.FullDisplayString, "Transaction error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    MessageBox.Show("A transaction could not be created.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                If MessageBox.Show("Would you like to create Opening Balances for this Asset now?", "Historical Purchase", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    DirectCast(MdiParent, FrmMain).ShowChild(New FrmOpeningBalances)
                End If
            End If

            ' The reset runs whatever the posting outcome was. DrawTree then shows the new asset
            ' under its code group.
            Utilities.ClearControls(tbcMain)
            tbcMain.Enabled = False

            Mode = FormMode.View
            DrawTree()

            objCurrentAsset = Nothing
            FormState = Nothing
            SelectedNode = Nothing

        End If
    End Sub

#End Region

    ''' <summary>
    ''' Before the selection moves, unsaved edits to the previous record are offered for saving.
    ''' While saving or restoring the old node, the handler is detached so that setting
    ''' trvItems.SelectedNode does not re-enter it. Yes saves without the True flag that Exit and
    ''' Add New pass. Cancel puts the selection back on the old node and stops there.
    ''' </summary>
    Private Sub trvItems_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvItems.AfterSelect

        If Not FormState Is Nothing Then
            If Not FormState.Equals(Utilities.ControlState(tbcMain)) Then
                Dim ShouldSave As DialogResult = MessageBox.Show("The contents of this record has been changed." + Chr(13) + Chr(10) + "Do you wish to save changes?", _
                 "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                If ShouldSave = DialogResult.Yes Then
                    RemoveHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    SaveChanges(False)
                    ' A save that fails its check leaves the snapshot set, so the edited record stays selected.
                    If Not FormState Is Nothing AndAlso Not SelectedNode Is Nothing Then trvItems.SelectedNode = SelectedNode
                    AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    If Not FormState Is Nothing Then Exit Sub
                ElseIf ShouldSave = DialogResult.No Then
                    FormState = Nothing 'so that save changes doesn't ask
                ElseIf ShouldSave = DialogResult.Cancel Then
                    If Not SelectedNode Is Nothing Then
                        RemoveHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                        trvItems.SelectedNode = SelectedNode
                        AddHandler trvItems.AfterSelect, AddressOf trvItems_AfterSelect
                    End If
                    'Abort select
                    Exit Sub
                End If
            End If
        End If

        ' Cleared first, so a root or code group node leaves no asset being edited.
        objCurrentAsset = Nothing

        'Derivative
        If trvItems.SelectedNode IsNot Nothing AndAlso trvItems.SelectedNode.Tag IsNot Nothing AndAlso TypeOf trvItems.SelectedNode.Tag Is FinancialDerivative Then

            ' View mode disables the tabs, so they are re-enabled afterwards for the chosen
            ' derivative.
            Mode = FormMode.View
            tbcMain.Enabled = True

            ShowDerivative(CType(trvItems.SelectedNode.Tag, FinancialDerivative))

            ' The snapshot is taken after ShowDerivative, so the loaded values become the baseline
            ' for spotting edits.
            FormState = Utilities.ControlState(tbcMain)
            SelectedNode = trvItems.SelectedNode

        Else
            ' Root and code group nodes carry no FinancialDerivative. They clear and disable the
            ' tabs and drop the snapshot.
            Utilities.ClearControls(tbcMain)
            tbcMain.Enabled = False
            FormState = Nothing
            SelectedNode = Nothing
        End If

    End Sub

End Class
