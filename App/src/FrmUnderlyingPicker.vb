''' <summary>
''' Dialog that shows the current entity's assets as a tree grouped by asset class and hands back
''' the chosen node's Tag. On load it makes a node for each defined asset class, keyed by class
''' number. It then gathers one list of display strings per class number, hangs a leaf for each
''' string under its class node, and puts the classes that received entries under one root.
''' Confirming copies the selected node's Tag to the form and closes with DialogResult.Yes, while
''' Cancel closes with DialogResult.Cancel.
''' </summary>
Public Class FrmUnderlyingPicker

    Private Sub FrmUnderlyingPicker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CascadeHelp(Me, "Derivatives.htm")

        ' Add treeview

        Dim trnAllAssets As New TreeNode("Assets")
        ' Maps class number to its tree node so leaves can be attached later; Hashtable.Add throws
        ' if two defined classes share a number.
        Dim hteAssetClassHashByNumber As New Hashtable
        Dim trnAssetNodes As TreeNode
        Dim objAssetClass As AssetClass
        
        ' Loop through asset classes
        For Each objAssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
            ' Classes flagged Undefined get no node, so their assets are skipped by the IsNot
            ' Nothing checks below.
            If objAssetClass.Undefined = False Then
                trnAssetNodes = New TreeNode(objAssetClass.ToString)
                hteAssetClassHashByNumber.Add(objAssetClass.Number, trnAssetNodes)
            End If
        Next

        ' Maps class number to one ArrayList shared by all three asset kinds, so the three list
        ' variables all refer to the same list for a given class.
        Dim hteAssetHash As New Hashtable
        Dim objAsset As Asset
        Dim arlFinancialStandardListing, arlFinancialDerivativeListing, arlPhysicalAssetListing As ArrayList

        For Each objAsset In GlobalValues.CurrentEntity.AssetCollection.Items
            If TypeOf objAsset Is FinancialStandard Then
                If hteAssetHash.ContainsKey(objAsset.AssetClassNumber) = False Then
                    hteAssetHash.Add(objAsset.AssetClassNumber, New ArrayList)
                End If
                arlFinancialStandardListing = hteAssetHash(objAsset.AssetClassNumber)
                ' IndexOf returning -1 means the code is not listed yet, so two assets with the
                ' same code in one class give a single entry.
                If arlFinancialStandardListing.IndexOf(CType(objAsset, FinancialStandard).Code) = -1 Then
                    arlFinancialStandardListing.Add(CType(objAsset, FinancialStandard).Code)
                End If
                hteAssetHash(objAsset.AssetClassNumber) = arlFinancialStandardListing
            ElseIf TypeOf objAsset Is FinancialDerivative Then
                If hteAssetHash.ContainsKey(objAsset.AssetClassNumber) = False Then
                    hteAssetHash.Add(objAsset.AssetClassNumber, New ArrayList)
                End If
                arlFinancialDerivativeListing = hteAssetHash(objAsset.AssetClassNumber)
                If arlFinancialDerivativeListing.IndexOf(CType(objAsset, FinancialDerivative).Code) = -1 Then
                    arlFinancialDerivativeListing.Add(CType(objAsset, FinancialDerivative).Code)
                End If
                hteAssetHash(objAsset.AssetClassNumber) = arlFinancialDerivativeListing

            ElseIf TypeOf objAsset Is PhysicalAsset Then

                If hteAssetHash.ContainsKey(objAsset.AssetClassNumber) = False Then
                    hteAssetHash.Add(objAsset.AssetClassNumber, New ArrayList)
                End If
                arlPhysicalAssetListing = hteAssetHash(objAsset.AssetClassNumber)
                ' Physical assets are added by ToString with no duplicate check, so two with the
                ' same text appear twice.
                arlPhysicalAssetListing.Add(objAsset.ToString)
                hteAssetHash(objAsset.AssetClassNumber) = arlPhysicalAssetListing

            End If
        Next

        Dim strAssetClassNumber, strAsset As String

        For Each strAssetClassNumber In hteAssetHash.Keys

            arlFinancialStandardListing = hteAssetHash(strAssetClassNumber)
            For Each strAsset In arlFinancialStandardListing
                Dim trnAsset As New TreeNode(strAsset)
                ' This True is what UseSelected copies to the form's Tag when a leaf is chosen.
                trnAsset.Tag = True
                If hteAssetClassHashByNumber(strAssetClassNumber) IsNot Nothing Then
                    CType(hteAssetClassHashByNumber(strAssetClassNumber), TreeNode).Nodes.Add(trnAsset)
                End If
            Next

        Next

        Dim strAssetClassName As String

        For Each strAssetClassName In hteAssetHash.Keys
            ' A class joins the root only when its list has entries and the class was defined when
            ' the class nodes were built.
            If hteAssetHash(strAssetClassName) IsNot Nothing AndAlso CType(hteAssetHash(strAssetClassName), ArrayList).Count > 0 AndAlso hteAssetClassHashByNumber(strAssetClassName) IsNot Nothing Then
                trnAllAssets.Nodes.Add(CType(hteAssetClassHashByNumber(strAssetClassName), TreeNode))
            End If
            
        Next
        
        trvAssets.Nodes.Add(trnAllAssets)

        ' Expand
        trnAllAssets.Expand()


    End Sub

    Private Sub btnUseSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUseSelected.Click

        ' Call subroutine
        UseSelected()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
       
        DialogResult = DialogResult.Cancel

    End Sub

    Private Sub UseSelected()

        ' With nothing selected, Me.Tag keeps its previous value; a class or root node yields
        ' Nothing and an asset leaf yields True.
        If trvAssets.SelectedNode IsNot Nothing Then
            Me.Tag = trvAssets.SelectedNode.Tag
        End If

        ' The dialog ends with Yes rather than OK, so callers must test for DialogResult.Yes.
        DialogResult = DialogResult.Yes

    End Sub

    Private Sub trvAssets_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles trvAssets.DoubleClick

    End Sub
End Class
