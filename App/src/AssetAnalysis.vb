Imports System
Imports Microsoft.VisualBasic

''' <summary>
''' Per-asset totals over the transactions of GlobalValues.CurrentEntity. Both functions return a
''' Hashtable of asset ID to a Decimal total. An asset with no matching line gets no key.
''' </summary>
<Serializable()> Public Class AssetAnalysis


#Region "Total Revenue and Expences"

    ''' <summary>
    ''' Return hashtable with the Asset ID and the total amount of revenue on it. Either select by fund or asset.
    ''' </summary>
    Public Shared Function GetTotalRevenue(ByVal DateFrom As DateTime, ByVal DateTo As DateTime, Optional ByVal ObjAsset As Object = Nothing, Optional ByVal IsFund As Boolean = True) As Hashtable

        Dim TotalRevenues As Decimal = 0

        'hashtable of the total revenue for each asset.
        Dim HT_ByAsset As New Hashtable

        ' IsFund is overwritten. Passing an asset always filters to it, and passing none always
        ' totals every asset, whatever IsFund was given. ObjAsset must be an Asset, or the casts
        ' below throw InvalidCastException.
        If Not ObjAsset Is Nothing Then
            IsFund = False
        Else
            IsFund = True
        End If

        'goes through all the transactions
        For Each Txn As Transaction In GlobalValues.CurrentEntity.TransactionCollection.Items
            'checks if it is within the date range for the analysis and discards those outside the range
            If Txn.DateMarked < DateFrom OrElse Txn.DateMarked > DateTo OrElse Txn.Reversed OrElse Txn.IsProductOfReversal Then Continue For

            ' Only transactions dated within DateFrom to DateTo, both inclusive with their time
            ' parts, get here. Reversed transactions and those produced by a reversal are skipped,
            ' so neither side of a reversed entry counts.
            For Each LI As LineItem In Txn.LineItems.Items
                'Gets the Revenue accounts to exclude those that do not meet the criteria.
                Dim Acc As Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(LI.AccountNumber)
                Dim AccType As Boolean = False

                ' Only lines posted to Income accounts count. Lines on any other account type are
                ' ignored.
                If Acc.Type = AccountType.Income Then AccType = True

                'checks that the lineitem is an revenue item.
                If AccType Then

                    ' A line tied to no asset is left out of every total, the fund total included.
                    If IsNothing(LI.AssetIDList) OrElse LI.AssetIDList.Count <= 0 Then Continue For

                    'Checks wether the revenue was applied to more than one asset and divides the amound accordingly.
                    If LI.AssetIDList.Count > 1 Then

                        ' The divisor sums, on the transaction date, the value of every accepted
                        ' financial asset plus 1 for each physical asset. Example: 300 split over
                        ' financial assets worth 100 and 200 gives 300/300*100 = 100 and
                        ' 300/300*200 = 200. A repeated ID is stored once in the table but adds to
                        ' the divisor each time it appears.
                        Dim AcceptableAssetNumber As Decimal = 0
                        Dim AcceptableLineItemPortion As Decimal = LI.Amount
                        Dim AcceptableAssetTable As New Hashtable
                        Dim currentAsset As Asset
                        Dim assetID As String

                        'Get the share (amount) per asset on the lineitem.
                        For Each assetID In LI.AssetIDList

                            ' With one asset selected, only that asset is accepted. The divisor is
                            ' then its own value, so a financial asset receives the whole amount:
                            ' 300/50*50 = 300.
                            currentAsset = CType(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(assetID), Asset)

                            'Filter the Line Item.
                            If IsFund OrElse ((Not IsFund) AndAlso CType(ObjAsset, Asset).ID.Equals(currentAsset.ID)) Then

                                'Records the asset in the acceptable array
                                If Not AcceptableAssetTable.ContainsKey(assetID) Then AcceptableAssetTable.Add(assetID, currentAsset)

                                'If the amount should be divided amongst 2 or more assets
                                If TypeOf currentAsset Is FinancialBase Then
                                    AcceptableAssetNumber += CType(currentAsset, FinancialBase).NumberOfUnitsOwned(Txn.DateMarked)

                                ElseIf TypeOf currentAsset Is PhysicalAsset Then
                                    'Physical is a share of one
                                    AcceptableAssetNumber += 1

                                End If

                            End If

                        Next

                        'Creates the hashtable that will pass the number of shares per asset
                        Dim dividedAmount As Decimal

                        For Each AssetObject As Asset In AcceptableAssetTable.Values

                            'If the Fund has money in the asset
                            If TypeOf AssetObject Is FinancialBase AndAlso AssetObject.Status(Txn.DateMarked) <> AssetStatus.Sold Then

                                ' Only financial assets whose Status on the transaction date is
                                ' other than Sold receive a share. The values of all accepted
                                ' assets still count in the divisor.
                                Dim CurrentAssetObject As FinancialBase = CType(AssetObject, FinancialBase)
                                Dim CurrentValueOfAsset As Decimal = CurrentAssetObject.NumberOfUnitsOwned(Txn.DateMarked)

                                'Gets the share of the total lineitem amount per asset and fund
                                dividedAmount = (AcceptableLineItemPortion / AcceptableAssetNumber) * CurrentValueOfAsset

                                'Adds the amount to the total Revenue accumulated amount for that specific asset.

                                'If the asset has not accumulated revenue yet
                                If Not HT_ByAsset.ContainsKey(AssetObject.ID) Then

                                    'If the lineitem is a debit
                                    If LI.LineItemType = LineItemType.Debit Then
                                        ' Income is credit-normal, so credits add and debits
                                        ' subtract. A line type other than Debit or Credit adds
                                        ' nothing and creates no key.
                                        HT_ByAsset.Add(AssetObject.ID, -dividedAmount)

                                    ElseIf LI.LineItemType = LineItemType.Credit Then
                                        HT_ByAsset.Add(AssetObject.ID, dividedAmount)

                                    End If

                                Else
                                    If LI.LineItemType = LineItemType.Debit Then
                                        HT_ByAsset(AssetObject.ID) = CDec(HT_ByAsset(AssetObject.ID)) - dividedAmount

                                    ElseIf LI.LineItemType = LineItemType.Credit Then
                                        HT_ByAsset(AssetObject.ID) = CDec(HT_ByAsset(AssetObject.ID)) + dividedAmount

                                    End If

                                End If

                            ElseIf TypeOf AssetObject Is PhysicalAsset Then

                                'If the asset is not a financial base, then the objects is a physical asset and the share of that asset should replace the current value of the asset.
                                'Since a physical asset can only have 1 and only owner, then the share is equal to the amount of the revenue.

                                'If the asset has not accumulated revenue yet
                                If Not HT_ByAsset.ContainsKey(AssetObject.ID) Then

                                    'If the lineitem is a debit
                                    If LI.LineItemType = LineItemType.Debit Then
                                        ' A physical asset receives the full line amount, not
                                        ' amount divided by the divisor, even when the line also
                                        ' names other assets.
                                        HT_ByAsset.Add(AssetObject.ID, -LI.Amount)

                                    ElseIf LI.LineItemType = LineItemType.Credit Then
                                        HT_ByAsset.Add(AssetObject.ID, LI.Amount)

                                    End If

                                Else
                                    If LI.LineItemType = LineItemType.Debit Then
                                        HT_ByAsset(AssetObject.ID) = CDec(HT_ByAsset(AssetObject.ID)) - LI.Amount

                                    ElseIf LI.LineItemType = LineItemType.Credit Then
                                        HT_ByAsset(AssetObject.ID) = CDec(HT_ByAsset(AssetObject.ID)) + LI.Amount

                                    End If

                                End If
                            End If

                        Next

                    ElseIf LI.AssetIDList.Count = 1 Then 'This if use to handle the Asset IDs where the revenue is deployed to only ONE asset
                        'This part handles all the line items that have only one asset

                        'If it is the fund then all line item should be included, else the asset of the line items should be the same as the intended asset. 
                        If IsFund Then

                            'checks if the asset is already in the hashtable
                            If Not HT_ByAsset.ContainsKey(CStr(LI.AssetIDList(0))) Then

                                'add the AssedID and the revenue if it is a Debit
                                If LI.LineItemType = LineItemType.Debit Then
                                    ' In fund mode the single ID is used as listed, without
                                    ' looking the asset up.
                                    HT_ByAsset.Add(CStr(LI.AssetIDList(0)), -LI.Amount)

                                    ' add the AssedID and the revenue if it is a Credit
                                ElseIf LI.LineItemType = LineItemType.Credit Then
                                    HT_ByAsset.Add(CStr(LI.AssetIDList(0)), LI.Amount)

                                End If

                            Else
                                'the AssedID is already in the hashtable

                                ' it a Debit
                                If LI.LineItemType = LineItemType.Debit Then
                                    HT_ByAsset(CStr(LI.AssetIDList(0))) = CDec(HT_ByAsset(CStr(LI.AssetIDList(0)))) - LI.Amount

                                    ' it is a Credit
                                ElseIf LI.LineItemType = LineItemType.Credit Then
                                    HT_ByAsset(CStr(LI.AssetIDList(0))) = CDec(HT_ByAsset(CStr(LI.AssetIDList(0)))) + LI.Amount

                                End If

                            End If

                        Else

                            ' The asset is looked up only to compare its ID with ObjAsset's. Lines
                            ' for other assets are dropped.
                            Dim lineItemAsset As Asset = CType(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(CStr(LI.AssetIDList(0))), Asset)

                            'checks that the lineitem is assigned to the specified Asset
                            If lineItemAsset.ID.Equals(CType(ObjAsset, Asset).ID) Then

                                'checks if the asset is already in the hashtable
                                If Not HT_ByAsset.ContainsKey(CStr(LI.AssetIDList(0))) Then

                                    'add the AssedID and the revenue if it is a Debit
                                    If LI.LineItemType = LineItemType.Debit Then
                                        HT_ByAsset.Add(CStr(LI.AssetIDList(0)), -LI.Amount)

                                        ' add the AssedID and the revenue if it is a Credit
                                    ElseIf LI.LineItemType = LineItemType.Credit Then
                                        HT_ByAsset.Add(CStr(LI.AssetIDList(0)), LI.Amount)

                                    End If

                                Else
                                    'the AssedID is already in the hashtable

                                    ' it a Debit
                                    If LI.LineItemType = LineItemType.Debit Then
                                        HT_ByAsset(CStr(LI.AssetIDList(0))) = CDec(HT_ByAsset(CStr(LI.AssetIDList(0)))) - LI.Amount

                                        ' it is a Credit
                                    ElseIf LI.LineItemType = LineItemType.Credit Then
                                        HT_ByAsset(CStr(LI.AssetIDList(0))) = CDec(HT_ByAsset(CStr(LI.AssetIDList(0)))) + LI.Amount

                                    End If

                                End If

                            End If

                        End If

                    End If

                End If
            Next
        Next

        Return HT_ByAsset

    End Function

#Region "Total Expenses"

    ''' <summary>
    ''' Return hashtable with the Asset ID and the total amount of expenses on it. Either select by fund or asset.
    ''' </summary>
    Public Shared Function GetTotalExpenses(ByVal DateFrom As DateTime, ByVal DateTo As DateTime, Optional ByVal ObjAsset As Object = Nothing, Optional ByVal IsFund As Boolean = True) As Hashtable

        Dim TotalRevenues As Decimal = 0

        'hashtable of the total expenses for each asset.
        Dim HT_ByAsset As New Hashtable

        ' ObjAsset decides the mode and IsFund is overwritten, as in GetTotalRevenue. ObjAsset
        ' must be an Asset for the casts below.
        If Not ObjAsset Is Nothing Then
            IsFund = False
        Else
            IsFund = True
        End If

        'goes through all the transactions
        For Each Txn As Transaction In GlobalValues.CurrentEntity.TransactionCollection.Items
            'checks if it is within the date range for the analysis and discards those outside the range
            If Txn.DateMarked < DateFrom OrElse Txn.DateMarked > DateTo OrElse Txn.Reversed OrElse Txn.IsProductOfReversal Then Continue For

            ' Both date bounds are inclusive.
            For Each LI As LineItem In Txn.LineItems.Items
                'Gets the Expense accounts to exclude those that do not meet the criteria.
                Dim Acc As Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(LI.AccountNumber)
                Dim AccType As Boolean = False

                ' Only lines posted to Expense accounts count.
                If Acc.Type = AccountType.Expense Then AccType = True

                'checks that the lineitem is an expense item.
                If AccType Then

                    ' A line tied to no asset is left out of every total.
                    If IsNothing(LI.AssetIDList) OrElse LI.AssetIDList.Count <= 0 Then Continue For

                    'Checks wether an expense was applied to more than one asset and divides the amound accordingly.
                    If LI.AssetIDList.Count > 1 Then

                        ' The divisor is built as in GetTotalRevenue. Example: 90 split over
                        ' financial assets worth 30 and 60 gives 90/90*30 = 30 and 90/90*60 = 60.
                        ' A selected single financial asset takes the whole amount.
                        Dim AcceptableAssetNumber As Decimal = 0
                        Dim AcceptableLineItemPortion As Decimal = LI.Amount
                        Dim AcceptableAssetTable As New Hashtable
                        Dim currentAsset As Asset
                        Dim assetID As String

                        'Get the share (amount) per asset on the lineitem.
                        For Each assetID In LI.AssetIDList

                            currentAsset = CType(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(assetID), Asset)
                            'Filter the Line Item.
                            If IsFund OrElse ((Not IsFund) AndAlso CType(ObjAsset, Asset).ID.Equals(currentAsset.ID)) Then

                                'Records the asset in the acceptable array
                                If Not AcceptableAssetTable.ContainsKey(assetID) Then AcceptableAssetTable.Add(assetID, currentAsset)

                                'If the amount should be divided amongst 2 or more assets
                                If TypeOf currentAsset Is FinancialBase Then
                                    AcceptableAssetNumber += CType(currentAsset, FinancialBase).NumberOfUnitsOwned(Txn.DateMarked)

                                ElseIf TypeOf currentAsset Is PhysicalAsset Then
                                    'Physical is a share of one
                                    AcceptableAssetNumber += 1

                                End If

                            End If

                        Next


                        'Creates the hashtable that will pass the number of shares per asset
                        Dim dividedAmount As Decimal

                        ' Unlike the revenue total, every accepted financial asset gets a share
                        ' whatever its Status.
                        For Each AssetObject As Asset In AcceptableAssetTable.Values

                            'If the Fund has money in the asset
                            If TypeOf AssetObject Is FinancialBase Then

                                Dim CurrentAssetObject As FinancialBase = CType(AssetObject, FinancialBase)
                                Dim CurrentValueOfAsset As Decimal = CurrentAssetObject.NumberOfUnitsOwned(Txn.DateMarked)

                                'Gets the share of the total lineitem amount per asset and fund
                                dividedAmount = (AcceptableLineItemPortion / AcceptableAssetNumber) * CurrentValueOfAsset

                                'Adds the amount to the total Expense accumulated amount for that specific asset.

                                'If the asset has not accumulated expenses yet
                                If Not HT_ByAsset.ContainsKey(AssetObject.ID) Then

                                    'If the lineitem is a debit
                                    If LI.LineItemType = LineItemType.Debit Then
                                        ' Expenses are debit-normal, so debits add and credits
                                        ' subtract, the reverse of GetTotalRevenue. A line type
                                        ' other than Debit or Credit adds nothing and creates no
                                        ' key.
                                        HT_ByAsset.Add(AssetObject.ID, dividedAmount)

                                    ElseIf LI.LineItemType = LineItemType.Credit Then
                                        HT_ByAsset.Add(AssetObject.ID, -dividedAmount)

                                    End If

                                Else
                                    If LI.LineItemType = LineItemType.Debit Then
                                        HT_ByAsset(AssetObject.ID) = CDec(HT_ByAsset(AssetObject.ID)) + dividedAmount

                                    ElseIf LI.LineItemType = LineItemType.Credit Then
                                        HT_ByAsset(AssetObject.ID) = CDec(HT_ByAsset(AssetObject.ID)) - dividedAmount

                                    End If

                                End If

                            ElseIf TypeOf AssetObject Is PhysicalAsset Then

                                'If the asset is not a financial base, then the objects is a physical asset and the share of that asset should replace the current value of the asset.
                                'Since a physical asset can only have 1 and only owner, then the share is equal to the amount of the expense.

                                'If the asset has not accumulated expenses yet
                                If Not HT_ByAsset.ContainsKey(AssetObject.ID) Then

                                    'If the lineitem is a debit
                                    If LI.LineItemType = LineItemType.Debit Then
                                        ' A physical asset receives the full line amount, not a
                                        ' share, even when other assets are named on the line.
                                        HT_ByAsset.Add(AssetObject.ID, LI.Amount)

                                    ElseIf LI.LineItemType = LineItemType.Credit Then
                                        HT_ByAsset.Add(AssetObject.ID, -LI.Amount)

                                    End If

                                Else
                                    If LI.LineItemType = LineItemType.Debit Then
                                        HT_ByAsset(AssetObject.ID) = CDec(HT_ByAsset(AssetObject.ID)) + LI.Amount

                                    ElseIf LI.LineItemType = LineItemType.Credit Then
                                        HT_ByAsset(AssetObject.ID) = CDec(HT_ByAsset(AssetObject.ID)) - LI.Amount

                                    End If

                                End If

                            End If
                        Next

                    ElseIf LI.AssetIDList.Count = 1 Then 'This if use to handle the Asset IDs where the expenses deployed to only ONE asset
                        'This part handles all the line items that have only one asset

                        'If it is the fund then all line item should be included, else the asset of the line items should be the same as the intended asset. 
                        If IsFund Then

                            'checks if the asset is already in the hashtable
                            If Not HT_ByAsset.ContainsKey(CStr(LI.AssetIDList(0))) Then

                                'add the AssedID and the expense if it is a Debit
                                If LI.LineItemType = LineItemType.Debit Then
                                    ' In fund mode the single ID is used as listed, without
                                    ' looking the asset up.
                                    HT_ByAsset.Add(CStr(LI.AssetIDList(0)), LI.Amount)

                                    ' add the AssedID and the expense if it is a Credit
                                ElseIf LI.LineItemType = LineItemType.Credit Then
                                    HT_ByAsset.Add(CStr(LI.AssetIDList(0)), -LI.Amount)

                                End If

                            Else
                                'the AssedID is already in the hashtable

                                ' it a Debit
                                If LI.LineItemType = LineItemType.Debit Then
                                    HT_ByAsset(CStr(LI.AssetIDList(0))) = CDec(HT_ByAsset(CStr(LI.AssetIDList(0)))) + LI.Amount

                                    ' it is a Credit
                                ElseIf LI.LineItemType = LineItemType.Credit Then
                                    HT_ByAsset(CStr(LI.AssetIDList(0))) = CDec(HT_ByAsset(CStr(LI.AssetIDList(0)))) - LI.Amount

                                End If

                            End If

                        Else

                            ' The asset is looked up only to compare its ID with ObjAsset's.
                            Dim lineItemAsset As Asset = CType(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(CStr(LI.AssetIDList(0))), Asset)

                            'checks that the lineitem is assigned to the specified Asset
                            If lineItemAsset.ID.Equals(CType(ObjAsset, Asset).ID) Then

                                'checks if the asset is already in the hashtable
                                If Not HT_ByAsset.ContainsKey(CStr(LI.AssetIDList(0))) Then

                                    'add the AssedID and the expense if it is a Debit
                                    If LI.LineItemType = LineItemType.Debit Then
                                        HT_ByAsset.Add(CStr(LI.AssetIDList(0)), LI.Amount)

                                        ' add the AssedID and the expense if it is a Credit
                                    ElseIf LI.LineItemType = LineItemType.Credit Then
                                        HT_ByAsset.Add(CStr(LI.AssetIDList(0)), -LI.Amount)

                                    End If

                                Else
                                    'the AssedID is already in the hashtable

                                    ' if it is a Debit
                                    If LI.LineItemType = LineItemType.Debit Then
                                        HT_ByAsset(CStr(LI.AssetIDList(0))) = CDec(HT_ByAsset(CStr(LI.AssetIDList(0)))) + LI.Amount

                                        ' it is a Credit
                                    ElseIf LI.LineItemType = LineItemType.Credit Then
                                        HT_ByAsset(CStr(LI.AssetIDList(0))) = CDec(HT_ByAsset(CStr(LI.AssetIDList(0)))) - LI.Amount

                                    End If

                                End If

                            End If
                        End If

                    End If
                End If
            Next
        Next

        Return HT_ByAsset

    End Function

#End Region

#End Region

End Class
