''' <summary>
''' Builds a mixed list of holdings as at argDate for the current entity. Physical assets are
''' included when acquired on or before argDate and either unsold or sold on or after it. Every
''' other asset is cast to FinancialBase and its code is grouped by class number without duplicates,
''' regardless of the holding on the date. Each class's codes then become FinancialBlocks, named
''' through AssetClassCollection.GetByTypeNumber and gathered for argDate. The blocks follow the
''' Hashtable's key order, and within a class the codes keep the order first met.
''' </summary>
<Serializable()> Public MustInherit Class AssetHelper

    Public Shared Function GetAssetList(ByVal argDate As Date) As ArrayList
        Dim alResult As New ArrayList
        '' arrays of assets
        Dim htFinancial As New Hashtable
        For Each objAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
            If TypeOf objAsset Is PhysicalAsset Then
                Dim objPhysicalAsset As PhysicalAsset = CType(objAsset, PhysicalAsset)
                If objPhysicalAsset.AcquisitionDate <= argDate AndAlso _
                (objPhysicalAsset.SaleDate = Nothing OrElse objPhysicalAsset.SaleDate >= argDate) Then
                    alResult.Add(objPhysicalAsset)
                End If
            Else
                Dim alCodes As ArrayList = CType(htFinancial.Item(objAsset.AssetClassNumber), ArrayList)

                If alCodes Is Nothing Then
                    alCodes = New ArrayList
                    alCodes.Add(CType(objAsset, FinancialBase).Code)
                    htFinancial.Add(CType(objAsset, FinancialBase).AssetClassNumber, alCodes)
                ElseIf Not alCodes.Contains(CType(objAsset, FinancialBase).Code) Then
                    alCodes.Add(CType(objAsset, FinancialBase).Code)
                    htFinancial.Remove(objAsset.AssetClassNumber)
                    htFinancial.Add(CType(objAsset, FinancialBase).AssetClassNumber, alCodes)
                End If
            End If

        Next
        For Each strAssetClassNumber As String In htFinancial.Keys
            Dim arCodes As ArrayList = CType(htFinancial(strAssetClassNumber), ArrayList)
            For Each strCode As String In arCodes
                'Create the Financial Block
                Dim objBlock As FinancialBlock = New FinancialBlock(New ArrayList, strCode, _
                    GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(strAssetClassNumber).Name, _
                    strAssetClassNumber, argDate)
                objBlock.Gather(argDate)
                alResult.Add(objBlock)
            Next
        Next

        Return alResult
    End Function

End Class
