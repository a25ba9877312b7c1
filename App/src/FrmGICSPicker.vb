''' <summary>
''' Builds a tree of the current entity's GICS units (sectors, industry groups, industries,
''' sub-industries) and lets the user choose one in a modal dialog. Load calls DrawTree, which nests
''' each unit under its parent by matching numbers. Double-clicking a node and the use button accept
''' the choice the same way, setting DialogResult to OK and asking for confirmation first when the
''' node still has children. Cancelling leaves the dialog open so the user can choose again.
''' </summary>
Public Class FrmGICSPicker
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Utilities.SetToLocal(Me)
    End Sub

    Private Sub FrmGICSPicker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "Welcome.htm")
        DrawTree()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub DrawTree()
        ' Clearing first means a second call rebuilds the tree rather than appending a duplicate
        ' set of nodes.
        trvGICS.Nodes.Clear()
        Dim topLevelNodes As New ArrayList, secondLevelNodes As New ArrayList, thirdLevelNodes As New ArrayList, fourthLevelNodes As New ArrayList
        ' The items are copied into a new list, so the sort reorders only this copy and not the
        ' entity's collection. GICSUnit's own comparison sets the order.
        Dim GICSCodeBase As New ArrayList(GlobalValues.CurrentEntity.GICSCollection.Items)
        GICSCodeBase.Sort()
        ' A unit is attached only to a parent node built earlier in this loop. If the sorted order
        ' puts a child before its parent, that child never reaches the tree.
        For Each Unit As GICSUnit In GICSCodeBase
            If Unit.Type = GICSUnitType.Sector Then
                Dim myNode As New TreeNode(Unit.ToString)
                myNode.Tag = Unit
                topLevelNodes.Add(myNode)
            End If
            If Unit.Type = GICSUnitType.IndustryGroup Then
                Dim myNode As New TreeNode(Unit.ToString)
                myNode.Tag = Unit
                secondLevelNodes.Add(myNode)
                ' The Tag holds the unit, so the parent match compares GICS numbers rather than
                ' display text.
                For Each topLevelNode As TreeNode In topLevelNodes
                    Dim topLevelUnit As GICSUnit = topLevelNode.Tag
                    If topLevelUnit.Number = Unit.ParentNumber Then topLevelNode.Nodes.Add(myNode)
                Next
            End If
            If Unit.Type = GICSUnitType.Industry Then
                Dim myNode As New TreeNode(Unit.ToString)
                myNode.Tag = Unit
                thirdLevelNodes.Add(myNode)
                For Each secondLevelNode As TreeNode In secondLevelNodes
                    Dim secondLevelUnit As GICSUnit = secondLevelNode.Tag
                    If secondLevelUnit.Number = Unit.ParentNumber Then secondLevelNode.Nodes.Add(myNode)
                Next
            End If
            If Unit.Type = GICSUnitType.SubIndustry Then
                Dim myNode As New TreeNode(Unit.ToString)
                myNode.Tag = Unit
                fourthLevelNodes.Add(myNode)
                For Each thirdLevelNode As TreeNode In thirdLevelNodes
                    Dim thirdLevelUnit As GICSUnit = thirdLevelNode.Tag
                    If thirdLevelUnit.Number = Unit.ParentNumber Then thirdLevelNode.Nodes.Add(myNode)
                Next
            End If
        Next
        ' Only sectors go into the view directly. Every lower level appears through the chain of
        ' nodes attached above.
        For Each Node As TreeNode In topLevelNodes
            trvGICS.Nodes.Add(Node)
        Next
    End Sub

    ''' <summary>
    ''' Callers read the chosen node after ShowDialog. Mono destroys a closed dialog's windows, and a
    ''' TreeView without its window forgets its selection, so the node is handed back once they are gone.
    ''' </summary>
    Protected Overrides Sub DestroyHandle()
        Dim ndChosen As TreeNode = trvGICS.SelectedNode
        MyBase.DestroyHandle()
        trvGICS.SelectedNode = ndChosen
    End Sub

    Private Sub trvGICS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles trvGICS.DoubleClick
        ' A double-click with nothing selected does nothing, whereas the button reports an error.
        If Not trvGICS.SelectedNode Is Nothing Then
            ' A node with children is a broad classification, so the user must confirm before it
            ' is used. Answering No leaves the dialog open with the selection unchanged.
            If trvGICS.SelectedNode.Nodes.Count > 0 Then
                Dim MsgString As String = "The Classification you have selected has sub-classifications." & vbCrLf & vbCrLf
                MsgString &= "Are you sure you want to use " & trvGICS.SelectedNode.Text & " anyway?"
                If MessageBox.Show(MsgString, "Possible Inaccuracy", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                    ' Setting DialogResult on a modal form closes it, and ShowDialog returns OK to
                    ' the caller.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            Else
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub cmdUseSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUseSelected.Click
        If Not trvGICS.SelectedNode Is Nothing Then
            If trvGICS.SelectedNode.Nodes.Count > 0 Then
                Dim MsgString As String = "The Classification you have selected has sub-classifications." & vbCrLf & vbCrLf
                MsgString &= "Are you sure you want to use " & trvGICS.SelectedNode.Text & " anyway?"
                If MessageBox.Show(MsgString, "Possible Inaccuracy", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            Else
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        Else
            ' No DialogResult is set, so the dialog stays open.
            MessageBox.Show("Please select a classification to use.", "No Selection Made", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
End Class
