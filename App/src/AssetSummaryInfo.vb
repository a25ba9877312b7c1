''' <summary>
''' Builds an AssetSummarySet for an entity as at a given date. It picks the assets held on that
''' date by type and class, then orders them so the members of each financial block sit together. It
''' writes one row per asset with asset, block, class and whole-report figures for quantity, cost,
''' market value, unrealised gain and share of fund. CreateDataSet is the only public entry. It
''' resets the Shared caches and context fields that every private total helper reads, so those
''' helpers give the figures of the current run only. Bank account rows are appended at the end when
''' cash is included.
''' </summary>
Public Class AssetSummaryInfo

#Region " Declarations "

    ''' <summary>
    ''' Report date of the current run. Every holding quantity, revaluation and held-at-date test in
    ''' the helpers is taken at this date rather than at a passed argument.
    ''' </summary>
    Private Shared DateAsAt As Date
    ''' <summary>
    ''' The grouped asset list of the current run. Class totals and the full cost and market totals
    ''' sum over this list, so they reflect the selected assets, not the whole entity.
    ''' </summary>
    Private Shared ColAssetsInOrder As ArrayList
    ''' <summary>
    ''' When True, FullCost, FullMarket and FullFundValue add cash, and CreateDataSet appends bank
    ''' account rows.
    ''' </summary>
    Private Shared BlnIncludeCash As Boolean
    ''' <summary>
    ''' Per-run caches for block and class totals. Block tables are keyed by class number joined to
    ''' code, so class "10" and code "ABC" give "10ABC". Class tables are keyed by class number.
    ''' Each helper fills its table on first request and returns the stored value after that.
    ''' </summary>
    Private Shared hshQtyOfBlocks As Hashtable
    Private Shared hshQtyOfClasses As Hashtable
    Private Shared hshCostsOfBlocks As Hashtable
    Private Shared hshCostsOfClasses As Hashtable
    Private Shared hshMarketValuesOfBlocks As Hashtable
    Private Shared hshMarketValuesOfClasses As Hashtable
    Private Shared hshUnrealizedGainsOfBlocks As Hashtable
    Private Shared hshUnrealizedGainsOfClasses As Hashtable

    ''' <summary>
    ''' Cached whole-report totals. A stored zero counts as not yet computed, so a total that really
    ''' is zero is worked out again on every call.
    ''' </summary>
    Private Shared decFullCost As Decimal
    Private Shared decFullMarketValue As Decimal
    Private Shared decFullFundValue As Decimal

#End Region

#Region " Method - CreateDataSet "

    ''' <summary>
    ''' Gathers the matching assets, groups them into blocks and fills one AssetTable row per asset,
    ''' reporting progress to FrmPrg. The type code is matched after trimming and upper-casing.
    ''' "ALL", "FIN" and "PHY" are recognised; any other code selects no assets, leaving at most the
    ''' cash rows. The class code is upper-cased only for the "ALL" test; a specific class is
    ''' compared to AssetClassNumber exactly as passed.
    ''' </summary>
    Public Shared Function CreateDataSet( _
    ByVal ArgAssetTypeCode As String, _
    ByVal ArgAssetClassCode As String, _
    ByVal ArgIncludeCash As Boolean, _
    ByVal ArgDateAsAt As Date, _
    ByVal ArgInclNotes As Boolean, _
    ByVal FrmPrg As FrmReportProgress, _
    ByVal ArgEntity As Entity) As AssetSummarySet

        ' Every cache and total is reset first. They are Shared, so without this the previous
        ' run's figures would be returned for matching keys in this run.
        hshQtyOfBlocks = New Hashtable
        hshQtyOfClasses = New Hashtable
        hshCostsOfBlocks = New Hashtable
        hshCostsOfClasses = New Hashtable
        hshMarketValuesOfBlocks = New Hashtable
        hshMarketValuesOfClasses = New Hashtable
        hshUnrealizedGainsOfBlocks = New Hashtable
        hshUnrealizedGainsOfClasses = New Hashtable

        decFullCost = 0
        decFullMarketValue = 0
        decFullFundValue = 0

        ' These must be set before any helper runs, because the helpers read the date and cash
        ' flag from these fields instead of taking them as arguments.
        DateAsAt = ArgDateAsAt
        BlnIncludeCash = ArgIncludeCash

        Dim ColAssets As ArrayList
        Dim TempColAssets As New ArrayList

        Dim assetInfo As AssetSummarySet

        Select Case ArgAssetTypeCode.ToUpper.Trim
            ' Every asset type: financial holdings other than cash, plus physical assets with
            ' their improvements.
            Case "ALL"
                ' Assets are gathered, either once or more then once depending on 
                ' potential assets holding Assets.
                For Each a As Asset In ArgEntity.AssetCollection.Items
                    Console.WriteLine(a.ToString)
                    ' A financial asset is kept only when its default property at the report date
                    ' is non-zero; that value is used throughout as the holding quantity. A
                    ' derivative also needs the Take action. Financial types other than standard
                    ' and derivative are dropped.
                    If TypeOf a Is FinancialBase Then
                        If Not TypeOf a Is Cash Then
                            If TypeOf a Is FinancialStandard Then
                                If CType(a, FinancialBase)(ArgDateAsAt) <> 0 Then
                                    TempColAssets.Add(a)
                                End If
                            ElseIf TypeOf a Is FinancialDerivative Then
                                If CType(a, FinancialBase)(ArgDateAsAt) <> 0 AndAlso CType(a, FinancialDerivative).DerivativeAction = DerivativeAction.Take Then
                                    TempColAssets.Add(a)
                                End If
                            End If
                        End If
                    Else
                        ' Anything not financial is cast to PhysicalAsset. It counts as held when
                        ' acquired on or before the report date and either unsold or sold after
                        ' it. Unsold means SaleDate equals Nothing, the default Date.
                        If CType(a, PhysicalAsset).AcquisitionDate <= DateAsAt And (CType(a, PhysicalAsset).SaleDate = Nothing OrElse CType(a, PhysicalAsset).SaleDate > DateAsAt) Then
                            ' Only masters are added directly; a non-master reaches the list only
                            ' through a master's AllImprovements. Improvements pass the same
                            ' held-at-date test and land right after their master.
                            If CType(a, PhysicalAsset).IsMaster Then
                                TempColAssets.Add(a)
                                ' Also for ALL asset type, this will show all Improvements in case of Real Estate.
                                For Each ImproveAsset As PhysicalAsset In CType(a, PhysicalAsset).AllImprovements
                                    If ImproveAsset.AcquisitionDate <= DateAsAt AndAlso (ImproveAsset.SaleDate = Nothing OrElse ImproveAsset.SaleDate > DateAsAt) Then
                                        TempColAssets.Add(ImproveAsset)
                                    End If
                                Next
                            End If
                        Else
                            ' A master that is no longer held can still have improvements held at
                            ' the date; those are added without the master.
                            If CType(a, PhysicalAsset).IsMaster Then
                                ' Deal with possible Improvement type that contains assets in the relevant Asset Class.
                                For Each ImproveAsset As PhysicalAsset In CType(a, PhysicalAsset).AllImprovements
                                    If ImproveAsset.AcquisitionDate <= DateAsAt AndAlso (ImproveAsset.SaleDate = Nothing OrElse ImproveAsset.SaleDate > DateAsAt) Then
                                        TempColAssets.Add(ImproveAsset)
                                    End If
                                Next
                            End If
                        End If ' End If for Acquisition only, or both acquisition and sale checks.
                    End If
                Next
            Case "FIN"
                Dim FinancialClassCode As String = ArgAssetClassCode.Trim.ToUpper
                Select Case FinancialClassCode
                    Case "ALL"
                        ' Same financial rules as the ALL type, with cash excluded before the type
                        ' test.
                        For Each a As Asset In ArgEntity.AssetCollection.Items

                            If Not TypeOf a Is Cash Then
                                If TypeOf a Is FinancialBase Then
                                    If TypeOf a Is FinancialStandard Then
                                        If CType(a, FinancialBase)(ArgDateAsAt) <> 0 Then
                                            TempColAssets.Add(a)
                                        End If
                                    ElseIf TypeOf a Is FinancialDerivative Then
                                        If CType(a, FinancialBase)(ArgDateAsAt) <> 0 AndAlso CType(a, FinancialDerivative).DerivativeAction = DerivativeAction.Take Then
                                            TempColAssets.Add(a)
                                        End If
                                    End If
                                End If
                            End If

                        Next
                    Case Else

                        ' A specific Asset Class(Only detected if the Type code IS "Fin", for "All" it is irrelevant).
                        Dim AssetClass As String = ArgAssetClassCode
                        ' Only assets whose class number equals the code as passed are considered,
                        ' and this path has no explicit cash check.
                        For Each a As Asset In ArgEntity.AssetCollection.Items
                            If a.AssetClassNumber = AssetClass Then
                                If TypeOf a Is FinancialBase Then
                                    If TypeOf a Is FinancialStandard Then
                                        If CType(a, FinancialBase)(ArgDateAsAt) <> 0 Then
                                            TempColAssets.Add(a)
                                        End If
                                    ElseIf TypeOf a Is FinancialDerivative Then
                                        If CType(a, FinancialBase)(ArgDateAsAt) <> 0 AndAlso CType(a, FinancialDerivative).DerivativeAction = DerivativeAction.Take Then
                                            TempColAssets.Add(a)
                                        End If
                                    End If
                                End If
                            End If
                        Next
                End Select
            Case "PHY"
                Dim PhysicalClassCode As String = ArgAssetClassCode.Trim.ToUpper
                Select Case PhysicalClassCode
                    Case "ALL"
                        For Each a As Asset In ArgEntity.AssetCollection.Items
                            ' Physical assets only, under the same master and improvement rules as
                            ' the ALL type.
                            If TypeOf a Is PhysicalAsset Then
                                If CType(a, PhysicalAsset).AcquisitionDate <= DateAsAt And (CType(a, PhysicalAsset).SaleDate = Nothing OrElse CType(a, PhysicalAsset).SaleDate > DateAsAt) Then
                                    If CType(a, PhysicalAsset).IsMaster Then
                                        TempColAssets.Add(a)
                                        ' Deal with possible Improvement type that contains assets in the relevant Asset Class.
                                        For Each ImproveAsset As PhysicalAsset In CType(a, PhysicalAsset).AllImprovements
                                            If ImproveAsset.AcquisitionDate <= DateAsAt AndAlso (ImproveAsset.SaleDate = Nothing OrElse ImproveAsset.SaleDate > DateAsAt) Then
                                                TempColAssets.Add(ImproveAsset)
                                            End If
                                        Next
                                    End If
                                Else
                                    ' Same for several Improvements (if order of Asset Classes, for different investments, are inconsistant).
                                    If CType(a, PhysicalAsset).IsMaster Then
                                        ' Deal with possible Improvement type that contains assets in the relevant Asset Class.
                                        For Each ImproveAsset As PhysicalAsset In CType(a, PhysicalAsset).AllImprovements
                                            If ImproveAsset.AcquisitionDate <= DateAsAt AndAlso (ImproveAsset.SaleDate = Nothing OrElse ImproveAsset.SaleDate > DateAsAt) Then
                                                TempColAssets.Add(ImproveAsset)
                                            End If
                                        Next
                                    End If
                                End If ' End If for Acquisition only, or both acquisition and sale checks.
                            End If
                        Next
                    Case Else
                        ' For a specific physical class, a held asset is added whether or not it
                        ' is a master. Its held improvements are added whatever their own class
                        ' number. Contains checks stop an asset appearing twice when it is both in
                        ' the class and an improvement of another matching asset.
                        For Each a As Asset In ArgEntity.AssetCollection.Items
                            If a.AssetClassNumber = ArgAssetClassCode Then
                                If TypeOf a Is PhysicalAsset Then
                                    If CType(a, PhysicalAsset).AcquisitionDate <= DateAsAt And (CType(a, PhysicalAsset).SaleDate = Nothing OrElse CType(a, PhysicalAsset).SaleDate > DateAsAt) Then
                                        If Not TempColAssets.Contains(a) Then TempColAssets.Add(a)
                                        ' Deal with possible Improvement type that contains assets in the relevant Asset Class.
                                        For Each ImproveAsset As PhysicalAsset In CType(a, PhysicalAsset).AllImprovements
                                            If ImproveAsset.AcquisitionDate <= DateAsAt AndAlso (ImproveAsset.SaleDate = Nothing OrElse ImproveAsset.SaleDate > DateAsAt) AndAlso Not TempColAssets.Contains(ImproveAsset) Then
                                                TempColAssets.Add(ImproveAsset)
                                            End If
                                        Next
                                    Else
                                        ' Same for several Improvements (if order of Asset Classes, for different investments, are inconsistant).
                                        If CType(a, PhysicalAsset).IsMaster Then
                                            ' Deal with possible Improvement type that contains assets in the relevant Asset Class.
                                            For Each ImproveAsset As PhysicalAsset In CType(a, PhysicalAsset).AllImprovements
                                                If ImproveAsset.AcquisitionDate <= DateAsAt AndAlso (ImproveAsset.SaleDate = Nothing OrElse ImproveAsset.SaleDate > DateAsAt) AndAlso Not TempColAssets.Contains(ImproveAsset) Then
                                                    TempColAssets.Add(ImproveAsset)
                                                End If
                                            Next
                                        End If
                                    End If ' End If for Acquisition only, or both acquisition and sale checks.
                                End If
                            End If
                        Next
                End Select
        End Select

        assetInfo = New AssetSummarySet

        ' The DS is then filled with each of the assets in the FinancialBlockCollection and
        ' the physical assets which was gathered above. Where a FinancialBlockCollection contains
        ' more than one financial asset, then they are summed together in the report.

        ColAssets = GroupToFinancialBlocks(TempColAssets)
        ColAssetsInOrder = New ArrayList
        ColAssetsInOrder.AddRange(ColAssets)

        ' One progress step per asset, plus four more.
        FrmPrg.UpdateSetMaxValue(ColAssets.Count + 4)

        For Each objAsset As Asset In ColAssets

            FrmPrg.UpdateSetProgress("Asset: " & objAsset.ToString)

            ' The row takes the AssetTable schema and is added to the first table at the end of
            ' this iteration.
            Dim objRow As DataRow = assetInfo.Tables("AssetTable").NewRow

            If TypeOf objAsset Is FinancialBase Then

                If Not TypeOf objAsset Is Cash Then

                    Dim objFinancial As FinancialBase = CType(objAsset, FinancialBase)

                    objRow("AssetName") = objFinancial.ToString

                    ' Account notes are appended to the name when asked for. Any failure in the
                    ' account lookup or NoteToString is swallowed and leaves the plain name.
                    If ArgInclNotes = True Then
                        Try
                            ' the following code adds the Account's notes to the data
                            objRow("AssetName") = objRow("AssetName").ToString & ArgEntity.AccountCollection.GetAccount(objFinancial.AccountNumber).NoteToString
                        Catch ex As Exception
                            'Do nothing here.
                        End Try
                    End If

                    objRow("AssetCode") = objFinancial.Code
                    objRow("AssetClassName") = ArgEntity.AssetClassCollection.GetByTypeNumber(objFinancial.AssetClassNumber).Name
                    objRow("AssetClassNumber") = objFinancial.AssetClassNumber

                    Dim RevalDate As String
                    ' The descriptor shows the date of the most recent revaluation. The market
                    ' figures use the revaluation found for the report date, which can be a
                    ' different one.
                    RevalDate = Utilities.FormatDateAsString(objFinancial.RevaluationCollection.MostRecent.RevaluationDate)
                    objRow("Descriptor") = objFinancial.ShortName & " (" & objFinancial.Code & "), last revalued on: " & RevalDate

                    ' AssetQty is this asset's own holding; BlockQty and ClassQty add the other
                    ' holdings in its block and class.
                    objRow("AssetQty") = objFinancial(DateAsAt)

                    Dim objBlock As FinancialBlock

                    ' A block for this class and code is built at the report date and gathered
                    ' before BlockQty and the other block helpers walk its Assets. Each member
                    ' builds its own block object, but the shared cache key makes repeat members
                    ' return the first computed figures.
                    objBlock = FinancialAssetHelper.FinancialBlock(objFinancial.AssetClassNumber, objFinancial.Code, DateAsAt, Nothing)
                    objBlock.Gather(DateAsAt)

                    objRow("BlockQty") = BlockQty(objBlock)
                    objRow("ClassQty") = ClassQty(objFinancial.AssetClassNumber)
                    objRow("AssetCostAvg") = Utilities.FormatAsLocalCurrency(objFinancial.CostBasePerUnit, 2)

                    ' Block averages divide the block total by the block quantity, showing "n/a"
                    ' when the quantity is zero. Example: 300 units costing 750 in total give
                    ' 2.50.
                    If BlockQty(objBlock) <> 0 Then
                        objRow("BlockCostAvg") = Utilities.FormatAsLocalCurrency(BlockCost(objBlock, ArgEntity) / BlockQty(objBlock), 2)
                    Else
                        objRow("BlockCostAvg") = "n/a"
                    End If

                    ' For financial rows the full cost average column holds four spaces.
                    objRow("FullCostAvg") = "    "

                    ' If no revaluation can be read for the report date, the exception is
                    ' swallowed and AssetMarketAvg stays unset.
                    Try
                        objRow("AssetMarketAvg") = Utilities.FormatAsLocalCurrency(objFinancial.RevaluationCollection.GetRevaluation(DateAsAt).NewValue, 2)
                    Catch ex As Exception
                        'Do nothing here.
                    End Try

                    If BlockQty(objBlock) <> 0 Then
                        objRow("BlockMarketAvg") = Utilities.FormatAsLocalCurrency(BlockMarket(objBlock) / BlockQty(objBlock), 2)
                    Else
                        objRow("BlockMarketAvg") = "n/a"
                    End If

                    Dim decAssetCost As Decimal
                    Dim decAssetMarket As Decimal
                    Dim decBlockMarket As Decimal
                    Dim decClassMarket As Decimal
                    Dim decAssetUnrealGainLoss As Decimal

                    ' Asset cost is cost base per unit times holding; market is the report-date
                    ' revaluation times holding. Example: 100 units at cost 2.50 revalued to 3.00
                    ' give cost 250.00, market 300.00, gain 50.00 and 20.0000 %.
                    decAssetCost = objFinancial.CostBasePerUnit * objFinancial(DateAsAt)
                    objRow("AssetCost") = Utilities.FormatAsLocalCurrency(decAssetCost, 2)
                    objRow("BlockCost") = Utilities.FormatAsLocalCurrency(BlockCost(objBlock, ArgEntity), 2)
                    objRow("ClassCost") = Utilities.FormatAsLocalCurrency(ClassCost(objFinancial.AssetClassNumber, ArgEntity), 2)
                    objRow("FullCost") = Utilities.FormatAsLocalCurrency(FullCost(ArgEntity), 2)

                    decAssetMarket = objFinancial.RevaluationCollection.GetRevaluation(DateAsAt).NewValue * objFinancial(DateAsAt)
                    objRow("AssetMarket") = Utilities.FormatAsLocalCurrency(decAssetMarket, 2)

                    ' Block and class market values are kept in locals for the percentage-of-total
                    ' columns further down.
                    decBlockMarket = BlockMarket(objBlock)
                    objRow("BlockMarket") = Utilities.FormatAsLocalCurrency(decBlockMarket, 2)

                    decClassMarket = ClassMarket(objFinancial.AssetClassNumber)
                    objRow("ClassMarket") = Utilities.FormatAsLocalCurrency(decClassMarket, 2)
                    objRow("FullMarket") = Utilities.FormatAsLocalCurrency(FullMarket(ArgEntity), 2)

                    decAssetUnrealGainLoss = (objFinancial.RevaluationCollection.GetRevaluation(DateAsAt).NewValue * objFinancial(DateAsAt)) - (objFinancial.CostBasePerUnit * objFinancial(DateAsAt))
                    objRow("AssetUnrealGainLoss") = Utilities.FormatAsLocalCurrency(decAssetUnrealGainLoss, 2)
                    objRow("BlockUnrealGainLoss") = Utilities.FormatAsLocalCurrency(BlockUnrealGainLoss(objBlock, ArgEntity), 2)
                    objRow("ClassUnrealGainLoss") = Utilities.FormatAsLocalCurrency(ClassUnrealGainLoss(objFinancial.AssetClassNumber, ArgEntity), 2)
                    ' The full unrealised figure is FullMarket minus FullCost. FullMarket skips
                    ' cash entries of the asset list, while FullCost has no cash case; both add
                    ' the cash asset when cash is included.
                    objRow("FullUnrealGainLoss") = Utilities.FormatAsLocalCurrency(FullMarket(ArgEntity) - FullCost(ArgEntity), 2)

                    ' Percentages guard against a zero divisor. A zero cost writes the literal
                    ' "0.0000%", with no space before the sign, unlike formatted values. A zero
                    ' full cost writes "n/a".
                    If decAssetCost <> 0 Then
                        objRow("AssetPctGainLoss") = Utilities.FormatNumber((decAssetUnrealGainLoss / decAssetCost) * 100, 4, True) & " %"
                    Else
                        objRow("AssetPctGainLoss") = "0.0000%"
                    End If
                    If BlockCost(objBlock, ArgEntity) <> 0 Then
                        objRow("BlockPctGainLoss") = Utilities.FormatNumber((BlockUnrealGainLoss(objBlock, ArgEntity) / BlockCost(objBlock, ArgEntity)) * 100, 4, True) & " %"
                    Else
                        objRow("BlockPctGainLoss") = "0.0000%"
                    End If

                    If ClassCost(objFinancial.AssetClassNumber, ArgEntity) <> 0 Then
                        objRow("ClassPctGainLoss") = Utilities.FormatNumber((ClassUnrealGainLoss(objFinancial.AssetClassNumber, ArgEntity) / ClassCost(objFinancial.AssetClassNumber, ArgEntity)) * 100, 4, True) & " %"
                    Else
                        objRow("ClassPctGainLoss") = "0.0000%"
                    End If

                    If FullCost(ArgEntity) <> 0 Then
                        objRow("FullPctGainLoss") = Utilities.FormatNumber(((FullMarket(ArgEntity) - FullCost(ArgEntity)) / FullCost(ArgEntity)) * 100, 4, True) & " %"
                    Else
                        objRow("FullPctGainLoss") = "n/a"
                    End If

                    ' Inside this block the local shadows the Shared field of the same name. The
                    ' Shared field is filled by FullFundValue itself.
                    Dim decFullFundValue As Decimal
                    decFullFundValue = FullFundValue(ArgEntity)

                    ' Shares of the total divide by FullFundValue, which covers the whole entity
                    ' rather than the selection, so a filtered report can show FullPctTotal below
                    ' 100 %. Example: a class market of 40,000 in a fund of 200,000 gives 20.0000
                    ' %.
                    objRow("AssetPctTotal") = Utilities.FormatNumber((decAssetMarket / decFullFundValue) * 100, 4, True) & " %"
                    objRow("BlockPctTotal") = Utilities.FormatNumber((decBlockMarket / decFullFundValue) * 100, 4, True) & " %"
                    objRow("ClassPctTotal") = Utilities.FormatNumber((decClassMarket / decFullFundValue) * 100, 4, True) & " %"
                    objRow("FullPctTotal") = Utilities.FormatNumber((FullMarket(ArgEntity) / FullFundValue(ArgEntity)) * 100, 4, True) & " %"

                End If

            Else    ' or if it is a PhysicalAsset

                ' A physical row counts the asset as a quantity of one. Its cost is the default
                ' property at the report date, and its market is the revaluation's NewValue taken
                ' whole, not a per-unit price. Block columns are never set for physical rows.
                Dim objPhysical As PhysicalAsset = CType(objAsset, PhysicalAsset)

                If objPhysical.IsMaster Then
                    objRow("AssetName") = objPhysical.ShortName
                    If ArgInclNotes = True Then
                        Try
                            ' the following code adds the Account's notes to the data
                            objRow("AssetName") = objRow("AssetName").ToString & ArgEntity.AccountCollection.GetAccount(objPhysical.AccountNumber).NoteToString
                        Catch ex As Exception
                            'Do nothing here.
                        End Try
                    End If
                Else
                    ' Non-masters, the improvements, are indented four spaces so they read as
                    ' nested under the master gathered just before them.
                    objRow("AssetName") = "    " & objPhysical.ShortName
                    If ArgInclNotes = True Then
                        Try
                            ' the following code adds the Account's notes to the data
                            objRow("AssetName") = objRow("AssetName").ToString & ArgEntity.AccountCollection.GetAccount(objPhysical.AccountNumber).NoteToString
                        Catch ex As Exception
                            'Do nothing here.
                        End Try
                    End If
                End If
                objRow("AssetCode") = ""

                objRow("AssetClassName") = ArgEntity.AssetClassCollection.GetByTypeNumber(objPhysical.AssetClassNumber).Name
                objRow("AssetClassNumber") = objPhysical.AssetClassNumber
                objRow("Descriptor") = ""
                objRow("AssetQty") = "1"
                ' ClassQty counts financial holdings in the same class as well as one per physical
                ' asset.
                objRow("ClassQty") = ClassQty(objPhysical.AssetClassNumber)
                objRow("AssetCostAvg") = Utilities.FormatAsLocalCurrency(objPhysical(DateAsAt), 2)

                objRow("AssetMarketAvg") = Utilities.FormatAsLocalCurrency(objPhysical.RevaluationCollection.GetRevaluation(DateAsAt).NewValue, 2)

                Dim decPhysCost, decPhysUnrealised, decPhysMarket, decClassMarket As Decimal

                decPhysCost = objPhysical(DateAsAt)
                objRow("AssetCost") = Utilities.FormatAsLocalCurrency(decPhysCost, 2)
                objRow("ClassCost") = Utilities.FormatAsLocalCurrency(ClassCost(objPhysical.AssetClassNumber, ArgEntity), 2)
                objRow("FullCost") = Utilities.FormatAsLocalCurrency(FullCost(ArgEntity), 2)
                decPhysMarket = objPhysical.RevaluationCollection.GetRevaluation(DateAsAt).NewValue
                objRow("AssetMarket") = Utilities.FormatAsLocalCurrency(decPhysMarket, 2)

                decClassMarket = ClassMarket(objPhysical.AssetClassNumber)

                objRow("ClassMarket") = Utilities.FormatAsLocalCurrency(decClassMarket, 2)
                objRow("FullMarket") = Utilities.FormatAsLocalCurrency(FullMarket(ArgEntity), 2)

                ' Example: cost 500,000 revalued to 560,000 gives an unrealised gain of 60,000 and
                ' 12.0000 %.
                decPhysUnrealised = objPhysical.RevaluationCollection.GetRevaluation(DateAsAt).NewValue - objPhysical(DateAsAt)

                objRow("AssetUnrealGainLoss") = Utilities.FormatAsLocalCurrency(decPhysUnrealised, 2)
                objRow("ClassUnrealGainLoss") = Utilities.FormatAsLocalCurrency(ClassUnrealGainLoss(objPhysical.AssetClassNumber, ArgEntity), 2)
                objRow("FullUnrealGainLoss") = Utilities.FormatAsLocalCurrency(FullMarket(ArgEntity) - FullCost(ArgEntity), 2)

                If decPhysCost <> 0 Then
                    objRow("AssetPctGainLoss") = Utilities.FormatNumber((decPhysUnrealised / decPhysCost) * 100, 4, True) & " %"
                Else
                    objRow("AssetPctGainLoss") = "0.0000%"
                End If

                If ClassCost(objPhysical.AssetClassNumber, ArgEntity) <> 0 Then
                    objRow("ClassPctGainLoss") = Utilities.FormatNumber((ClassUnrealGainLoss(objPhysical.AssetClassNumber, ArgEntity) / ClassCost(objPhysical.AssetClassNumber, ArgEntity)) * 100, 4, True) & " %"
                Else
                    objRow("ClassPctGainLoss") = "0.0000%"
                End If
                If FullCost(ArgEntity) <> 0 Then
                    objRow("FullPctGainLoss") = Utilities.FormatNumber(((FullMarket(ArgEntity) - FullCost(ArgEntity)) / FullCost(ArgEntity)) * 100, 4, True) & " %"
                Else
                    objRow("FullPctGainLoss") = "n/a"
                End If
                Dim decFullFundValue As Decimal = FullFundValue(ArgEntity)
                ' A zero fund value writes "n/a" for all three shares instead of dividing.
                If decFullFundValue <> 0 Then
                    objRow("AssetPctTotal") = Utilities.FormatNumber((decPhysMarket / decFullFundValue) * 100, 4, True) & " %"
                    objRow("ClassPctTotal") = Utilities.FormatNumber((decClassMarket / decFullFundValue) * 100, 4, True) & " %"
                    objRow("FullPctTotal") = Utilities.FormatNumber((FullMarket(ArgEntity) / decFullFundValue) * 100, 4, True) & " %"
                Else
                    objRow("AssetPctTotal") = "n/a"
                    objRow("ClassPctTotal") = "n/a"
                    objRow("FullPctTotal") = "n/a"
                End If
            End If

            ' AcceptChanges after each row marks the new row as unchanged.
            assetInfo.Tables(0).Rows.Add(objRow)
            assetInfo.AcceptChanges()

        Next

        FrmPrg.UpdateSetProgress("Sorting data...")

        ' Cash never gets an asset row in the loop above; bank account rows are appended here,
        ' after all asset rows.
        If ArgIncludeCash Then
            assetInfo = AddCashEntries(assetInfo, ArgInclNotes, ArgEntity)
        End If

        Return assetInfo

    End Function

#End Region

#Region " Private Methods "


    ''' <summary>
    ''' Orders the gathered assets so that financial assets with the same class number and code sit
    ''' together at the position of the first one met. Codes are compared trimmed and
    ''' case-insensitively. Physical assets keep their input order. Example: A (class 10, "XYZ"), P,
    ''' B (class 10, "xyz ") becomes A, B, P.
    ''' </summary>
    Private Shared Function GroupToFinancialBlocks(ByVal ArgCollection As ArrayList) As ArrayList
        ' Adds assets into FinancialBlockCollections and
        ' does not add physical assets. But returns the 
        ' collection containing both a Physical assets and
        ' a FinancialBlockCollection

        Dim FinancialBlocks As New ArrayList

        ' If asset is Physical, add to collection
        'If asset is Financial: 
        '       check to see if already in the collection to be returned, 
        '       if not then add all financial assets of same type and code to the collection

        For Each tmpAsset As Asset In ArgCollection
            ' Physical assets go straight through, so masters stay followed by their improvements.
            If TypeOf tmpAsset Is PhysicalAsset Then
                FinancialBlocks.Add(tmpAsset)
            Else

                ' Anything not physical is cast to FinancialBase.
                Dim FinancialBase As FinancialBase = CType(tmpAsset, FinancialBase)
                ' An asset already placed by an earlier member of its block is skipped. Otherwise
                ' the whole input is scanned for its block, and Contains keeps an asset listed
                ' twice in the input to one entry.
                If FinancialBlocks.Contains(FinancialBase) = False Then
                    For Each tmpAsset2 As Asset In ArgCollection
                        If TypeOf tmpAsset2 Is FinancialBase Then
                            If CType(tmpAsset2, FinancialBase).AssetClassNumber.Equals(FinancialBase.AssetClassNumber) And _
                            CType(tmpAsset2, FinancialBase).Code.Trim.ToUpper.Equals(FinancialBase.Code.Trim.ToUpper) And _
                            FinancialBlocks.Contains(tmpAsset2) = False Then
                                FinancialBlocks.Add(tmpAsset2)
                            End If
                        End If
                    Next
                End If
            End If
        Next

        Return FinancialBlocks

    End Function

    ''' <summary>
    ''' Sums the report-date holdings of the block's assets. The total is cached under class number
    ''' joined to code, so later calls for the same block skip the walk.
    ''' </summary>
    Private Shared Function BlockQty(ByVal ArgBlock As FinancialBlock) As Decimal

        If hshQtyOfBlocks.ContainsKey(ArgBlock.ClassNumber & ArgBlock.Code) = True Then Return CType(hshQtyOfBlocks(ArgBlock.ClassNumber & ArgBlock.Code), Decimal)

        Dim decBlockQty As Decimal = 0
        For Each objAsset As FinancialBase In ArgBlock.Assets
            decBlockQty += objAsset(DateAsAt)
        Next


        hshQtyOfBlocks.Add(ArgBlock.ClassNumber & ArgBlock.Code, decBlockQty)

        Return decBlockQty

    End Function

    ''' <summary>
    ''' Adds the holding of each financial asset in the class and one for each physical asset, over
    ''' ColAssetsInOrder only. Example: share lots of 100 and 50 plus one property in the same class
    ''' give 151.
    ''' </summary>
    Private Shared Function ClassQty(ByVal ArgClassNumber As String) As Decimal
        If hshQtyOfClasses.ContainsKey(ArgClassNumber) = True Then Return CType(hshQtyOfClasses(ArgClassNumber), Decimal)

        Dim decClassQty As Decimal = 0
        For Each objAsset As Asset In ColAssetsInOrder
            If objAsset.AssetClassNumber = ArgClassNumber Then
                If TypeOf objAsset Is FinancialBase Then
                    decClassQty += CType(objAsset, FinancialBase)(DateAsAt)
                Else
                    decClassQty += 1
                End If
            End If
        Next

        hshQtyOfClasses.Add(ArgClassNumber, decClassQty)

        Return decClassQty

    End Function

    ''' <summary>
    ''' Cash in a block is costed at its value at the entity's StartOfPeriod; other members at cost
    ''' base per unit times holding.
    ''' </summary>
    Private Shared Function BlockCost(ByVal ArgBlock As FinancialBlock, ByVal ArgEntity As Entity) As Decimal

        If hshCostsOfBlocks.ContainsKey(ArgBlock.ClassNumber & ArgBlock.Code) = True Then Return CType(hshCostsOfBlocks(ArgBlock.ClassNumber & ArgBlock.Code), Decimal)

        Dim decBlockCost As Decimal = 0
        For Each objAsset As FinancialBase In ArgBlock.Assets
            If TypeOf objAsset Is Cash Then
                decBlockCost += CType(objAsset, Cash)(ArgEntity.StartOfPeriod)
            Else
                decBlockCost += objAsset.CostBasePerUnit * objAsset(DateAsAt)
            End If
        Next

        hshCostsOfBlocks.Add(ArgBlock.ClassNumber & ArgBlock.Code, decBlockCost)

        Return decBlockCost

    End Function

    ''' <summary>
    ''' Class cost over the selected assets. Cash is taken at its StartOfPeriod value and other
    ''' financial assets at cost base times holding. Physical assets use their default property
    ''' value at the report date.
    ''' </summary>
    Private Shared Function ClassCost(ByVal ArgClassNumber As String, ByVal ArgEntity As Entity) As Decimal

        If hshCostsOfClasses.ContainsKey(ArgClassNumber) = True Then Return CType(hshCostsOfClasses(ArgClassNumber), Decimal)

        Dim decClassCost As Decimal = 0
        For Each objAsset As Asset In ColAssetsInOrder
            If objAsset.AssetClassNumber = ArgClassNumber Then
                If TypeOf objAsset Is FinancialBase Then
                    Dim FinancialBase As FinancialBase = CType(objAsset, FinancialBase)
                    If TypeOf objAsset Is Cash Then
                        decClassCost += CType(objAsset, Cash)(ArgEntity.StartOfPeriod)
                    Else
                        decClassCost += FinancialBase.CostBasePerUnit * FinancialBase(DateAsAt)
                    End If
                Else
                    Dim PhysicalAsset As PhysicalAsset = CType(objAsset, PhysicalAsset)
                    decClassCost += PhysicalAsset(DateAsAt)
                End If
            End If
        Next

        hshCostsOfClasses.Add(ArgClassNumber, decClassCost)

        Return decClassCost

    End Function

    ''' <summary>
    ''' Block market value: cash at its value on the report date, other members at the report-date
    ''' revaluation times holding.
    ''' </summary>
    Private Shared Function BlockMarket(ByVal ArgBlock As FinancialBlock) As Decimal

        If hshMarketValuesOfBlocks.ContainsKey(ArgBlock.ClassNumber & ArgBlock.Code) = True Then Return CType(hshMarketValuesOfBlocks(ArgBlock.ClassNumber & ArgBlock.Code), Decimal)

        Dim decBlockMarketValue As Decimal = 0
        For Each objAsset As FinancialBase In ArgBlock.Assets
            If TypeOf objAsset Is Cash Then
                decBlockMarketValue += CType(objAsset, Cash)(DateAsAt)
            Else
                decBlockMarketValue += objAsset.RevaluationCollection.GetRevaluation(DateAsAt).NewValue * objAsset(DateAsAt)
            End If
        Next

        hshMarketValuesOfBlocks.Add(ArgBlock.ClassNumber & ArgBlock.Code, decBlockMarketValue)

        Return decBlockMarketValue

    End Function

    ''' <summary>
    ''' Class market over the selected assets. Physical assets add their revaluation's NewValue
    ''' once, and financial ones multiply it by holding. Cash adds its value at the report date.
    ''' </summary>
    Private Shared Function ClassMarket(ByVal ArgClassNumber As String) As Decimal

        If hshMarketValuesOfClasses.ContainsKey(ArgClassNumber) = True Then Return CType(hshMarketValuesOfClasses(ArgClassNumber), Decimal)

        Dim decClassMarketValue As Decimal = 0
        For Each objAsset As Asset In ColAssetsInOrder
            If objAsset.AssetClassNumber = ArgClassNumber Then
                If TypeOf objAsset Is FinancialBase Then
                    Dim FinancialBase As FinancialBase = CType(objAsset, FinancialBase)
                    If TypeOf objAsset Is Cash Then
                        decClassMarketValue += CType(objAsset, Cash)(DateAsAt)
                    Else
                        decClassMarketValue += FinancialBase.RevaluationCollection.GetRevaluation(DateAsAt).NewValue * FinancialBase(DateAsAt)
                    End If
                Else
                    Dim PhysicalAsset As PhysicalAsset = CType(objAsset, PhysicalAsset)
                    decClassMarketValue += PhysicalAsset.RevaluationCollection.GetRevaluation(DateAsAt).NewValue
                End If
            End If
        Next

        hshMarketValuesOfClasses.Add(ArgClassNumber, decClassMarketValue)

        Return decClassMarketValue

    End Function

    ''' <summary>
    ''' Market minus cost for each block member, so the result equals BlockMarket less BlockCost.
    ''' Cash contributes its change from StartOfPeriod to the report date. Example: cash of 1,200 at
    ''' the date and 1,000 at period start adds 200.
    ''' </summary>
    Private Shared Function BlockUnrealGainLoss(ByVal ArgBlock As FinancialBlock, ByVal ArgEntity As Entity) As Decimal

        If hshUnrealizedGainsOfBlocks.ContainsKey(ArgBlock.ClassNumber & ArgBlock.Code) = True Then Return CType(hshUnrealizedGainsOfBlocks(ArgBlock.ClassNumber & ArgBlock.Code), Decimal)

        Dim decBlockUnrealGainLoss As Decimal = 0
        For Each objAsset As FinancialBase In ArgBlock.Assets
            If TypeOf objAsset Is Cash Then
                decBlockUnrealGainLoss += CType(objAsset, Cash)(DateAsAt) - CType(objAsset, Cash)(ArgEntity.StartOfPeriod)
            Else
                decBlockUnrealGainLoss += (objAsset.RevaluationCollection.GetRevaluation(DateAsAt).NewValue * objAsset(DateAsAt)) - (objAsset.CostBasePerUnit * objAsset(DateAsAt))
            End If
        Next

        hshUnrealizedGainsOfBlocks.Add(ArgBlock.ClassNumber & ArgBlock.Code, decBlockUnrealGainLoss)

        Return decBlockUnrealGainLoss

    End Function

    ''' <summary>
    ''' Uses the same per-asset differences as the block version, summed over the selected assets of
    ''' the class. Physical assets contribute NewValue less their cost at the report date.
    ''' </summary>
    Private Shared Function ClassUnrealGainLoss(ByVal ArgClassNumber As String, ByVal ArgEntity As Entity) As Decimal
        If hshUnrealizedGainsOfClasses.ContainsKey(ArgClassNumber) = True Then Return CType(hshUnrealizedGainsOfClasses(ArgClassNumber), Decimal)

        Dim decClassUnrealGainLoss As Decimal = 0

        For Each objAsset As Asset In ColAssetsInOrder
            If objAsset.AssetClassNumber = ArgClassNumber Then
                If TypeOf objAsset Is FinancialBase Then
                    Dim FinancialBase As FinancialBase = CType(objAsset, FinancialBase)
                    If TypeOf FinancialBase Is Cash Then
                        decClassUnrealGainLoss += CType(FinancialBase, Cash)(DateAsAt) - CType(FinancialBase, Cash)(ArgEntity.StartOfPeriod)
                    Else
                        decClassUnrealGainLoss += (FinancialBase.RevaluationCollection.GetRevaluation(DateAsAt).NewValue * FinancialBase(DateAsAt)) - _
                        (FinancialBase.CostBasePerUnit * FinancialBase(DateAsAt))
                    End If
                Else
                    Dim PhysicalAsset As PhysicalAsset = CType(objAsset, PhysicalAsset)
                    decClassUnrealGainLoss += (PhysicalAsset.RevaluationCollection.GetRevaluation(DateAsAt).NewValue - PhysicalAsset(DateAsAt))
                End If
            End If
        Next

        hshUnrealizedGainsOfClasses.Add(ArgClassNumber, decClassUnrealGainLoss)

        Return decClassUnrealGainLoss

    End Function

    ''' <summary>
    ''' Total cost of the selected assets. Every financial entry, cash included, is taken at cost
    ''' base times holding, and physical assets at their report-date cost. When cash is included,
    ''' the cash asset fetched by its fixed id adds its report-date value. The result is stored in
    ''' decFullCost for later calls.
    ''' </summary>
    Private Shared Function FullCost(ByVal ArgEntity As Entity) As Decimal

        If decFullCost <> 0 Then Return decFullCost

        Dim decTotalCost As Decimal = 0
        For Each objAsset As Asset In ColAssetsInOrder
            If TypeOf objAsset Is FinancialBase Then
                decTotalCost += (CType(objAsset, FinancialBase).CostBasePerUnit * CType(objAsset, FinancialBase)(DateAsAt))
            Else
                decTotalCost += CType(objAsset, PhysicalAsset)(DateAsAt)
            End If

        Next

        If BlnIncludeCash = True Then
            decTotalCost += CType(ArgEntity.AssetCollection.GetObjectById("AST00001"), Cash)(DateAsAt)
        End If

        decFullCost = decTotalCost
        Return decTotalCost

    End Function

    ''' <summary>
    ''' Total market of the selected assets. Cash entries in the list are skipped, and the cash
    ''' asset's report-date value is added once when cash is included. The result is stored in
    ''' decFullMarketValue.
    ''' </summary>
    Private Shared Function FullMarket(ByVal ArgEntity As Entity) As Decimal

        If decFullMarketValue <> 0 Then Return decFullMarketValue

        Dim decFullMarket As Decimal = 0
        For Each objAsset As Asset In ColAssetsInOrder
            If TypeOf objAsset Is FinancialBase Then
                ' Cash in the list adds nothing here; it is counted only through the fixed-id
                ' asset below.
                If TypeOf objAsset Is Cash Then
                Else
                    decFullMarket += (CType(objAsset, FinancialBase).RevaluationCollection.GetRevaluation(DateAsAt).NewValue * CType(objAsset, FinancialBase)(DateAsAt))
                End If
            Else
                decFullMarket += CType(objAsset, PhysicalAsset).RevaluationCollection.GetRevaluation(DateAsAt).NewValue
            End If
        Next

        If BlnIncludeCash = True Then
            decFullMarket += CType(ArgEntity.AssetCollection.GetObjectById("AST00001"), Cash)(DateAsAt)
        End If

        decFullMarketValue = decFullMarket
        Return decFullMarket

    End Function

    ''' <summary>
    ''' Fund value over every asset of the entity, not just the selection, skipping assets whose
    ''' Status at the report date is Sold. It is the divisor for every percentage-of-total column,
    ''' and is stored in the Shared decFullFundValue.
    ''' </summary>
    Private Shared Function FullFundValue(ByVal ArgEntity As Entity) As Decimal

        If decFullFundValue <> 0 Then Return decFullFundValue

        Dim decFullFund As Decimal = 0
        For Each objAsset As Asset In ArgEntity.AssetCollection.Items
            If objAsset.Status(DateAsAt) <> AssetStatus.Sold Then
                If TypeOf objAsset Is FinancialBase Then
                    ' Cash counts only when cash is included; other financial assets always pass
                    ' this test.
                    If (TypeOf objAsset Is Cash AndAlso BlnIncludeCash) OrElse Not TypeOf objAsset Is Cash Then
                        Dim objFinBase As FinancialBase = CType(objAsset, FinancialBase)
                        ' A standard asset counts from its purchase date. A derivative counts from
                        ' the date taken or written, and only with the Take action. Any other
                        ' financial type adds nothing.
                        If TypeOf objAsset Is FinancialStandard Then
                            Dim dtAssetHistorical As Date = CType(objAsset, FinancialStandard).PurchaseDate
                            If dtAssetHistorical <= DateAsAt Then
                                If TypeOf objAsset Is Cash Then
                                    decFullFund += CType(objAsset, Cash)(DateAsAt)
                                Else
                                    decFullFund += (objFinBase.RevaluationCollection.GetRevaluation(DateAsAt).NewValue * objFinBase(DateAsAt))
                                End If
                            End If
                        ElseIf TypeOf objAsset Is FinancialDerivative AndAlso CType(objAsset, FinancialDerivative).DerivativeAction = DerivativeAction.Take Then
                            Dim dtAssetHistorical As Date = CType(objAsset, FinancialDerivative).DateTakenOrWritten
                            If dtAssetHistorical <= DateAsAt Then
                                If TypeOf objAsset Is Cash Then
                                    decFullFund += CType(objAsset, Cash)(DateAsAt)
                                Else
                                    decFullFund += (objFinBase.RevaluationCollection.GetRevaluation(DateAsAt).NewValue * objFinBase(DateAsAt))
                                End If
                            End If
                        End If
                    End If
                Else
                    Dim objPhysBase As PhysicalAsset = CType(objAsset, PhysicalAsset)
                    ' A physical asset adds its revaluation's NewValue while held, meaning
                    ' acquired by the report date and not sold by it.
                    If objPhysBase.SaleDate = Nothing OrElse objPhysBase.SaleDate > DateAsAt Then
                        If objPhysBase.AcquisitionDate <= DateAsAt Then
                            decFullFund += objPhysBase.RevaluationCollection.GetRevaluation(DateAsAt).NewValue
                        End If
                    End If
                End If
            End If
        Next

        decFullFundValue = decFullFund
        Return decFullFund

    End Function

    ''' <summary>
    ''' Appends one row per active bank account to the given set and returns that same set. Account
    ''' columns come from the account's default property at the report date and show no gain. Block
    ''' and class columns show the cash asset's value from GetValueOn at that date, and stay unset
    ''' when it returns Nothing.
    ''' </summary>
    Private Shared Function AddCashEntries(ByVal ArgDataSet As AssetSummarySet, ByVal ArgInclNotes As Boolean, ByVal ArgEntity As Entity) As AssetSummarySet

        ' The cash asset is read by the same fixed id that FullCost and FullMarket use.
        Dim objCash As Cash = CType(ArgEntity.AssetCollection.GetObjectById("AST00001"), Cash)

        For Each objAcc As BankAccount In ArgEntity.BankAccountCollection.Items
            If objAcc.IsActive Then

                Dim objRow As DataRow = ArgDataSet.Tables("AssetTable").NewRow

                objRow("AssetName") = objAcc.FinancialInstitution & "  " & objAcc.Name

                If ArgInclNotes = True Then
                    Try
                        ' the following code adds the Account's notes to the data
                        objRow("AssetName") = objRow("AssetName").ToString & ArgEntity.AccountCollection.GetAccount(objAcc.GLAccountNumber).NoteToString
                    Catch ex As Exception
                        'Do nothing here.
                    End Try
                End If
                ' Cash rows use a fixed code and class name, class number "000", and "n/a" in the
                ' quantity columns.
                objRow("AssetCode") = "Cash"

                objRow("AssetClassName") = "Cash"
                objRow("AssetClassNumber") = "000"
                objRow("Descriptor") = "Bank Accounts (all information as at: " & Utilities.FormatDateAsString(DateAsAt) & ")"
                objRow("AssetQty") = "n/a"
                objRow("BlockQty") = "n/a"
                objRow("ClassQty") = "n/a"
                objRow("AssetCostAvg") = Utilities.FormatAsLocalCurrency(objAcc(DateAsAt), 2)
                objRow("BlockCostAvg") = ""
                objRow("FullCostAvg") = ""
                objRow("AssetMarketAvg") = Utilities.FormatAsLocalCurrency(objAcc(DateAsAt), 2)
                objRow("BlockMarketAvg") = ""
                objRow("AssetCost") = Utilities.FormatAsLocalCurrency(objAcc(DateAsAt), 2)

                If objCash.GetValueOn(DateAsAt) IsNot Nothing Then
                    objRow("BlockCost") = Utilities.FormatAsLocalCurrency(objCash.GetValueOn(DateAsAt).NewValue, 2)
                    objRow("ClassCost") = Utilities.FormatAsLocalCurrency(objCash.GetValueOn(DateAsAt).NewValue, 2)
                End If

                ' FullCost and FullMarket normally come from the values cached while building the
                ' asset rows; a zero total is recomputed.
                objRow("FullCost") = Utilities.FormatAsLocalCurrency(FullCost(ArgEntity), 2)

                objRow("AssetMarket") = Utilities.FormatAsLocalCurrency(objAcc(DateAsAt), 2)
                If objCash.GetValueOn(DateAsAt) IsNot Nothing Then
                    objRow("BlockMarket") = Utilities.FormatAsLocalCurrency(objCash.GetValueOn(DateAsAt).NewValue, 2)
                    objRow("ClassMarket") = Utilities.FormatAsLocalCurrency(objCash.GetValueOn(DateAsAt).NewValue, 2)
                End If

                objRow("FullMarket") = Utilities.FormatAsLocalCurrency(FullMarket(ArgEntity), 2)
                objRow("AssetUnrealGainLoss") = Utilities.FormatAsLocalCurrency(0D, 2)
                objRow("BlockUnrealGainLoss") = Utilities.FormatAsLocalCurrency(0D, 2)
                objRow("ClassUnrealGainLoss") = Utilities.FormatAsLocalCurrency(0D, 2)
                objRow("FullUnrealGainLoss") = Utilities.FormatAsLocalCurrency(FullMarket(ArgEntity) - FullCost(ArgEntity), 2)
                objRow("AssetPctGainLoss") = "0.0000%"
                objRow("BlockPctGainLoss") = "0.0000%"
                objRow("ClassPctGainLoss") = "0.0000%"

                ' Zero divisors write "NA" in these rows, where asset rows write "n/a".
                Dim decFullCost As Decimal = FullCost(ArgEntity)
                If decFullCost <> 0 Then
                    objRow("FullPctGainLoss") = Utilities.FormatNumber(((FullMarket(ArgEntity) - FullCost(ArgEntity)) / FullCost(ArgEntity)) * 100, 4, True) & " %"
                Else
                    objRow("FullPctGainLoss") = "NA"
                End If

                Dim decFullFundValue As Decimal = FullFundValue(ArgEntity)
                If decFullFundValue <> 0 Then
                    objRow("AssetPctTotal") = Utilities.FormatNumber((objAcc(DateAsAt) / decFullFundValue) * 100, 4, True) & " %"
                    objRow("FullPctTotal") = Utilities.FormatNumber((FullMarket(ArgEntity) / decFullFundValue) * 100, 4, True) & " %"
                Else
                    objRow("AssetPctTotal") = "NA"
                    objRow("FullPctTotal") = "NA"
                End If

                ' The block and class shares use the cash asset's total, so every bank row shows
                ' the same values in these columns.
                If objCash.GetValueOn(DateAsAt) IsNot Nothing Then
                    If decFullFundValue <> 0 Then
                        objRow("BlockPctTotal") = Utilities.FormatNumber((objCash.GetValueOn(DateAsAt).NewValue / decFullFundValue) * 100, 4, True) & " %"
                        objRow("ClassPctTotal") = Utilities.FormatNumber((objCash.GetValueOn(DateAsAt).NewValue / decFullFundValue) * 100, 4, True) & " %"
                    Else
                        objRow("BlockPctTotal") = "NA"
                        objRow("ClassPctTotal") = "NA"
                    End If
                End If


                ArgDataSet.Tables(0).Rows.Add(objRow)
            End If
        Next
        ' AcceptChanges runs once, after all cash rows are added.
        ArgDataSet.AcceptChanges()
        Return ArgDataSet
    End Function
#End Region

End Class
