Imports System.Text
Imports System.Windows.Forms

Public Class FrmGeneralLedger

    Private objTreeViewMaker As TreeViewMaker

    ''' <summary>
    ''' The NodesReady handler is attached here, before Load calls CreateTreeView, so the first
    ''' completed build has a handler to receive it. The one maker is reused for every rebuild.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Utilities.SetToLocal(Me)

        'Creates a new TreeViewMaker
        objTreeViewMaker = New TreeViewMaker

        'Handles an event that fires when the Treeview has been made
        AddHandler objTreeViewMaker.NodesReady, AddressOf Me.TreeViewReadyHandler

    End Sub

#Region "    Form Actions    "

    Private Sub FrmGeneralLedger_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This links the form to the help topic for the general ledger screen.
        Utilities.CascadeHelp(Me, "GeneralLedgerofAccounts.htm")

        'Adds "Loading..." to the Treeview and then populates the Treeview
        trvGeneralLedger.Nodes.Add(New System.Windows.Forms.TreeNode("Loading..."))

        'Defines whether we show inactive accounts
        objTreeViewMaker.blnIncludeInactive = False

        'Populates the treeview
        objTreeViewMaker.CreateTreeView()

    End Sub

#End Region

#Region "    General Ledger Actions    "

    Private Sub lnkExpandAll_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkExpandAll.LinkClicked
        'Expands all nodes in the TreeView
        trvGeneralLedger.ExpandAll()
    End Sub

    Private Sub lnkCollapseAll_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCollapseAll.LinkClicked
        'Collapse all nodes in the TreeView
        trvGeneralLedger.CollapseAll()
    End Sub

    Private Sub lnkEditAccount_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEditAccount.LinkClicked
        'Fuction to handle the edit account link - check an account has been selected
        If trvGeneralLedger.SelectedNode IsNot Nothing AndAlso trvGeneralLedger.SelectedNode.Tag IsNot Nothing Then
            'Shows the edit account screen

            'Defines the account to edit
            Dim acc As Account = CType(Me.trvGeneralLedger.SelectedNode.Tag, Account)

            'Defines the add account screen
            Dim frmAccount As New FrmAddAccount

            ' IsEdit must be True, with the account passed in, for FrmAddAccount to edit the
            ' account instead of adding one.
            frmAccount.IsEdit = True
            frmAccount.SelectedAccount = acc

            ' The tree is rebuilt only for DialogResult.Yes. Any other result leaves the tree and
            ' the detail fields as they were.
            If frmAccount.ShowDialog() = Windows.Forms.DialogResult.Yes Then
                'Something has been edited so we'll redraw the Content
                ClearDisplayFields()
                ' The tree stays empty, with no "Loading..." node, until TRVHandler adds the new
                ' nodes.
                trvGeneralLedger.Nodes.Clear()
                objTreeViewMaker.CreateTreeView()
            End If
        Else
            'No node has been selected in the TreeView
            MessageBox.Show("Please select which Account you wish to Edit, then click on Edit Account.", "None Selected.", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub lnkPrintAccountStructure_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPrintAccountStructure.LinkClicked

        'Define new Stringbuilder for use in creating the sub header
        Dim sbSubHead As New StringBuilder
        ' The sub header holds the inactive sentence, then the balances sentence, then the date.
        ' Each part begins with a space, so the finished text starts with one.
        Dim blnIncludeBalances As Boolean, blnIncludeInactive As Boolean

        ' Both flags start False, and only an explicit Yes turns them on.
        blnIncludeInactive = False : blnIncludeBalances = False

        ' A YesNoCancel box also returns Cancel when it is closed with the window button, so
        ' closing it stops the print.
        Dim resultInactive As DialogResult = MessageBox.Show("Would you like to include Inactive Accounts in the printout?", "Include Inactive?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        Select Case resultInactive
            Case Windows.Forms.DialogResult.Yes
                blnIncludeInactive = True
                sbSubHead.Append(" Inactive Accounts are Included.")
            Case Windows.Forms.DialogResult.No
                sbSubHead.Append(" Inactive Accounts are Excluded.")
            Case Windows.Forms.DialogResult.Cancel
                'Cancel the print job
                Exit Sub
        End Select

        Dim result As DialogResult = MessageBox.Show("Would you like to include Balances of the Accounts?", "Include Balances?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        Select Case result
            Case Windows.Forms.DialogResult.Yes
                blnIncludeBalances = True
                sbSubHead.Append(" Account Balances are Included.")
            Case Windows.Forms.DialogResult.No
                sbSubHead.Append(" Account Balances are Excluded.")
            Case Windows.Forms.DialogResult.Cancel
                'Cancel the print job
                Exit Sub
        End Select

        ' "d" gives the short date pattern of the entity's culture, not the machine's culture.
        sbSubHead.Append(" Prepared on: " & Today.ToString("d", GlobalValues.CurrentEntity.CultureInfo))

        'Defines the progress form
        Dim frmProgress As New FrmSimpleProgress

        'Specifies whether to show the balances using
        Dim gls As GeneralLedgerSet = GeneralLedgerReportInfo.CreateDataSet(blnIncludeBalances, blnIncludeInactive, frmProgress)

        'Creates a new instance of the report
        Dim rptGeneralLedger As New GeneralLedgerReport
        ' The data source is set before the parameters are set.
        rptGeneralLedger.SetDataSource(gls)

        'Sets the parameter
        rptGeneralLedger.SetParameterValue("Header", "General Ledger Structure for " & GlobalValues.CurrentEntity.Name)
        rptGeneralLedger.SetParameterValue("SubHeader", sbSubHead.ToString)

        'Shows the report
        Dim frmViewer As New FrmReportView
        frmViewer.crvViewer.ReportSource = rptGeneralLedger
        ' The viewer is modeless, so this method goes on and closes the progress form while the
        ' report stays open.
        frmViewer.Show()

        'Closes the progress form
        frmProgress.Close()

    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The confirmation is shown whenever SaveCurrentEntity returns. If it throws, no message
        ' appears.
        Controller.SaveCurrentEntity(False)
        MessageBox.Show("Information has been saved.", "Saved.", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Public Sub TRVHandler(ByVal argTopNodes As ArrayList)
        'Removes the "Loading..." node
        Me.trvGeneralLedger.Nodes.Clear()

        ' An empty list leaves the tree empty, because "Loading..." was already cleared above.
        For Each tnRootNode As TreeNode In argTopNodes

            'Clones the nodes so that the treeview can follow them
            Dim tnClone As TreeNode
            ' A TreeNode can belong to only one TreeView, and adding one that is already in a tree
            ' throws. Clone copies the node with its children so that this tree owns its own
            ' copies.
            tnClone = CType(tnRootNode.Clone, TreeNode)

            'Adds the cloned node to the TreeView
            trvGeneralLedger.Nodes.Add(tnClone)

        Next tnRootNode

    End Sub

    'Handles the Thread completion asynchronously
    Public Delegate Sub THandler(ByVal argTopNodes As ArrayList)

    ''' <summary>
    ''' NodesReady is raised when the tree build completes. BeginInvoke queues TRVHandler onto the
    ''' thread that owns this form's handle, so the tree is only changed there. It returns without
    ''' waiting, so the tree can still show "Loading..." after this method ends.
    ''' </summary>
    Protected Sub TreeViewReadyHandler(ByVal argTopNodes As ArrayList)

        'Sets the nodes of the treeview to those that were returned
        BeginInvoke(New THandler(AddressOf TRVHandler), New Object() {argTopNodes})

    End Sub

#End Region

#Region "    Account Data Population Actions"

    ''' <summary>
    ''' A node with no Tag, such as "Loading...", leaves the detail fields showing the last account
    ''' selected.
    ''' </summary>
    Private Sub trvGeneralLedger_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvGeneralLedger.AfterSelect
        'Displays the details of the chosen treenode
        If trvGeneralLedger.SelectedNode IsNot Nothing AndAlso trvGeneralLedger.SelectedNode.Tag IsNot Nothing Then

            'Define the Account
            Dim acc As Account = CType(trvGeneralLedger.SelectedNode.Tag, Account)

            'Enters data into the textboxes and each respective tag
            With acc
                txtNumber.Text = .Number
                txtName.Text = .Name
                cbxCurrentBalance.DecimalValue = .CurrentBalance
                txtParent.Text = .ParentNumber
                txtType.Text = .TypeString
                txtLevel.Text = .Level
                txtNotes.Text = .NoteNos
                txtRollsTo.Text = .RollToAccountNumber

                ' Expense accounts show the deduction rate and income accounts show the taxable
                ' flag. Every other type hides both, so each branch has to set all three controls.
                If .Type = AccountType.Expense Then
                    Dim acc2 As Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(CType(GlobalValues.CurrentEntity.AccountReferences.Item("PRFLOSS"), String))
                    GetExpenseControls()
                    DclDeductionRate.Text = .PercentageDeduction.ToString
                ElseIf .Type = AccountType.Income Then
                    Dim acc2 As Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(CType(GlobalValues.CurrentEntity.AccountReferences.Item("PRFLOSS"), String))
                    GetIncomeControls()
                    chkTaxable.Checked = .Taxable
                Else
                    MakeAllInvisible()
                End If
            End With

        End If

    End Sub

    Private Sub GetIncomeControls()
        'Defines the income controls
        chkTaxable.Visible = True
        LblExpense.Visible = False
        DclDeductionRate.Visible = False

    End Sub

    Private Sub GetExpenseControls()
        'Defines the expense controls
        chkTaxable.Visible = False
        DclDeductionRate.Visible = True
        LblExpense.Visible = True
    End Sub


    Private Sub MakeAllInvisible()
        Me.chkTaxable.Visible = False
        Me.LblExpense.Visible = False
        Me.DclDeductionRate.Visible = False
    End Sub

    Private Sub trvGeneralLedger_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles trvGeneralLedger.DoubleClick
        'If a node has been double clicked on and it has an account as its tag then we'll show the ledger of that account.
        If trvGeneralLedger.SelectedNode IsNot Nothing AndAlso trvGeneralLedger.SelectedNode.Tag IsNot Nothing Then
            Dim acc As Account = CType(trvGeneralLedger.SelectedNode.Tag, Account)

            'Only detail accounts have ledgers
            If acc.IsSummary = False Then
                Dim lfForm As New FrmLedger
                'Set the dates on the form to the start and end of the current financial period
                lfForm.StartDate = GlobalValues.CurrentEntity.StartOfPeriod
                ' The ledger always opens on the whole current financial period, without reversed
                ' entries.
                lfForm.EndDate = GlobalValues.CurrentEntity.EndOfPeriod

                lfForm.IncludeReversed = False
                lfForm.AccountNumber = acc.Number

                lfForm.ShowDialog()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every toggle throws away the whole tree and rebuilds it through the maker. "Loading..."
    ''' stays visible until TRVHandler replaces it.
    ''' </summary>
    Private Sub chkShowHiddenAccounts_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowHiddenAccounts.CheckedChanged
        'Recalculates what nodes to show, what to display and what colour to show it in based on whether hidden accounts are shown.

        'Clears the tree nodes
        trvGeneralLedger.Nodes.Clear()

        'Adds the nodes for the user to watch whilst they refresh (Cosmetic)
        trvGeneralLedger.Nodes.Add(New System.Windows.Forms.TreeNode("Loading..."))

        'Defines whether we show inactive accounts
        objTreeViewMaker.blnIncludeInactive = chkShowHiddenAccounts.Checked

        'Populates the treeview
        objTreeViewMaker.CreateTreeView()

    End Sub

#End Region

    Private Sub lnkAddAccount_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddAccount.LinkClicked
        'Inserts a node below the one currently selected
        Dim frmAccount As New FrmAddAccount

        frmAccount.IsEdit = False
        ' Passing Nothing together with IsEdit = False puts FrmAddAccount in add mode.
        frmAccount.SelectedAccount = Nothing

        If frmAccount.ShowDialog() = Windows.Forms.DialogResult.Yes Then
            'Something has been added so we'll redraw the Content
            trvGeneralLedger.Nodes.Clear()
            ' The detail fields still show the previous selection after the tree is rebuilt.
            objTreeViewMaker.CreateTreeView()
        End If
    End Sub


    Private Sub ClearDisplayFields()
        'Clears the boxes
        Dim ctl As Control
        ' Only TextBox controls placed directly in GroupBox3 are cleared. Other controls and
        ' nested children keep their values.
        For Each ctl In GroupBox3.Controls
            If TypeOf ctl Is TextBox Then
                ctl.Text = ""
            End If
        Next
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order: summary, postings, the reference table, asset classes, bank
    ''' accounts, assets, then consumption taxes. The first match shows its reason and exits, so
    ''' only one reason is ever reported. Removal happens only if every check passes and the user
    ''' confirms.
    ''' </summary>
    Private Sub lnkRemove_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkRemove.LinkClicked
        'Removes the selected account after first checking that it isn't used internally for something else.
        If trvGeneralLedger.SelectedNode IsNot Nothing AndAlso trvGeneralLedger.SelectedNode.Tag IsNot Nothing Then
            Dim acc As Account = CType(trvGeneralLedger.SelectedNode.Tag, Account)

            'Summary accounts cannot be deleted
            If acc.IsSummary Then
                MessageBox.Show("Summary accounts cannot be removed as that would affect the reproting of child accounts.", "Removal failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            'Accounts that have postings against them cannot be removed
            If acc.DebitLines.Count > 0 Or acc.CreditLines.Count > 0 Then
                MessageBox.Show("There have been one or more transactions posted to this account." & vbCrLf & vbCrLf & _
                                "Accounts which have had any postings against them must not be removed as that would corrupt existing data.", _
                                "Removal failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            'Accounts that are used internally cannot be removed
            'Account References
            'Account Reference Table
            If GlobalValues.CurrentEntity.AccountReferences.ContainsValue(acc.Number) Then
                MessageBox.Show("This account is used in the account reference table." & vbCrLf & vbCrLf & _
                        "Such accounts must not be deleted as that could cause some automated processing to fail.", _
                        "Removal failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If


            'Asset Class Accounts
            'Asset Class Table
            For Each ac As AssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
                ' Within one asset class the ElseIf chain reports only the first role that matches
                ' this account.
                If ac.CapitalGainNonTaxableAccountNumber.Equals(acc.Number) OrElse ac.CapitalGainTaxableAccountNumber.Equals(acc.Number) Then
                    MessageBox.Show("This account is used as a capital gains account for the " & ac.ToString & " asset class." & vbCrLf & vbCrLf & _
                            "Such accounts must not be deleted as that could cause some automated processing to fail.", _
                            "Removal failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                ElseIf ac.CarriedFwdCapitalLossesAccountNumber.Equals(acc.Number) Then
                    MessageBox.Show("This account is used as the carried forward losses account for the " & ac.ToString & " asset class." & vbCrLf & vbCrLf & _
                            "Such accounts must not be deleted as that could cause some automated processing to fail.", _
                            "Removal failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                ElseIf ac.IncreaseInMarketValueAssetAccountNumber.Equals(acc.Number) Then
                    MessageBox.Show("This account is used as the increase in market value account for the " & ac.ToString & " asset class." & vbCrLf & vbCrLf & _
                            "Such accounts must not be deleted as that could cause some automated processing to fail.", _
                            "Removal failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Next

            'Bank Accounts
            'GL Account Link only.
            For Each ba As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
                If acc.Number.Equals(ba.GLAccountNumber) Then
                    MessageBox.Show("This account is used as the general ledger account representation of the " & ba.ToString & " bank account." & vbCrLf & vbCrLf & _
                            "Such accounts must not be deleted as that could cause some automated processing to fail.", _
                            "Removal failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Next

            'Assets
            'Asset Account Link only.
            For Each a As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
                ' An asset whose AccountNumber is Nothing is skipped entirely, including its
                ' depreciation accounts.
                If a.AccountNumber IsNot Nothing Then
                    'Asset Account
                    If a.AccountNumber.Equals(acc.Number) Then
                        MessageBox.Show("This account is used as the asset account for " & a.ToString & "." & vbCrLf & vbCrLf & _
                                "Such accounts must not be deleted as that could cause some automated processing to fail.", _
                                "Removal failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    'Physical Asset Accounts
                    If TypeOf a Is PhysicalAsset Then
                        'Accumulated Depreciation
                        If CType(a, PhysicalAsset).AccumulatedDepreciationAccountNumber.Equals(acc.Number) Then
                            MessageBox.Show("This account is used as the accumulated depreciation account for " & a.ToString & "." & vbCrLf & vbCrLf & _
                                    "Such accounts must not be deleted as that could cause some automated processing to fail.", _
                                    "Removal failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                        'Depreciation Expense
                        If CType(a, PhysicalAsset).DepreciationExpenseAccountNumber.Equals(acc.Number) Then
                            MessageBox.Show("This account is used as the depreciaiton expense account for " & a.ToString & "." & vbCrLf & vbCrLf & _
                                    "Such accounts must not be deleted as that could cause some automated processing to fail.", _
                                    "Removal failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                    End If
                End If
            Next

            'ConsumptionTax
            'This applies to most countries but is still worth checking to ensure users don't delete accounts that would be used.
            For Each ct As ConsumptionTax In GlobalValues.CurrentEntity.ConsumptionTaxCollection.Items
                ' Each consumption tax account number may be Nothing, so it is tested before
                ' Equals is called.
                If ct.ClearingAccountNumber IsNot Nothing AndAlso ct.ClearingAccountNumber.Equals(acc.Number) Then
                    MessageBox.Show("This account is used as the clearing account for " & ct.ToString & "." & vbCrLf & vbCrLf & _
                            "Such accounts must not be deleted as that could cause some automated processing to fail.", _
                            "Removal failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                ElseIf ct.CollectedAccountNumber IsNot Nothing AndAlso ct.CollectedAccountNumber.Equals(acc.Number) Then
                    MessageBox.Show("This account is used as the tax collected account for " & ct.ToString & "." & vbCrLf & vbCrLf & _
                            "Such accounts must not be deleted as that could cause some automated processing to fail.", _
                            "Removal failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                ElseIf ct.ExpenseAccountNumber IsNot Nothing AndAlso ct.ExpenseAccountNumber.Equals(acc.Number) Then
                    MessageBox.Show("This account is used as the tax expense account for " & ct.ToString & "." & vbCrLf & vbCrLf & _
                            "Such accounts must not be deleted as that could cause some automated processing to fail.", _
                            "Removal failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Next

            'Finally, if the account has got this far then we'll ask the user if they want to remove it.
            If MessageBox.Show("Removal of an account is permanent and cannot be reversed." & vbCrLf & vbCrLf & _
                            "Are you sure you wish to permanently remove " & acc.ToString & " from the general ledger of accounts?", _
                            "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                'The user is sure so remove it
                If GlobalValues.CurrentEntity.AccountCollection.Remove(acc) Then
                    'Rebuild the tree, keeping the current inactive accounts setting
                    chkShowHiddenAccounts_CheckedChanged(Nothing, Nothing)
                Else
                    ' Remove returned False, so the account stays in the collection and the tree
                    ' is not reloaded.
                    MessageBox.Show("The selected account could not be removed.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                'Exit sub as the user doesn't want to remove the account.
                Exit Sub
            End If

        Else
            'No node has been selected in the TreeView
            MessageBox.Show("Please select which account you wish to remove, then click on the Remove Account link again.", "No Account Selected.", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' This opens the same ledger view as a double click on a detail account. The period and
    ''' IncludeReversed settings must match trvGeneralLedger_DoubleClick.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Checks that the user has selected something from the general ledger
        Dim acc As Account, nod As TreeNode

        If trvGeneralLedger.SelectedNode Is Nothing Then
            'Nothing has been selected, stop
            MessageBox.Show("No account has been selected from the general ledger of accounts above." & vbCrLf & vbCrLf & _
                            "Please select an account and try again.", "No account selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else
            'Declares the node.
            nod = trvGeneralLedger.SelectedNode
            ' A tag that is not an Account gets a message here instead of a failed cast.
            If nod.Tag Is Nothing OrElse Not TypeOf nod.Tag Is Account Then
                MessageBox.Show("The selected item is not an account." & vbCrLf & vbCrLf & _
                                "Please select an account and try again.", "Not an account", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                'The selection is an account
                acc = CType(nod.Tag, Account)
                ' Summary accounts have no ledger, so the user is told why nothing opens. A double
                ' click on one does nothing.
                If acc.IsSummary = True Then
                    MessageBox.Show("The selected account has sub accounts, which means it is a summary account." & vbCrLf & _
                                    "Ledger information can only exist for bottom level, detail accounts." & vbCrLf & vbCrLf & _
                                    "Please select a detail account and try again.", "Summary account selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                Else
                    'The selection is a non-summary (detail) account
                    Dim frmLedger As New FrmLedger

                    'Set the parameters
                    frmLedger.StartDate = GlobalValues.CurrentEntity.StartOfPeriod
                    frmLedger.EndDate = GlobalValues.CurrentEntity.EndOfPeriod
                    frmLedger.IncludeReversed = False
                    frmLedger.AccountNumber = acc.Number
                    frmLedger.ShowDialog()
                End If
            End If
        End If
    End Sub


End Class
