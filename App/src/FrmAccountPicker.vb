''' <summary>
''' Shows a modal dialog where the user picks an account from a tree and writes the choice back into
''' a caller-supplied control. Changing the filter combo clears the tree, shows a placeholder and
''' asks the TreeViewMaker to build nodes. Its NodesReady event hands back the top-level nodes,
''' which are passed to the UI thread and copied into the tree, keeping only those whose account
''' type matches the filter. The Select button and double-click both go through UseSelected, which
''' validates the node and sets DialogResult. Filter and AllowSummarySelection must be set before
''' the form loads, because Load reads Filter to choose the first combo entry.
''' </summary>
Public Class FrmAccountPicker
    Inherits System.Windows.Forms.Form

#Region "Code ..."
    ''' <summary>
    ''' Control that receives the chosen account; only the second constructor sets it, and while it
    ''' is Nothing UseSelected refuses every selection.
    ''' </summary>
    Private objReferencedControl As Control
    Private objTreeViewMaker As TreeViewMaker

    Private enuFilter As AccountPickerFilter
    Private blnAllowSummarySelection As Boolean

    ''' <summary>
    ''' Matches TRVHandler's signature so BeginInvoke can call it with the node list as its single
    ''' argument.
    ''' </summary>
    Public Delegate Sub THandler(ByVal argTopNodes As ArrayList)

#End Region

    ' *************************************************************************
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        objTreeViewMaker = New TreeViewMaker
        AddHandler objTreeViewMaker.NodesReady, AddressOf TreeViewReadyHandler
    End Sub

    Public Sub New(ByRef argReferencedControl As Control)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        objTreeViewMaker = New TreeViewMaker
        AddHandler objTreeViewMaker.NodesReady, AddressOf TreeViewReadyHandler

        objReferencedControl = argReferencedControl
    End Sub

    ' *************************************************************************
#Region "Properties ..."
    Public Property Filter() As AccountPickerFilter
        Get
            Return enuFilter
        End Get
        Set(ByVal Value As AccountPickerFilter)
            enuFilter = Value
        End Set
    End Property

    ''' <summary>
    ''' When False, the Select button rejects summary accounts; double-click skips them whatever
    ''' this is set to.
    ''' </summary>
    Public Property AllowSummarySelection() As Boolean
        Get
            Return blnAllowSummarySelection
        End Get
        Set(ByVal Value As Boolean)
            blnAllowSummarySelection = Value
        End Set
    End Property

#End Region

    ' *************************************************************************
    Private Sub FrmAccountPicker_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "Welcome.htm")

        ' Set before the SelectedIndex assignment below, because that assignment raises
        ' SelectedIndexChanged and starts the first build.
        objTreeViewMaker.blnIncludeInactive = False

        cboFilter.Items.AddRange([Enum].GetNames(GetType(AccountPickerFilter)))
        If Filter = AccountPickerFilter.None Then
            cboFilter.SelectedIndex = 0
        Else
            ' GetNames lists names in value order, so the position equal to the numeric value
            ' holds the matching name only when the enum values run 0, 1, 2 without gaps.
            cboFilter.SelectedIndex = CInt(Filter)
        End If

    End Sub

    Public Sub TRVHandler(ByVal argTopNodes As ArrayList)
        Dim objNode As TreeNode
        Dim objCopyNode As TreeNode

        Dim objEnumeration As Object

        ' Removes the "Loading..." placeholder added when the build was requested.
        trvAccounts.Nodes.Clear()

        For Each objNode In argTopNodes
            objEnumeration = [Enum].Parse(GetType(AccountPickerFilter), CType(cboFilter.SelectedItem, String))
            If objEnumeration = AccountPickerFilter.None Then
                ' A TreeNode can sit in only one tree, so a clone with its child nodes is added
                ' and the source list stays untouched; the unfiltered view is left collapsed.
                objCopyNode = CType(objNode.Clone, TreeNode)
                trvAccounts.Nodes.Add(objCopyNode)
            ElseIf objEnumeration = AccountPickerFilter.Asset Then
                ' Only top-level nodes are tested, so every child comes along with its parent's
                ' clone.
                If CType(objNode.Tag, Account).Type = AccountType.Asset Then
                    objCopyNode = CType(objNode.Clone, TreeNode)
                    trvAccounts.Nodes.Add(objCopyNode)
                    objCopyNode.Expand()
                End If
            ElseIf objEnumeration = AccountPickerFilter.Equity Then
                If CType(objNode.Tag, Account).Type = AccountType.Equity Then
                    objCopyNode = CType(objNode.Clone, TreeNode)
                    trvAccounts.Nodes.Add(objCopyNode)
                    objCopyNode.Expand()
                End If
            ElseIf objEnumeration = AccountPickerFilter.Expense Then
                If CType(objNode.Tag, Account).Type = AccountType.Expense Then
                    objCopyNode = CType(objNode.Clone, TreeNode)
                    trvAccounts.Nodes.Add(objCopyNode)
                    objCopyNode.Expand()
                End If
            ElseIf objEnumeration = AccountPickerFilter.Income Then
                If CType(objNode.Tag, Account).Type = AccountType.Income Then
                    objCopyNode = CType(objNode.Clone, TreeNode)
                    trvAccounts.Nodes.Add(objCopyNode)
                    objCopyNode.Expand()
                End If
            ElseIf objEnumeration = AccountPickerFilter.Liability Then
                If CType(objNode.Tag, Account).Type = AccountType.Liability Then
                    objCopyNode = CType(objNode.Clone, TreeNode)
                    trvAccounts.Nodes.Add(objCopyNode)
                    objCopyNode.Expand()
                End If
            End If
        Next
    End Sub

    Protected Sub TreeViewReadyHandler(ByVal argTopNodes As ArrayList)
        ' BeginInvoke returns at once, so the thread raising NodesReady is not blocked while the
        ' tree is filled.
        Me.BeginInvoke(New THandler(AddressOf TRVHandler), New Object() {argTopNodes})        '-- Only the creating thread can modify it properties 
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        ' Setting DialogResult on a form shown with ShowDialog closes it.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnUseSelected_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUseSelected.Click
        UseSelected()
    End Sub

    Private Sub UseSelected()
        If objReferencedControl Is Nothing Then
            MessageBox.Show("This Business Card Selector does not link to any screen.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' OrElse stops at the first failing test, so Tag is checked for type only after both
        ' Nothing checks pass.
        If trvAccounts.SelectedNode Is Nothing OrElse trvAccounts.SelectedNode.Tag Is Nothing OrElse Not (TypeOf trvAccounts.SelectedNode.Tag Is Account) Then
            MessageBox.Show("Please select an Account.", "None Selected.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If CType(trvAccounts.SelectedNode.Tag, Account).IsSummary AndAlso (Not AllowSummarySelection) Then
            MessageBox.Show("The account you have selected is a Summary account." & ControlChars.CrLf & ControlChars.CrLf & "It is not possible to post against these accounts." & ControlChars.CrLf & ControlChars.CrLf & "Please select a Detail account.", "None Selected.", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            If TypeOf objReferencedControl Is TextBox Then
                ' The text shows the account's ToString, while Tag keeps the Account object itself
                ' for the calling screen.
                CType(objReferencedControl, TextBox).Text = CType(trvAccounts.SelectedNode.Tag, Account).ToString
                CType(objReferencedControl, TextBox).Tag = CType(trvAccounts.SelectedNode.Tag, Account)
                ' Moves the caret to the start so the beginning of a long account name is visible.
                CType(objReferencedControl, TextBox).SelectionStart = 0
            End If

            ' Any other control type gets nothing written, but the dialog still closes with OK.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    Private Sub cboFilter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFilter.SelectedIndexChanged
        trvAccounts.Nodes.Clear()
        ' The placeholder node has no Tag, so selecting it before loading ends is rejected.
        trvAccounts.Nodes.Add("Loading...")

        ' The result arrives later through NodesReady and TreeViewReadyHandler, not as a return
        ' value.
        objTreeViewMaker.CreateTreeView()
    End Sub

    Private Sub trvAccounts_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles trvAccounts.DoubleClick
        If trvAccounts.SelectedNode Is Nothing OrElse trvAccounts.SelectedNode.Tag Is Nothing Then Exit Sub

        If Not TypeOf trvAccounts.SelectedNode.Tag Is Account Then Exit Sub

        ' Summary accounts are ignored here even when AllowSummarySelection is True, so picking
        ' one needs the Select button.
        If CType(trvAccounts.SelectedNode.Tag, Account).IsSummary Then Exit Sub

        UseSelected()
    End Sub

    Private Sub btnAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        Dim objNewControl As New FrmAddAccount

        objNewControl.IsEdit = False
        objNewControl.SelectedAccount = Nothing

        ' CreateTreeView is called only when the filter changes, so a newly added account appears
        ' only after the next rebuild.
        objNewControl.ShowDialog()
        objNewControl.Dispose()
    End Sub
End Class
