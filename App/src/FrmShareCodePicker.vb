Public Class FrmShareCodePicker
    Dim strInitialExchangeSuffix As String
    Dim strInitialExchangeName As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Public Property InitialExchangeSuffix() As String
        Get
            Return strInitialExchangeSuffix
        End Get
        Set(ByVal Value As String)
            strInitialExchangeSuffix = Value
        End Set
    End Property

    Public Property InitialExchangeName() As String
        Get
            Return strInitialExchangeName
        End Get
        Set(ByVal Value As String)
            strInitialExchangeName = Value
        End Set
    End Property

    Private Sub FrmShareCodePicker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'for Cascading help
        Utilities.CascadeHelp(Me, "Welcome.htm")

        'draw the exchanges onto the combo box
        Dim exchSelect As Exchange

        cmbExchanges.Items.Clear()
        Dim arrExchanges As New ArrayList(GlobalValues.CurrentEntity.ExchangeCollection.Items)
        ' Sort needs Exchange to be comparable, or it throws.
        arrExchanges.Sort()
        For Each exchItem As Exchange In arrExchanges
            cmbExchanges.Items.Add(exchItem)
        Next

        ' Only the suffix is tested for Nothing, so a caller that sets InitialExchangeSuffix must
        ' also set InitialExchangeName, or the ToUpper call below throws.
        If Not Me.strInitialExchangeSuffix Is Nothing Then
            For Each exchItem As Exchange In GlobalValues.CurrentEntity.ExchangeCollection.Items
                ' The suffix must match exactly but the name ignores case; if several exchanges
                ' match, the last one wins.
                If exchItem.Suffix.Equals(Me.InitialExchangeSuffix) AndAlso exchItem.Name.ToUpper.Equals(Me.InitialExchangeName.ToUpper) Then
                    exchSelect = exchItem
                End If
            Next

            ' If nothing matched, exchSelect stays Nothing and DrawTreeView then leaves the tree
            ' unchanged.
            cmbExchanges.SelectedItem = exchSelect
        Else
            ' This needs at least one exchange in the list; with none, setting index 0 throws.
            cmbExchanges.SelectedIndex = 0
        End If


        'draw the treeview containing all of the share codes
        DrawTreeView()
    End Sub


    Private Sub DrawTreeView()
        Dim exchTemp As Exchange = cmbExchanges.SelectedItem


        If Not exchTemp Is Nothing Then
            ' Setting the selection in Load already fires SelectedIndexChanged, so this runs
            ' twice; clearing first keeps a single tree.
            trvCodes.Nodes.Clear()
            Dim globalTreeNode As New TreeNode("Known Codes for " & exchTemp.Name)
            Dim alphaTreeNodes As New ArrayList
            ' Quick and Dirty code to create one node per first character (letters and digits):
            ' If you have lots of codes its better to sort them and restrict searches to a few nodes instead of
            ' searching all the codes for that exchange for each node
            Dim strAlphabet As String = "abcdefghijklmnopqrstuvwxyz0123456789"
            Dim k As Integer
            For k = 0 To strAlphabet.Length - 1
                Dim tnLetter As New TreeNode(strAlphabet.Substring(k, 1).ToUpper)
                ' With no known codes, all 36 letter nodes are still added, each empty.
                If Not exchTemp.KnownCodes Is Nothing Then
                    Dim tempStringArray As New ArrayList
                    For Each str As String In exchTemp.KnownCodes
                        ' Matching ignores case, so "bhp" and "BHP" both go under "B". An empty
                        ' code throws here, and a code starting with any other character appears
                        ' under no letter.
                        If str.Substring(0, 1).ToUpper.Equals(strAlphabet.Substring(k, 1).ToUpper) = True Then
                            tempStringArray.Add(str)
                        End If
                    Next
                    tempStringArray.Sort()
                    For Each str As String In tempStringArray
                        Dim tnString As New TreeNode(str)
                        tnLetter.Nodes.Add(tnString)
                    Next

                End If
                alphaTreeNodes.Add(tnLetter)
                globalTreeNode.Nodes.Add(tnLetter)
            Next k
            trvCodes.Nodes.Add(globalTreeNode)
            globalTreeNode.Expand()
        End If

    End Sub

    ''' <summary>
    ''' Callers read the chosen node after ShowDialog. Mono destroys a closed dialog's windows, and a
    ''' TreeView without its window forgets its selection, so the node is handed back once they are gone.
    ''' </summary>
    Protected Overrides Sub DestroyHandle()
        Dim ndChosen As TreeNode = trvCodes.SelectedNode
        MyBase.DestroyHandle()
        trvCodes.SelectedNode = ndChosen
    End Sub

    Private Sub btnRefreshAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshAll.Click
        DrawTreeView()
    End Sub

    Private Sub cmbExchanges_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExchanges.SelectedIndexChanged
        DrawTreeView()
    End Sub


    Private Sub trvCodes_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles trvCodes.DoubleClick
        ' Only code nodes under a letter count as a chosen code; the root and letter nodes are
        ' ignored.
        If Not trvCodes.SelectedNode Is Nothing AndAlso trvCodes.SelectedNode.Nodes.Count = 0 AndAlso trvCodes.SelectedNode.Level = 2 Then
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnUseSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUseSelected.Click
        If Not trvCodes.SelectedNode Is Nothing AndAlso trvCodes.SelectedNode.Nodes.Count = 0 AndAlso trvCodes.SelectedNode.Level = 2 Then
            Me.DialogResult = DialogResult.OK
        Else
            MessageBox.Show("No Code selected." & ControlChars.NewLine & ControlChars.NewLine & "Please select a Code from the list above and try again.", "No Selection Made", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
End Class
