''' <summary>
''' Builds an InvestorHolding dataset that shows each investor's share of an entity's holdings as at
''' a date. CreateDataSet first picks the financial and physical assets held at that date and
''' reorders them so that holdings of the same code sit together. It then precomputes ownership and
''' fund-wide totals and writes one row per investor per asset, with asset, block, class and fund
''' figures. Rows for active bank accounts are appended last. The date, the ordered asset list and
''' lazily filled caches are Shared fields, and CreateDataSet resets them first, so every helper
''' relies on CreateDataSet having set DateAsAt and ColAssetsInOrder beforehand.
''' </summary>
Public Class InvestorHoldingInfo
    ''' <summary>
    ''' The as-at date for the current run. CreateDataSet sets it, and every cost, quantity and
    ''' market helper reads it instead of taking the date as a parameter.
    ''' </summary>
    Private Shared DateAsAt As Date
    ''' <summary>
    ''' The held assets in grouped order. The class helpers, FullCost and FullMarket all sum over
    ''' this list, so it must be filled before any of them runs.
    ''' </summary>
    Private Shared ColAssetsInOrder As ArrayList

    ''' <summary>
    ''' Read only by FullFundValue, where cash assets are counted only when this is True.
    ''' </summary>
    Private Shared BlnIncludeCash As Boolean
    'Each dictionary has the FinancialBlock ClassAndCodeID as key
    Private Shared hshQtyOfBlocks As Hashtable
    ''' <summary>
    ''' These class caches are keyed by asset class number alone. Each one is filled on first
    ''' request and reused for the rest of the run.
    ''' </summary>
    Private Shared hshQtyOfClasses As Hashtable
    Private Shared hshCostsOfBlocks As Hashtable
    Private Shared hshCostsOfClasses As Hashtable
    Private Shared hshMarketValuesOfBlocks As Hashtable
    Private Shared hshMarketValuesOfClasses As Hashtable
    Private Shared hshUnrealizedGainsOfBlocks As Hashtable
    Private Shared hshUnrealizedGainsOfClasses As Hashtable
    ''' <summary>
    ''' Fund-wide totals. FullCost, FullMarket and FullFundValue treat a nonzero stored value as
    ''' already computed and return it.
    ''' </summary>
    Private Shared decFullCost As Decimal
    Private Shared decFullMarketValue As Decimal
    Private Shared decFullFundValue As Decimal

    ''' <summary>
    ''' Filled by BuildClassOwnershipPercentageTable as class number to a table of investor ID to
    ''' that investor's summed holding count for the class.
    ''' </summary>
    Private Shared hshAssetClassAndInvestorIDToOwnershipPercentage As Hashtable
    Private Shared hshAssetClassAndInvestorIDToCost As Hashtable
    Private Shared hshAssetClassAndInvestorIDToMarketPrice As Hashtable


    ''' <summary>
    ''' Investor ID to that investor's share of total cost and of total market value, cash included,
    ''' built once per run by FullInvestorToCostTable and FullInvestorToMarketTable.
    ''' </summary>
    Private Shared hshInvestorToFullCost As Hashtable
    Private Shared hshInvestorToFullMarket As Hashtable

    ''' <summary>
    ''' Resets the shared state, selects the assets held at argDateAsAt, precomputes ownership and
    ''' fund totals, then writes HoldingTable rows investor by investor before cash rows are
    ''' appended. argInvestorIDtoSplit maps investor ID to a default percentage on a 0–100 scale,
    ''' used wherever an asset has no ownership table of its own. When argExcludeZeroOwnershipAssets
    ''' is set, an investor gets no row for an asset whose GetOwnershipPercentage for them is zero.
    ''' </summary>
    Public Shared Function CreateDataSet(ByVal argDateAsAt As Date, ByVal argInvestorID As String, ByVal argIncludePooledAssets As Boolean, ByVal argExcludeZeroOwnershipAssets As Boolean, ByVal argInvestorIDtoSplit As Hashtable, ByVal frmPrg As FrmReportProgress, ByVal argEntity As Entity) As InvestorHolding
        ' Clearing the caches first stops the lazy helpers from returning totals left over from an
        ' earlier run with another date or entity.
        hshQtyOfBlocks = New Hashtable
        hshQtyOfClasses = New Hashtable
        hshCostsOfBlocks = New Hashtable
        hshCostsOfClasses = New Hashtable
        hshMarketValuesOfBlocks = New Hashtable
        hshMarketValuesOfClasses = New Hashtable
        hshUnrealizedGainsOfBlocks = New Hashtable
        hshUnrealizedGainsOfClasses = New Hashtable

        hshAssetClassAndInvestorIDToOwnershipPercentage = New Hashtable
        hshAssetClassAndInvestorIDToCost = New Hashtable
        hshAssetClassAndInvestorIDToMarketPrice = New Hashtable

        ' These must be zero before FullCost and FullMarket run, because those functions return
        ' any nonzero stored value without recomputing it.
        decFullCost = 0
        decFullMarketValue = 0
        decFullFundValue = 0


        ' Must be set before any helper is called, since the helpers read this shared date.
        DateAsAt = argDateAsAt
        'Create collection of assets

        Dim MultipleFinancialColl As New ArrayList 'Holds financial and derivative objects, that may need to be aggregated later as they represent the same security held more than once.

        ' Keeps standard financial holdings with nonzero units, taken derivatives with nonzero
        ' units, and physical assets held at the date. Cash is left out here and reported later as
        ' bank account rows.
        For Each asset As Asset In argEntity.AssetCollection.Items
            If TypeOf asset Is FinancialBase Then
                If Not TypeOf asset Is Cash Then
                    If TypeOf asset Is FinancialStandard Then
                        If CType(asset, FinancialBase).NumberOfUnitsOwned(argDateAsAt) <> 0 Then MultipleFinancialColl.Add(asset)
                    ElseIf TypeOf asset Is FinancialDerivative Then
                        ' A written derivative is excluded even when units are owned; only
                        ' DerivativeAction.Take is kept.
                        If CType(asset, FinancialBase).NumberOfUnitsOwned(argDateAsAt) <> 0 AndAlso CType(asset, FinancialDerivative).DerivativeAction = DerivativeAction.Take Then
                            MultipleFinancialColl.Add(asset)
                        End If
                    End If
                End If
            ElseIf CType(asset, PhysicalAsset).AcquisitionDate <= DateAsAt And (CType(asset, PhysicalAsset).SaleDate = #12:00:00 AM# OrElse CType(asset, PhysicalAsset).SaleDate > DateAsAt) Then
                'If we are here, the asset is an phyiscal asset that has been purchased, and has not yet been sold
                'This is the list of assets to aggregate from the front end.
                If CType(asset, PhysicalAsset).IsMaster Then
                    'This should take care of aggregation.
                    MultipleFinancialColl.Add(asset)
                    'Add improvements too, so that the information can be displayed in the same manner as financial objects.
                    For Each impr As PhysicalAsset In CType(asset, PhysicalAsset).AllImprovements
                        ' Each improvement passes the same held-at-date test as its master, so an
                        ' improvement sold before the date is dropped even when the master is
                        ' listed. Improvements are added straight after their master, which gives
                        ' the report a master-then-improvements order.
                        If impr.AcquisitionDate <= DateAsAt AndAlso (impr.SaleDate = #12:00:00 AM# OrElse impr.SaleDate > DateAsAt) Then
                            MultipleFinancialColl.Add(impr)
                        End If
                    Next
                End If
            ElseIf CType(asset, PhysicalAsset).IsMaster Then
                ' A master that is not itself held at the date still contributes its held
                ' improvements, without a row of its own.
                For Each impr As PhysicalAsset In CType(asset, PhysicalAsset).AllImprovements
                    If impr.AcquisitionDate <= DateAsAt AndAlso (impr.SaleDate = #12:00:00 AM# OrElse impr.SaleDate > DateAsAt) Then
                        MultipleFinancialColl.Add(impr)
                    End If
                Next

            End If
        Next

        ' Every per-investor lookup below is keyed by the IDs of these business cards.
        Dim ColInvestors As New ArrayList(argEntity.BusinessCardCollection.InvestorsOnly)


        'Create Dataset
        Dim ResultDataSet As New InvestorHolding

        Dim hshClassAssetOwnership As Hashtable
        Dim ColFinancialBlocks As ArrayList

        ' The grouped list still holds each individual asset, so each holding gets its own row,
        ' while holdings of the same code share the block figures on their rows.
        ColFinancialBlocks = GroupToFinancialBlocks(MultipleFinancialColl)
        ColAssetsInOrder = New ArrayList
        'Add the pooled assets first.
        ColAssetsInOrder.AddRange(ColFinancialBlocks)

        'Use the new qty of block function
        hshClassAssetOwnership = BuildFullOwnershipTable(ColInvestors, ColAssetsInOrder, argInvestorIDtoSplit)

        ' The investor totals are computed once, before the loop, so every row for an investor
        ' repeats the same FullInvestorCost and FullInvestorMarket figures.
        hshAssetClassAndInvestorIDToOwnershipPercentage = BuildClassOwnershipPercentageTable(ColInvestors, ColAssetsInOrder, argInvestorIDtoSplit, argDateAsAt)
        hshInvestorToFullCost = FullInvestorToCostTable(ColAssetsInOrder, ColInvestors, argInvestorIDtoSplit, argDateAsAt, argEntity)
        hshInvestorToFullMarket = FullInvestorToMarketTable(ColAssetsInOrder, ColInvestors, argInvestorIDtoSplit, argDateAsAt, argEntity)
        ' FullCost and FullMarket read ColAssetsInOrder and DateAsAt, both set above, and
        ' recompute because their fields were zeroed at the start.
        decFullCost = FullCost(argEntity)
        decFullMarketValue = FullMarket(argEntity)
        'These values are generated on demand.
        'Set up the progress bar!
        frmPrg.UpdateSetMaxValue(ColFinancialBlocks.Count + 4)
        For Each invID As BusinessCard In ColInvestors
            For Each asset As Asset In ColFinancialBlocks
                ' The test uses the asset's own GetOwnershipPercentage. A skipped investor-asset
                ' pair writes no row and does not update the progress text.
                If argExcludeZeroOwnershipAssets AndAlso asset.GetOwnershipPercentage(invID.ID) = 0 Then
                    'Do not process
                Else
                    frmPrg.UpdateSetProgress("Asset: " & asset.ToString)
                    Dim datNewRow As DataRow = ResultDataSet.Tables("HoldingTable").NewRow
                    If TypeOf asset Is FinancialBase Then
                        ' The selected collection holds no Cash, so every financial asset takes
                        ' this branch.
                        If Not TypeOf asset Is Cash Then 'Cash not required for this view.
                            Dim fInst As FinancialBase = CType(asset, FinancialBase)

                            datNewRow("InvestorID") = invID.ID
                            datNewRow("InvestorName") = invID.ToString
                            datNewRow("AssetName") = fInst.ToString
                            datNewRow("AssetCode") = fInst.Code
                            datNewRow("AssetClassName") = argEntity.AssetClassCollection.GetByTypeNumber(fInst.AssetClassNumber).Name
                            datNewRow("AssetClassNumber") = fInst.AssetClassNumber
                            ' The descriptor shows the date of the most recent revaluation, which
                            ' need not be the revaluation used for the as-at price below.
                            Dim strDateLastRevalued As String = Utilities.FormatDateAsString(fInst.RevaluationCollection.MostRecent.RevaluationDate)
                            datNewRow("Descriptor") = fInst.ShortName & " (" & fInst.Code & "), last revalued on: " & strDateLastRevalued

                            'Sort out the asset information first
                            Dim decAssetQty As Decimal = fInst.NumberOfUnitsOwned(DateAsAt)
                            datNewRow("AssetQty") = decAssetQty
                            ' The block is fetched by class number and code at the as-at date, and
                            ' Gather is called before BlockQty, BlockCost and BlockMarket read its
                            ' Assets. Those caches are keyed by class number joined to code, so
                            ' later rows for other holdings of the same code reuse the first row's
                            ' block totals.
                            Dim fBlock As FinancialBlock = _
                                FinancialAssetHelper.FinancialBlock(fInst.AssetClassNumber, fInst.Code, DateAsAt, Nothing)
                            fBlock.Gather(DateAsAt)
                            ' Example: two holdings of one code with 300 and 700 units give a
                            ' block quantity of 1000 on both rows.
                            Dim decBlockQty As Decimal = BlockQty(fBlock)
                            datNewRow("BlockQty") = decBlockQty
                            datNewRow("ClassQty") = ClassQty(fInst.AssetClassNumber)

                            Dim decAssetCostBasePerUnit As Decimal = fInst.CostBasePerUnit
                            datNewRow("AssetCostAvg") = Utilities.FormatAsLocalCurrency(decAssetCostBasePerUnit, 4)
                            Dim decAssetFullCost As Decimal = BlockCost(fBlock, argEntity)
                            ' The averages divide by the block quantity, so a zero quantity shows
                            ' "n/a" instead of raising a divide-by-zero error. Example: a block
                            ' cost of 2,500 over 1000 units gives 2.5000 per unit.
                            If BlockQty(fBlock) <> 0 Then
                                datNewRow("BlockCostAvg") = Utilities.FormatAsLocalCurrency(decAssetFullCost / decBlockQty, 4)
                            Else
                                datNewRow("BlockCostAvg") = "n/a"
                            End If

                            ' For financial rows the full-fund average cost cell holds blank
                            ' padding.
                            datNewRow("FullCostAvg") = "    " 'No amount available.
                            Dim decRevaluationPrice As Decimal = 0
                            ' If the revaluation lookup throws, the exception is swallowed.
                            ' AssetMarketAvg then stays unset and the price stays 0, so the
                            ' investor market value below comes out as zero.
                            Try
                                decRevaluationPrice = fInst.RevaluationCollection.GetRevaluation(DateAsAt).NewValue
                                datNewRow("AssetMarketAvg") = Utilities.FormatAsLocalCurrency(decRevaluationPrice, 4)
                            Catch ex As Exception
                            End Try
                            ' This holds the block's total market value, which is divided by the
                            ' block quantity to get the average.
                            Dim decUnitCostValue As Decimal = BlockMarket(fBlock)

                            If BlockQty(fBlock) <> 0 Then
                                datNewRow("BlockMarketAvg") = Utilities.FormatAsLocalCurrency(decUnitCostValue / BlockQty(fBlock), 4)
                            Else
                                datNewRow("BlockMarketAvg") = "n/a"
                            End If

                            Dim decAssetOwnershipSplit As Decimal = 0
                            'Add check to see if a ownership split percetage has been passed in on the ownership tab.
                            If Not fInst.OwnershipTable Is Nothing AndAlso fInst.OwnershipTable.Keys.Count >= 1 Then
                                decAssetOwnershipSplit = fInst.GetOwnershipPercentage(invID.ID)
                            Else
                                decAssetOwnershipSplit = argInvestorIDtoSplit(invID.ID)
                            End If
                            datNewRow("AssetPctOwnership") = Utilities.FormatNumber(decAssetOwnershipSplit, 4, True) & " %"
                            ' Percentages are on a 0–100 scale, hence the division by 100.
                            ' Example: 1000 units at a cost of 2.50 per unit with a 25 % share
                            ' gives 625.00.
                            datNewRow("AssetInvestorCost") = Utilities.FormatAsLocalCurrency(decAssetQty * decAssetCostBasePerUnit * (decAssetOwnershipSplit / 100), 2)

                            'Now handle the revaluation data.
                            datNewRow("AssetInvestorMarket") = Utilities.FormatAsLocalCurrency(decAssetQty * decRevaluationPrice * (decAssetOwnershipSplit / 100), 2)

                            'Now think about block cost and quantity.
                            If decBlockQty <> 0 Then
                                ' BlockCost returns the cached total here, so this writes the same
                                ' figure as the earlier BlockCostAvg assignment.
                                datNewRow("BlockCostAvg") = Utilities.FormatAsLocalCurrency(BlockCost(fBlock, argEntity) / decBlockQty, 4)
                            Else
                                datNewRow("BlockCostAvg") = "n/a"
                            End If

                            ' ClassCost returns the total cost of the class over ColAssetsInOrder,
                            ' and that total is written into this column with four decimals.
                            datNewRow("ClassCostAvg") = Utilities.FormatAsLocalCurrency(ClassCost(fInst.AssetClassNumber, argEntity), 4)
                            ' The block's ownership percentage, cost and market value for the
                            ' investor come from FinancialBlock, which is given the investor ID,
                            ' the default split table and the date.
                            Dim decBlockPctOwn As Decimal = fBlock.InvestorOwnership(invID.ID, argInvestorIDtoSplit, DateAsAt)
                            datNewRow("BlockPctOwnership") = Utilities.FormatNumber(decBlockPctOwn, 4, True) & " %"

                            Dim decBlockInvesCost As Decimal = fBlock.InvestorCost(invID.ID, argInvestorIDtoSplit, DateAsAt)
                            datNewRow("BlockInvestorCost") = Utilities.FormatAsLocalCurrency(decBlockInvesCost, 2)

                            Dim decBlockInvestorMkt As Decimal = fBlock.InvestorMarket(invID.ID, argInvestorIDtoSplit, DateAsAt)
                            datNewRow("BlockInvestorMarket") = Utilities.FormatAsLocalCurrency(decBlockInvestorMkt, 2)
                            'Class information population order
                            Dim cls As AssetClass = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(asset.AssetClassNumber)

                            Dim decClassIOwnershipSplit As Decimal = cls.InvestorOwnership(invID.ID, argInvestorIDtoSplit, DateAsAt)
                            datNewRow("ClassPctOwnership") = Utilities.FormatNumber(decClassIOwnershipSplit, 4, True) & " %"

                            Dim decClassInvesCost As Decimal = cls.InvestorCost(invID.ID, argInvestorIDtoSplit, DateAsAt)
                            datNewRow("ClassInvestorCost") = Utilities.FormatAsLocalCurrency(decClassInvesCost, 2)

                            Dim decClassInvestorMkt As Decimal = cls.InvestorMarket(invID.ID, argInvestorIDtoSplit, DateAsAt)
                            datNewRow("ClassInvestorMarket") = Utilities.FormatAsLocalCurrency(decClassInvestorMkt, 2)

                            datNewRow("FullCost") = Utilities.FormatAsLocalCurrency(decFullCost, 2)
                            ' Lookups in the prebuilt investor table return Object and are
                            ' converted to Decimal. Every investor in ColInvestors has an entry,
                            ' because the table was built from the same list.
                            Dim decFullInvCost As Decimal = hshInvestorToFullCost(invID.ID)
                            If decFullCost <> 0 Then
                                ' The cell holds the amount, a blank line, then the investor's
                                ' percentage of the fund total rounded to four places. Example:
                                ' 5,500 of 22,000 gives 25 % of total. A zero fund total shows
                                ' "n/a" instead of dividing by zero.
                                datNewRow("FullInvestorCost") = Utilities.FormatAsLocalCurrency(decFullInvCost, 2) & vbCrLf & vbCrLf & CStr(Decimal.Round(decFullInvCost / decFullCost * 100, 4)) & " % of total"
                            Else
                                datNewRow("FullInvestorCost") = "n/a" & " % of total"
                            End If

                            datNewRow("FullMarket") = Utilities.FormatAsLocalCurrency(decFullMarketValue, 2)
                            Dim decFullInvMkt As Decimal = hshInvestorToFullMarket(invID.ID)
                            If decFullMarketValue <> 0 Then
                                datNewRow("FullInvestorMarket") = Utilities.FormatAsLocalCurrency(decFullInvMkt, 2) & vbCrLf & vbCrLf & CStr(Decimal.Round(decFullInvMkt / decFullMarketValue * 100, 4)) & " % of total"
                            Else
                                datNewRow("FullInvestorMarket") = "n/a" & " % of total"
                            End If
                        End If
                    Else
                        ' Physical assets and their improvements get single-unit rows: quantities
                        ' are fixed at 1 and costs use CostBase as at the date.
                        datNewRow("InvestorID") = invID.ID
                        datNewRow("InvestorName") = invID.ToString

                        Dim pInst As PhysicalAsset = CType(asset, PhysicalAsset)
                        ' Improvements are non-master, so they are indented four spaces beneath
                        ' the master row that comes just before them.
                        If pInst.IsMaster Then datNewRow("AssetName") = pInst.ShortName Else datNewRow("AssetName") = "    " & pInst.ShortName 'Indent the asset name
                        datNewRow("AssetCode") = ""
                        datNewRow("AssetClassName") = argEntity.AssetClassCollection.GetByTypeNumber(pInst.AssetClassNumber).Name
                        datNewRow("AssetClassNumber") = pInst.AssetClassNumber
                        datNewRow("Descriptor") = ""
                        datNewRow("AssetQty") = "1"
                        datNewRow("BlockQty") = "1"
                        ' ClassQty adds financial units and counts each physical asset as 1, so a
                        ' mixed class sums units and asset counts together.
                        datNewRow("ClassQty") = ClassQty(pInst.AssetClassNumber)
                        datNewRow("AssetCostAvg") = Utilities.FormatAsLocalCurrency(pInst.CostBase(DateAsAt), 2)
                        datNewRow("BlockCostAvg") = Utilities.FormatAsLocalCurrency(pInst.CostBase(DateAsAt), 2)

                        ' Unlike in the financial branch, these revaluation lookups are not
                        ' wrapped in Try.
                        datNewRow("AssetMarketAvg") = Utilities.FormatAsLocalCurrency(pInst.RevaluationCollection.GetRevaluation(DateAsAt).NewValue, 2)
                        datNewRow("BlockMarketAvg") = Utilities.FormatAsLocalCurrency(pInst.RevaluationCollection.GetRevaluation(DateAsAt).NewValue, 2)
                        Dim decAssetCost As Decimal = pInst.CostBase(DateAsAt)
                        datNewRow("AssetCost") = Utilities.FormatAsLocalCurrency(decAssetCost, 2)
                        Dim decAssetOwnershipSplit As Decimal = 0
                        'Add check to see if a ownership split percetage has been passed in on the ownership tab.
                        If Not pInst.OwnershipTable Is Nothing AndAlso pInst.OwnershipTable.Keys.Count >= 1 Then
                            decAssetOwnershipSplit = pInst.GetOwnershipPercentage(invID.ID)
                        Else
                            decAssetOwnershipSplit = argInvestorIDtoSplit(invID.ID)
                        End If
                        datNewRow("AssetPctOwnership") = Utilities.FormatNumber(decAssetOwnershipSplit, 4, True) & " %"

                        Dim decCostBase As Decimal = pInst.CostBase
                        Dim decReval As Decimal = pInst.RevaluationCollection.GetRevaluation(DateAsAt).NewValue
                        ' The investor cost uses CostBase, as FullInvestorToCostTable does, while
                        ' the cost columns above use CostBase(DateAsAt).
                        datNewRow("AssetInvestorCost") = Utilities.FormatAsLocalCurrency(decCostBase * (decAssetOwnershipSplit / 100), 2)
                        ' The investor's market value is the whole revaluation value times their
                        ' share. Example: a value of 400,000 with a 50 % share gives 200,000.00.
                        datNewRow("AssetInvestorMarket") = Utilities.FormatAsLocalCurrency(decReval * (decAssetOwnershipSplit / 100), 2)

                        'Class information

                        Dim cls As AssetClass = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(asset.AssetClassNumber)

                        Dim decClassIOwnershipSplit As Decimal = cls.InvestorOwnership(invID.ID, argInvestorIDtoSplit, DateAsAt)
                        ' Physical rows show "n/a" for class ownership; only the class cost and
                        ' market columns carry class figures.
                        datNewRow("ClassPctOwnership") = "n/a"

                        Dim decClassInvesCost As Decimal = cls.InvestorCost(invID.ID, argInvestorIDtoSplit, DateAsAt)
                        datNewRow("ClassInvestorCost") = Utilities.FormatAsLocalCurrency(decClassInvesCost, 2)
                        Dim decClassInvestorMkt As Decimal = cls.InvestorMarket(invID.ID, argInvestorIDtoSplit, DateAsAt)
                        datNewRow("ClassInvestorMarket") = Utilities.FormatAsLocalCurrency(decClassInvestorMkt, 2)

                    End If
                    ' AcceptChanges runs straight after each row is added, so no pending row
                    ' states build up in the dataset.
                    ResultDataSet.Tables(0).Rows.Add(datNewRow)
                    ResultDataSet.AcceptChanges()
                End If
            Next
        Next
        ' Cash rows go after all asset rows, one for each investor and active bank account.
        frmPrg.UpdateSetProgress("Sorting data...")
        'Add Cash entries
        ResultDataSet = AddCashEntries(argDateAsAt, argInvestorIDtoSplit, ResultDataSet, argEntity)

        Return ResultDataSet

    End Function

    ''' <summary>
    ''' Builds investor ID to a table of asset ID to percentage. An asset's own ownership table is
    ''' used only when its values total exactly 100; otherwise the investor's default split applies.
    ''' Example: a table of 60 and 30 totals 90, so the default split is used. Hashtable.Add throws
    ''' on a repeated key, so each asset ID may appear only once in argAssets.
    ''' </summary>
    Private Shared Function BuildFullOwnershipTable(ByVal argInvestors As ArrayList, ByVal argAssets As ArrayList, ByVal argIDsToSplit As Hashtable) As Hashtable
        Dim hshParentTable As New Hashtable
        'Use the default result in FinancialRedesign
        'This one takes into account a split on the ownership table
        Dim blnOwnershipTable As Boolean
        ' The values are summed as Decimal and compared exactly with 100, so a total of 99.9999
        ' also falls back to the default split.
        Dim sngOwnershipTotal As Decimal
        'Add each investor as key
        For Each asset As Asset In argAssets
            blnOwnershipTable = True
            'Check whether we are using the default here
            If Not asset.OwnershipTable Is Nothing AndAlso asset.OwnershipTable.Keys.Count >= 1 Then
                sngOwnershipTotal = 0
                For Each dec As Decimal In asset.OwnershipTable.Values
                    sngOwnershipTotal += dec
                Next
                If sngOwnershipTotal = 100 Then blnOwnershipTable = False
            End If
            For Each investor As BusinessCard In argInvestors
                Dim decPercentage As Decimal = 0
                If blnOwnershipTable Then
                    decPercentage = argIDsToSplit(investor.ID)
                Else
                    ' An investor missing from a table that totals 100 gets Nothing, which
                    ' converts to 0.
                    decPercentage = asset.OwnershipTable(investor.ID)
                End If
                If Not hshParentTable.ContainsKey(investor.ID) Then hshParentTable.Add(investor.ID, New Hashtable)
                CType(hshParentTable(investor.ID), Hashtable).Add(asset.ID, decPercentage)
            Next
        Next
        Return hshParentTable
    End Function

    ''' <summary>
    ''' Builds class number to a table of investor ID to summed holdings for the class. Financial
    ''' assets add their units owned at argDateAsAt, and each physical asset adds 1. Classes marked
    ''' Undefined are skipped, a class with no matching assets gets an empty inner table, and the
    ''' classes come from GlobalValues.CurrentEntity.
    ''' </summary>
    Private Shared Function BuildClassOwnershipPercentageTable(ByVal argInvestors As ArrayList, ByVal argAssets As ArrayList, ByVal argIDsToSplit As Hashtable, ByVal argDateAsAt As Date) As Hashtable

        Dim hshParentTable As New Hashtable
        Dim hshBottomTable As Hashtable
        'Add each investor as key
        For Each cls As AssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
            If Not cls.Undefined Then
                'We add a key for each asset class.
                'Use the default result in FinancialRedesign
                'This one takes into account a split on the ownership table
                'Stores the result pertaining to each asset class.
                hshBottomTable = New Hashtable
                Dim blnOwnershipTable As Boolean
                Dim sngOwnershipTotal As Decimal

                For Each asset As Asset In argAssets
                    If asset.AssetClassNumber.Equals(cls.Number) Then
                        blnOwnershipTable = True
                        'Check whether we are using the default here
                        If Not asset.OwnershipTable Is Nothing Then
                            If asset.OwnershipTable.Keys.Count >= 1 Then
                                sngOwnershipTotal = 0
                                For Each dec As Decimal In asset.OwnershipTable.Values
                                    sngOwnershipTotal += dec
                                Next
                                If sngOwnershipTotal = 100 Then blnOwnershipTable = False
                            End If
                        End If
                        For Each investor As BusinessCard In argInvestors
                            Dim decPercentage As Decimal = 0
                            If blnOwnershipTable Then
                                decPercentage = argIDsToSplit(investor.ID)
                            Else
                                decPercentage = asset.OwnershipTable(investor.ID)
                            End If
                            'This asset is owned by an investor to this percentage, it will be added to the total for the asset class
                            'if the asset is a financial base, then we add the qty, otherwise we add 1 for physical asset
                            If Not hshBottomTable.ContainsKey(investor.ID) Then hshBottomTable.Add(investor.ID, 0)
                            ' The amount added for an asset is the same for every investor, so all
                            ' investors end with equal totals within a class.
                            Dim decQty As Decimal = hshBottomTable(investor.ID)
                            If TypeOf asset Is FinancialBase Then
                                decQty += CType(asset, FinancialBase).NumberOfUnitsOwned(argDateAsAt)
                                hshBottomTable(investor.ID) = decQty
                            Else
                                decQty += 1
                                hshBottomTable(investor.ID) = decQty
                            End If
                        Next
                    End If
                Next
                ' Class numbers must be unique across the collection, because Hashtable.Add throws
                ' on a repeated key.
                hshParentTable.Add(cls.Number, hshBottomTable)
            End If
        Next
        Return hshParentTable
    End Function

    ''' <summary>
    ''' Returns the same assets reordered so that financial holdings with the same class number and
    ''' code (compared trimmed and case-insensitively) sit together at the position of the first
    ''' one. Physical assets keep their place in the order they are met. Example: codes AAA, BBB and
    ''' " aaa" come out as AAA, " aaa", BBB. Nothing is merged, and each asset object appears once.
    ''' </summary>
    Private Shared Function GroupToFinancialBlocks(ByVal ArgCollection As ArrayList) As ArrayList
        'This function concatenates all the same shares held in different folios/funds/CSIDS into one shareholding, so the dataoutput is clearer
        Dim aggregatedColl As New ArrayList
        For Each asset As Asset In ArgCollection
            If TypeOf asset Is PhysicalAsset Then
                'Physical Asset - add automatically.
                aggregatedColl.Add(asset)
            Else
                'Must be a standard share, or derivative
                Dim shareInstance As FinancialBase = CType(asset, FinancialBase)

                'Check whether it already exists in the aggregated collection
                If aggregatedColl.Contains(shareInstance) = False Then
                    'If it hasn't then add.
                    For Each testasset As Asset In ArgCollection
                        If TypeOf testasset Is FinancialBase Then
                            ' And is used rather than AndAlso, so all three tests run for every
                            ' candidate. The Contains test keeps an asset already pulled in by an
                            ' earlier match from being added twice.
                            If CType(testasset, FinancialBase).AssetClassNumber.Equals(shareInstance.AssetClassNumber) And CType(testasset, FinancialBase).Code.Trim.ToUpper.Equals(shareInstance.Code.Trim.ToUpper) And aggregatedColl.Contains(testasset) = False _
                            Then
                                aggregatedColl.Add(testasset)
                            End If
                        End If
                    Next
                End If
            End If
        Next
        Return aggregatedColl
    End Function

    ''' <summary>
    ''' Sums the units of the block's assets at DateAsAt and caches the total under the class number
    ''' joined to the code. Example: class "010" with code "XYZ" is stored under "010XYZ".
    ''' </summary>
    Private Shared Function BlockQty(ByVal ArgBlock As FinancialBlock) As Decimal
        'Use the block tracking combination of block code and asset class
        If hshQtyOfBlocks.ContainsKey(ArgBlock.ClassNumber & ArgBlock.Code) Then
            Return CDec(hshQtyOfBlocks(ArgBlock.ClassNumber & ArgBlock.Code))
        Else
            Dim QtyBccbAt As Decimal
            For Each share As FinancialBase In ArgBlock.Assets
                QtyBccbAt += share.NumberOfUnitsOwned(DateAsAt)
            Next
            hshQtyOfBlocks.Add(ArgBlock.ClassNumber & ArgBlock.Code, QtyBccbAt)
            Return QtyBccbAt
        End If
    End Function

    ''' <summary>
    ''' Totals the class over ColAssetsInOrder: financial units plus 1 for each physical asset,
    ''' cached by class number. Example: holdings of 500 and 200 units plus two properties in one
    ''' class give 702.
    ''' </summary>
    Private Shared Function ClassQty(ByVal ArgClassNumber As String) As Decimal
        If hshQtyOfClasses.ContainsKey(ArgClassNumber) Then
            Return CDec(hshQtyOfClasses(ArgClassNumber))
        Else
            Dim QtyBccbAt As Decimal
            For Each asset As Asset In ColAssetsInOrder
                If asset.AssetClassNumber = ArgClassNumber Then
                    If TypeOf asset Is FinancialBase Then
                        QtyBccbAt += CType(asset, FinancialBase).NumberOfUnitsOwned(DateAsAt)
                    Else
                        QtyBccbAt += 1
                    End If
                End If
            Next
            hshQtyOfClasses.Add(ArgClassNumber, QtyBccbAt)
            Return QtyBccbAt
        End If
    End Function

    ''' <summary>
    ''' Sums cost per unit times units at DateAsAt over the block. A Cash member adds its value at
    ''' the entity's start of period instead. The total is cached under the class-and-code key.
    ''' </summary>
    Private Shared Function BlockCost(ByVal ArgBlock As FinancialBlock, ByVal ArgEntity As Entity) As Decimal
        'Use the block tracking combination of block code and asset class
        If hshCostsOfBlocks.ContainsKey(ArgBlock.ClassNumber & ArgBlock.Code) Then
            Return CDec(hshCostsOfBlocks(ArgBlock.ClassNumber & ArgBlock.Code))
        Else
            Dim decTotalCost As Decimal
            For Each asset As FinancialBase In ArgBlock.Assets
                If TypeOf asset Is Cash Then
                    decTotalCost += CType(asset, Cash).Value(ArgEntity.StartOfPeriod)
                Else
                    decTotalCost += asset.CostBasePerUnit * asset.NumberOfUnitsOwned(DateAsAt)
                End If
            Next
            hshCostsOfBlocks.Add(ArgBlock.ClassNumber & ArgBlock.Code, decTotalCost)
            Return decTotalCost
        End If
    End Function

    ''' <summary>
    ''' Totals the class cost over ColAssetsInOrder: financial cost per unit times units, Cash at
    ''' its start-of-period value, and physical assets at CostBase as at DateAsAt. The result is
    ''' cached by class number.
    ''' </summary>
    Private Shared Function ClassCost(ByVal ArgClassNumber As String, ByVal ArgEntity As Entity) As Decimal
        If hshCostsOfClasses.ContainsKey(ArgClassNumber) Then
            Return CDec(hshCostsOfClasses(ArgClassNumber))
        Else
            Dim decTotalCost As Decimal
            For Each asset As Asset In ColAssetsInOrder
                If asset.AssetClassNumber = ArgClassNumber Then
                    If TypeOf asset Is FinancialBase Then
                        Dim TypeAsset As FinancialBase = CType(asset, FinancialBase)
                        If TypeOf asset Is Cash Then
                            decTotalCost += CType(asset, Cash).Value(ArgEntity.StartOfPeriod)
                        Else
                            decTotalCost += TypeAsset.CostBasePerUnit * TypeAsset.NumberOfUnitsOwned(DateAsAt)
                        End If
                    Else
                        Dim physinst As PhysicalAsset = CType(asset, PhysicalAsset)
                        decTotalCost += physinst.CostBase(DateAsAt)
                    End If
                End If
            Next
            hshCostsOfClasses.Add(ArgClassNumber, decTotalCost)
            Return decTotalCost
        End If
    End Function

    ''' <summary>
    ''' Sums the block's market value as the revaluation at DateAsAt times units, with Cash at its
    ''' value on DateAsAt. Example: 1000 units revalued at 3.10 give 3,100.
    ''' </summary>
    Private Shared Function BlockMarket(ByVal ArgBlock As FinancialBlock) As Decimal
        'Use the block tracking combination of block code and asset class
        If hshMarketValuesOfBlocks.ContainsKey(ArgBlock.ClassNumber & ArgBlock.Code) Then
            Return CDec(hshMarketValuesOfBlocks(ArgBlock.ClassNumber & ArgBlock.Code))
        Else
            Dim decBlockMarket As Decimal
            For Each asset As FinancialBase In ArgBlock.Assets
                If TypeOf asset Is Cash Then
                    decBlockMarket += CType(asset, Cash).Value(DateAsAt)
                Else
                    decBlockMarket += asset.RevaluationCollection.GetRevaluation(DateAsAt).NewValue * asset.NumberOfUnitsOwned(DateAsAt)
                End If
            Next
            hshMarketValuesOfBlocks.Add(ArgBlock.ClassNumber & ArgBlock.Code, decBlockMarket)
            Return decBlockMarket
        End If
    End Function

    ''' <summary>
    ''' Totals the class market value over ColAssetsInOrder. A physical asset adds its whole
    ''' revaluation value rather than a per-unit price. The result is cached by class number.
    ''' </summary>
    Private Shared Function ClassMarket(ByVal ArgClassNumber As String) As Decimal
        If hshMarketValuesOfClasses.ContainsKey(ArgClassNumber) Then
            Return CDec(hshMarketValuesOfClasses(ArgClassNumber))
        Else
            Dim decClassMarket As Decimal
            For Each asset As Asset In ColAssetsInOrder
                If asset.AssetClassNumber = ArgClassNumber Then
                    'Add value of asset to total.
                    If TypeOf asset Is FinancialBase Then
                        Dim typeasset As FinancialBase = CType(asset, FinancialBase)
                        If TypeOf asset Is Cash Then
                            decClassMarket += CType(asset, Cash).Value(DateAsAt)
                        Else
                            decClassMarket += typeasset.RevaluationCollection.GetRevaluation(DateAsAt).NewValue * typeasset.NumberOfUnitsOwned(DateAsAt)
                        End If
                    Else
                        decClassMarket += CType(asset, PhysicalAsset).RevaluationCollection.GetRevaluation(DateAsAt).NewValue

                    End If
                End If
            Next
            hshMarketValuesOfClasses.Add(ArgClassNumber, decClassMarket)
            Return decClassMarket
        End If
    End Function

    ''' <summary>
    ''' Takes market value at DateAsAt minus cost per unit times the same units, summed over the
    ''' block. A Cash member contributes its change in value since the start of period. Example:
    ''' 1000 units priced at 3.10 with a cost of 2.50 give 600.
    ''' </summary>
    Private Shared Function BlockUnrealGainLoss(ByVal ArgBlock As FinancialBlock, ByVal ArgEntity As Entity) As Decimal
        'Use the block tracking combination of block code and asset class
        If hshUnrealizedGainsOfBlocks.ContainsKey(ArgBlock.ClassNumber & ArgBlock.Code) Then
            Return CDec(hshUnrealizedGainsOfBlocks(ArgBlock.ClassNumber & ArgBlock.Code))
        Else
            Dim decUnrealGainLoss As Decimal
            For Each asset As FinancialBase In ArgBlock.Assets
                If TypeOf asset Is Cash Then
                    decUnrealGainLoss += CType(asset, Cash).Value(DateAsAt) - CType(asset, Cash).Value(ArgEntity.StartOfPeriod)
                Else
                    Dim decClosingMarketValue As Decimal = asset.RevaluationCollection.GetRevaluation(DateAsAt).NewValue * asset.NumberOfUnitsOwned(DateAsAt)
                    Dim decOpeningCostValue As Decimal = asset.CostBasePerUnit * asset.NumberOfUnitsOwned(DateAsAt)
                    decUnrealGainLoss += decClosingMarketValue - decOpeningCostValue
                End If
            Next
            hshUnrealizedGainsOfBlocks.Add(ArgBlock.ClassNumber & ArgBlock.Code, decUnrealGainLoss)
            Return decUnrealGainLoss
        End If
    End Function

    ''' <summary>
    ''' Applies the block gain calculation across a whole class. Physical assets contribute their
    ''' revaluation minus CostBase at DateAsAt, and the result is cached by class number.
    ''' </summary>
    Private Shared Function ClassUnrealGainLoss(ByVal ArgClassNumber As String, ByVal ArgEntity As Entity) As Decimal
        If hshUnrealizedGainsOfClasses.ContainsKey(ArgClassNumber) Then
            Return CDec(hshUnrealizedGainsOfClasses(ArgClassNumber))
        Else
            Dim decClassUnrealizedGain As Decimal
            For Each asset As Asset In ColAssetsInOrder
                If asset.AssetClassNumber = ArgClassNumber Then
                    If TypeOf asset Is FinancialBase Then
                        Dim typeasset As FinancialBase = CType(asset, FinancialBase)
                        If TypeOf typeasset Is Cash Then
                            decClassUnrealizedGain += CType(typeasset, Cash).Value(DateAsAt) - CType(typeasset, Cash).Value(ArgEntity.StartOfPeriod)
                        Else
                            Dim decClosingMarketValue As Decimal = typeasset.RevaluationCollection.GetRevaluation(DateAsAt).NewValue * typeasset.NumberOfUnitsOwned(DateAsAt)
                            Dim decOpeningCostValue As Decimal = typeasset.CostBasePerUnit * typeasset.NumberOfUnitsOwned(DateAsAt)
                            decClassUnrealizedGain += decClosingMarketValue - decOpeningCostValue
                        End If
                    Else
                        Dim physinst As PhysicalAsset = CType(asset, PhysicalAsset)
                        Dim decClosingMarketValue As Decimal = physinst.RevaluationCollection.GetRevaluation(DateAsAt).NewValue
                        Dim decOpeningCostValue As Decimal = physinst.CostBase(DateAsAt)
                        decClassUnrealizedGain += decClosingMarketValue - decOpeningCostValue
                    End If
                End If
            Next
            hshUnrealizedGainsOfClasses.Add(ArgClassNumber, decClassUnrealizedGain)
            Return decClassUnrealizedGain
        End If
    End Function

    ''' <summary>
    ''' Totals the cost of every asset in ColAssetsInOrder, then adds the value at DateAsAt of the
    ''' Cash asset fetched by its fixed ID. A nonzero stored total is returned at once, so a fund
    ''' whose true total is zero is recomputed on each call.
    ''' </summary>
    Private Shared Function FullCost(ByVal ArgEntity As Entity) As Decimal
        'Returns the full cost of the fund.
        Dim decTotalCost As Decimal
        If Not decFullCost = 0 Then Return decFullCost
        For Each asset As Asset In ColAssetsInOrder
            If TypeOf asset Is FinancialBase Then
                decTotalCost += CType(asset, FinancialBase).CostBasePerUnit * CType(asset, FinancialBase).NumberOfUnitsOwned(DateAsAt)
            Else
                decTotalCost += CType(asset, PhysicalAsset).CostBase(DateAsAt)
            End If
        Next

        'Add Cash value
        decTotalCost += CType(ArgEntity.AssetCollection.GetObjectById("AST00001"), Cash).Value(DateAsAt)
        Dim decReturn As Decimal = decTotalCost
        decFullCost = decReturn
        Return decReturn
    End Function
    ''' <summary>
    ''' Totals the revaluation value at DateAsAt of each listed asset, then adds the Cash asset's
    ''' value once after the loop. It uses the same nonzero caching as FullCost.
    ''' </summary>
    Private Shared Function FullMarket(ByVal ArgEntity As Entity) As Decimal
        'Returns the full market value of the fund.
        Dim decFullMarket As Decimal
        If Not decFullMarketValue = 0 Then Return decFullMarketValue
        For Each asset As Asset In ColAssetsInOrder
            If TypeOf asset Is FinancialBase Then
                If TypeOf asset Is Cash Then
                    'Do nothing - gets added on automatically correctly.
                Else
                    decFullMarket += CType(asset, FinancialBase).RevaluationCollection.GetRevaluation(DateAsAt).NewValue * CType(asset, FinancialBase).NumberOfUnitsOwned(DateAsAt)
                End If
            Else
                decFullMarket += CType(asset, PhysicalAsset).RevaluationCollection.GetRevaluation(DateAsAt).NewValue
            End If
        Next
        'Add Cash value
        decFullMarket += CType(ArgEntity.AssetCollection.GetObjectById("AST00001"), Cash).Value(DateAsAt)
        Dim decReturn As Decimal = decFullMarket
        decFullMarketValue = decReturn
        Return decReturn
    End Function
    ''' <summary>
    ''' Walks the entity's entire asset collection rather than the selected list. It counts assets
    ''' not Sold at DateAsAt: standard holdings bought on or before the date, taken derivatives
    ''' dated on or before it, and physical assets acquired by the date and still unsold.
    ''' </summary>
    Private Shared Function FullFundValue(ByVal ArgEntity As Entity) As Decimal
        'Returns the final fund value.
        Dim decFundValue As Decimal
        If Not decFullFundValue = 0 Then Return decFullFundValue
        For Each asset As Asset In ArgEntity.AssetCollection.Items
            If Not asset.Status(DateAsAt) = AssetStatus.Sold Then
                If TypeOf asset Is FinancialBase Then
                    ' The condition reduces to "is Cash and BlnIncludeCash is False", so cash is
                    ' counted only when the flag is set.
                    If TypeOf asset Is Cash AndAlso Not (TypeOf asset Is Cash AndAlso BlnIncludeCash) Then
                        'Do nothing - gets aggregated above.
                    Else
                        Dim finasset As FinancialBase = CType(asset, FinancialBase)
                        Dim datDateOfAction As Date
                        If TypeOf asset Is FinancialStandard Then
                            datDateOfAction = CType(asset, FinancialStandard).PurchaseDate
                            If datDateOfAction <= DateAsAt Then
                                If TypeOf asset Is Cash Then
                                    decFundValue += CType(asset, Cash).Value(DateAsAt)
                                Else
                                    decFundValue += finasset.RevaluationCollection.GetRevaluation(DateAsAt).NewValue * finasset.NumberOfUnitsOwned(DateAsAt)
                                End If

                            End If
                        ElseIf TypeOf asset Is FinancialDerivative AndAlso CType(asset, FinancialDerivative).DerivativeAction = DerivativeAction.Take Then
                            ' A written derivative matches neither branch and adds nothing.
                            datDateOfAction = CType(asset, FinancialDerivative).DateTakenOrWritten
                            If datDateOfAction <= DateAsAt Then
                                If TypeOf asset Is Cash Then
                                    decFundValue += CType(asset, Cash).Value(DateAsAt)
                                Else
                                    decFundValue += finasset.RevaluationCollection.GetRevaluation(DateAsAt).NewValue * finasset.NumberOfUnitsOwned(DateAsAt)
                                End If

                            End If
                        End If

                    End If
                Else
                    Dim Instance As PhysicalAsset = CType(asset, PhysicalAsset)
                    ' The default Date value stands for no sale date, as it does in CreateDataSet.
                    If Instance.SaleDate = #12:00:00 AM# OrElse Instance.SaleDate > DateAsAt Then
                        If Instance.AcquisitionDate <= DateAsAt Then
                            decFundValue += Instance.RevaluationCollection.GetRevaluation(DateAsAt).NewValue
                        End If
                    End If
                End If
            End If
        Next
        decFullFundValue = decFundValue
        Return decFundValue
    End Function

    ''' <summary>
    ''' Appends one row per investor per active bank account. The asset columns use that account's
    ''' balance at DateAsAt, while the block and class columns use the total value of the Cash
    ''' asset, so all of an investor's account rows repeat the same block and class figures. Every
    ''' investor gets these rows, whatever argExcludeZeroOwnershipAssets was.
    ''' </summary>
    Private Shared Function AddCashEntries(ByVal argDateAsAt As Date, ByVal argInvestorIDToSplit As Hashtable, ByVal ArgDataSet As InvestorHolding, ByVal ArgEntity As Entity) As InvestorHolding
        'Get the cash value
        Dim instCash As Cash = CType(ArgEntity.AssetCollection.GetObjectById("AST00001"), Cash)
        ' Example: a cash value of 10,000 and a 40 % split give 4,000.00 in the block and class
        ' cost and market cells.
        Dim decCashValue As Decimal = instCash.GetValueOn(argDateAsAt).NewValue

        For Each investorID As BusinessCard In ArgEntity.BusinessCardCollection.InvestorsOnly
            ' Cash uses only the default split; an investor missing from it converts to 0.
            Dim decInvestorPercent As Decimal = argInvestorIDToSplit(investorID.ID)
            For Each bankAccount As BankAccount In ArgEntity.BankAccountCollection.Items
                If bankAccount.IsActive Then
                    'Only add bank accounts that are still active.
                    Dim datNewRow As DataRow = ArgDataSet.Tables("HoldingTable").NewRow
                    datNewRow("InvestorID") = investorID.ID
                    datNewRow("InvestorName") = investorID.ToString
                    datNewRow("AssetName") = bankAccount.FinancialInstitution & "  " & bankAccount.Name
                    datNewRow("AssetCode") = "Cash"
                    datNewRow("AssetClassName") = "Cash"
                    ' Cash rows carry the fixed class name "Cash" and class number "000" rather
                    ' than values from AssetClassCollection.
                    datNewRow("AssetClassNumber") = "000"
                    datNewRow("Descriptor") = "Bank Accounts (all information as at: " & Utilities.FormatDateAsString(DateAsAt) & ")"
                    datNewRow("AssetQty") = "n/a"
                    datNewRow("BlockQty") = "n/a"
                    datNewRow("ClassQty") = "n/a"
                    Dim decCash As Decimal = bankAccount.BankBalance(DateAsAt)
                    datNewRow("AssetCostAvg") = Utilities.FormatAsLocalCurrency(decCash, 2)
                    datNewRow("BlockCostAvg") = ""
                    datNewRow("FullCostAvg") = ""
                    datNewRow("AssetMarketAvg") = Utilities.FormatAsLocalCurrency(decCash, 2)

                    datNewRow("BlockMarketAvg") = ""
                    datNewRow("AssetPctOwnership") = Utilities.FormatNumber(decInvestorPercent, 4, True) & " %"
                    ' Cash cost and market are the same figure. Example: a balance of 2,000 with a
                    ' 40 % split gives 800.00 in both cells.
                    datNewRow("AssetInvestorCost") = Utilities.FormatAsLocalCurrency(decCash * (decInvestorPercent / 100), 2)
                    datNewRow("AssetInvestorMarket") = Utilities.FormatAsLocalCurrency(decCash * (decInvestorPercent / 100), 2)

                    Dim decBlockIOwnershipSplit As Decimal = decInvestorPercent
                    Dim decBlockInvestorCost As Decimal = decCashValue * decBlockIOwnershipSplit / 100
                    Dim decBlockInvestorMarket As Decimal = decCashValue * decBlockIOwnershipSplit / 100
                    datNewRow("BlockPctOwnership") = Utilities.FormatNumber(decBlockIOwnershipSplit, 4, True) & " %"
                    datNewRow("BlockInvestorCost") = Utilities.FormatAsLocalCurrency(decBlockInvestorCost, 2)
                    datNewRow("BlockInvestorMarket") = Utilities.FormatAsLocalCurrency(decBlockInvestorMarket, 2)
                    Dim decClassIOwnershipSplit As Decimal = decInvestorPercent
                    Dim decClassInvestorCost As Decimal = decCashValue * decClassIOwnershipSplit / 100
                    Dim decClassInvestorMarket As Decimal = decCashValue * decClassIOwnershipSplit / 100
                    datNewRow("ClassPctOwnership") = Utilities.FormatNumber(decClassIOwnershipSplit, 4, True) & " %"
                    datNewRow("ClassInvestorCost") = Utilities.FormatAsLocalCurrency(decClassInvestorCost, 2)
                    datNewRow("ClassInvestorMarket") = Utilities.FormatAsLocalCurrency(decClassInvestorMarket, 2)


                    ArgDataSet.Tables(0).Rows.Add(datNewRow)
                End If
            Next
        Next


        ' A single AcceptChanges commits all the cash rows added above.
        ArgDataSet.AcceptChanges()
        Return ArgDataSet
    End Function

    ''' <summary>
    ''' For each investor, adds each asset's cost times that investor's share, then the Cash asset's
    ''' value at the date times the default split. An asset with any non-empty ownership table uses
    ''' it whatever its total; otherwise the default split applies. Example: a cost of 10,000 at 30
    ''' % plus cash of 5,000 at 50 % gives 5,500. The method assigns hshInvestorToFullCost and
    ''' returns that same table.
    ''' </summary>
    Private Shared Function FullInvestorToCostTable(ByVal argAssetCollection As ArrayList, ByVal argInvestorCollection As ArrayList, ByVal argInvestorToOwnership As Hashtable, ByVal argDateAsAt As Date, ByVal argEntity As Entity) As Hashtable
        hshInvestorToFullCost = New Hashtable
        ' This local decFullCost hides the Shared field of the same name, so the sum here leaves
        ' the fund total untouched.
        Dim decFullCost As Decimal
        For Each investorID As BusinessCard In argInvestorCollection
            decFullCost = 0
            For Each asset As Asset In argAssetCollection
                Dim decAssetCostBase As Decimal = 0
                If TypeOf asset Is FinancialBase Then
                    Dim fin As FinancialBase = CType(asset, FinancialBase)
                    decAssetCostBase = fin.CostBasePerUnit * fin.NumberOfUnitsOwned(argDateAsAt)
                Else
                    Dim SimpleAsset As PhysicalAsset = CType(asset, PhysicalAsset)
                    ' Properties use CostBase here, not CostBase(DateAsAt) as in FullCost.
                    decAssetCostBase = SimpleAsset.CostBase
                End If
                'Ownership table handling
                If Not asset.OwnershipTable Is Nothing AndAlso asset.OwnershipTable.Keys.Count >= 1 Then
                    decFullCost += decAssetCostBase * (CType(asset.OwnershipTable(investorID.ID), Decimal) / 100)
                Else
                    decFullCost += decAssetCostBase * (CType(argInvestorToOwnership(investorID.ID), Decimal) / 100)
                End If
            Next
            'Add cash factor
            Dim instCash As Cash = CType(argEntity.AssetCollection.GetObjectById("AST00001"), Cash)
            decFullCost += instCash.GetValueOn(argDateAsAt).NewValue * (CType(argInvestorToOwnership(investorID.ID), Decimal) / 100)
            hshInvestorToFullCost.Add(investorID.ID, decFullCost)
        Next
        Return hshInvestorToFullCost
    End Function
    ''' <summary>
    ''' Works like FullInvestorToCostTable but with values from GetValueOn at the date: units times
    ''' unit value for financial assets, the whole value for physical assets, and the cash share
    ''' added after the loop.
    ''' </summary>
    Private Shared Function FullInvestorToMarketTable(ByVal argAssetCollection As ArrayList, ByVal argInvestorCollection As ArrayList, ByVal argInvestorToOwnership As Hashtable, ByVal argDateAsAt As Date, ByVal argEntity As Entity) As Hashtable
        hshInvestorToFullMarket = New Hashtable
        Dim decFullMarket As Decimal
        For Each investorID As BusinessCard In argInvestorCollection
            decFullMarket = 0
            For Each asset As Asset In argAssetCollection
                Dim decAssetMarket As Decimal = 0
                If TypeOf asset Is FinancialBase Then
                    Dim fin As FinancialBase = CType(asset, FinancialBase)
                    decAssetMarket = fin.GetValueOn(argDateAsAt).NewValue * fin.NumberOfUnitsOwned(argDateAsAt)
                Else
                    Dim simple As PhysicalAsset = CType(asset, PhysicalAsset)
                    decAssetMarket = simple.GetValueOn(argDateAsAt).NewValue
                End If
                If Not asset.OwnershipTable Is Nothing AndAlso asset.OwnershipTable.Keys.Count >= 1 Then
                    decFullMarket += decAssetMarket * (CType(asset.OwnershipTable(investorID.ID), Decimal) / 100)
                Else
                    decFullMarket += decAssetMarket * (CType(argInvestorToOwnership(investorID.ID), Decimal) / 100)
                End If
            Next
            'Add cash factor
            Dim instCash As Cash = CType(argEntity.AssetCollection.GetObjectById("AST00001"), Cash)
            ' Cash is split by the default percentage only, never by an ownership table.
            decFullMarket += instCash.GetValueOn(argDateAsAt).NewValue * (CType(argInvestorToOwnership(investorID.ID), Decimal) / 100)

            hshInvestorToFullMarket.Add(investorID.ID, decFullMarket)
        Next
        Return hshInvestorToFullMarket
    End Function
End Class
