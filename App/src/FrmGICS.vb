''' <summary>
''' Displays the current entity's GICS classification as a four-level tree of sectors, industry
''' groups, industries and sub-industries, built when the form loads and rebuilt after the default
''' table is regenerated. DrawTree makes one pass over the sorted units and hangs each unit under
''' the node from the level above whose Number equals its ParentNumber. The expand and collapse
''' links then act on that finished tree.
''' </summary>
Public Class FrmGICS

  Private Sub FrmGICS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Utilities.CascadeHelp(Me, "GICSGroups.htm")
    DrawTree()
  End Sub

  Private Sub DrawTree()
    Dim i As GICSUnit
    Dim nSector, nIndGrp, nInd, nSubInd As TreeNode

    ' Clearing first lets Refresh redraw the tree without duplicating the existing nodes.
    trvGICS.Nodes.Clear()
    Dim nodeList As New ArrayList()
    Dim indgrpList As New ArrayList()
    Dim indList As New ArrayList()
    Dim subindList As New ArrayList()
    Dim SortedGICSList As New ArrayList(GlobalValues.CurrentEntity.GICSCollection.Items)
    ' A child is attached only to parent nodes created earlier in this single pass. The sort must
    ' therefore place each parent before its children, or the child is left out of the tree.
    SortedGICSList.Sort()

    ' Lets get the top level nodes (sectors)
    For Each i In SortedGICSList
      If i.Type = GICSUnitType.Sector Then
        nSector = New TreeNode(i.ToString())
        ' The Tag holds the unit so that lower levels can read its Number when they look for their
        ' parent.
        nSector.Tag = i
        nodeList.Add(nSector)
      End If

      ' Then the second level nodes (industry groups)
      If i.Type = GICSUnitType.IndustryGroup Then
        nIndGrp = New TreeNode(i.ToString())
        nIndGrp.Tag = i
        indgrpList.Add(nIndGrp)
        Dim nSam As TreeNode
        Dim iSam As GICSUnit
        For Each nSam In nodeList
          iSam = CType(nSam.Tag, GICSUnit)
          ' An industry group whose ParentNumber matches no sector is still stored in indgrpList,
          ' but it never appears in the view.
          If iSam.Number = i.ParentNumber Then
            nSam.Nodes.Add(nIndGrp)
          End If
        Next
      End If

      ' Then the third level nodes (industries)
      If i.Type = GICSUnitType.Industry Then
        nInd = New TreeNode(i.ToString())
        nInd.Tag = i
        indList.Add(nInd)
        Dim nSam As TreeNode
        Dim iSam As GICSUnit
        For Each nSam In indgrpList
          iSam = CType(nSam.Tag, GICSUnit)
          If iSam.Number = i.ParentNumber Then
            nSam.Nodes.Add(nInd)
          End If
        Next
      End If

      ' Then the final level nodes (sub-industries)
      If i.Type = GICSUnitType.SubIndustry Then
        nSubInd = New TreeNode(i.ToString())
        nSubInd.Tag = i
        subindList.Add(nSubInd)
        Dim nSam As TreeNode
        Dim iSam As GICSUnit
        For Each nSam In indList
          iSam = CType(nSam.Tag, GICSUnit)
          If iSam.Number = i.ParentNumber Then
            nSam.Nodes.Add(nSubInd)
          End If
        Next
      End If
    Next
    ' Finally add the nodes to the TreeView. 
    Dim nAdd As TreeNode
    ' Only sector nodes are added to the view; lower levels are reached through their parents'
    ' Nodes collections.
    For Each nAdd In nodeList
      ' Grab node from the collection and add to tree.
      trvGICS.Nodes.Add(nAdd)
    Next
  End Sub

  Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
    Me.Close()
  End Sub

  Private Sub lnkExpandAll_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkExpandAll.LinkClicked
    trvGICS.ExpandAll()
  End Sub

  Private Sub lnkCollapseAll_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCollapseAll.LinkClicked
    trvGICS.CollapseAll()
  End Sub

  Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
    ' The default table is made before DrawTree runs, so the redraw reads the reloaded structure.
    SetupUtilities.MakeDefaultGICSTable()
    DrawTree()
    MessageBox.Show("GICS structure has been reloaded.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
  End Sub

End Class
