''' <summary>
''' Builds the performance dataset in one pass. Every working field is Shared and is overwritten at
''' the start of each CreateDataSet call, so the Public total functions below only return figures
''' for the report currently being built.
''' </summary>
Public Class AssetPerformanceInfo

#Region " Member Variables "
    Private Shared DateStartReport As Date
    Private Shared DateEndReport As Date
    Private Shared ColAssetsInOrder As ArrayList
    Private Shared BlnIncludeCash As Boolean
    Private Shared BlnIncludeDepreciation As Boolean
    Private Shared hshQtyOwnedInBlocks As Hashtable
    Private Shared hshQtyOwnedInClass As Hashtable
    Private Shared hshCostPerUnitInBlocks As Hashtable
    Private Shared hshCostTotalOfBlocks As Hashtable
    Private Shared hshCostTotalsOfClasses As Hashtable
    Private Shared hshMarketStartOfBlocks As Hashtable
    Private Shared hshMarketEndOfBlocks As Hashtable
    Private Shared hshMarketStartForClasses As Hashtable
    Private Shared hshMarketEndForClasses As Hashtable
    Private Shared hshEntityRevenue As Hashtable
    Private Shared hshEntityExpense As Hashtable
    Private Shared hshBlockRevenue As Hashtable
    Private Shared hshBlockExpense As Hashtable
    Private Shared hshAssetClassRevenue As Hashtable
    Private Shared hshAssetClassExpense As Hashtable
    Private Shared hshFinancialBlock As Hashtable
    Private Shared hshFinancialBlockUnits As Hashtable

#End Region

    ''' <summary>
    ''' Creates the dataset for the given parameters
    ''' </summary>
    ''' <param name="ArgAssetTypeCode">Either ALL, PHY or FIN</param>
    ''' <param name="ArgAssetClassCode">Either "ALL" or an AssetClassNumber</param>
    ''' <param name="ArgIncludeCash">Whether to include cash or not</param>
    ''' <param name="ArgDateStartReport">Starting Date</param>
    ''' <param name="ArgDateEndReport">Ending Date</param>
    ''' <param name="ArgRef">A Progress Bar form</param>
    ''' <param name="ArgInclNotes">Whether to include notes in the assetname or not</param>
    ''' <param name="ArgInclDepreciation">Whether to include depreciation in the earnings or not</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function CreateDataSet( _
     ByVal ArgAssetTypeCode As String, _
     ByVal ArgAssetClassCode As String, _
     ByVal ArgIncludeCash As Boolean,
     ByVal ArgDateStartReport As Date, _
     ByVal ArgDateEndReport As Date, _
     ByRef ArgRef As FrmReportProgress, _
     ByVal ArgInclNotes As Boolean, _
     ByVal ArgInclDepreciation As Boolean,
     ByVal ArgEntity As Entity _
     ) As AssetPerformanceSet

        'Initialise hashtables used in generation of some data rows
        hshQtyOwnedInBlocks = New Hashtable
        ' Every cache is replaced on each call. The cached totals are keyed only by class number
        ' and block code, not by dates or entity, so a kept table would return figures from a
        ' previous report.
        hshQtyOwnedInClass = New Hashtable
        hshCostPerUnitInBlocks = New Hashtable
        hshCostTotalOfBlocks = New Hashtable
        hshCostTotalsOfClasses = New Hashtable
        hshMarketStartOfBlocks = New Hashtable
        hshMarketEndOfBlocks = New Hashtable
        hshMarketStartForClasses = New Hashtable
        hshMarketEndForClasses = New Hashtable
        hshEntityRevenue = New Hashtable
        hshEntityExpense = New Hashtable
        hshBlockRevenue = New Hashtable
        hshBlockExpense = New Hashtable
        hshAssetClassRevenue = New Hashtable
        hshAssetClassExpense = New Hashtable
        hshFinancialBlock = New Hashtable
        hshFinancialBlockUnits = New Hashtable

        DateStartReport = ArgDateStartReport
        DateEndReport = ArgDateEndReport
        BlnIncludeCash = ArgIncludeCash
        BlnIncludeDepreciation = ArgInclDepreciation

        'This collection will contain one of each asset to be represented in the list
        'It will be grouped into financial blocks
        Dim ColKeys As ArrayList
        'This collection will contain all of the Assets
        Dim ColAssets As New ArrayList()

        'Get the revenue and expense hashtables
        hshEntityRevenue = AssetAnalysis.GetTotalRevenue(ArgDateStartReport, ArgDateEndReport, Nothing, True)
        hshEntityExpense = AssetAnalysis.GetTotalExpenses(ArgDateStartReport, ArgDateEndReport, Nothing, True)

        'Iterate through assets only of a specific class
        Select Case ArgAssetTypeCode.ToUpper.Trim
            ' A type code other than ALL, FIN or PHY leaves the list empty, so only cash rows can
            ' appear.
            Case "ALL"
                For Each Asset As Asset In ArgEntity.AssetCollection.Items
                    If TypeOf Asset Is FinancialBase Then
                        If TypeOf Asset Is Cash Then
                        Else
                            If TypeOf Asset Is FinancialStandard Then
                                ' A standard holding is listed only if it was bought by the end
                                ' date and its quantity on the end date is not zero. Cash is never
                                ' added here; bank cash rows come only from InsertCashInformation.
                                If CType(Asset, FinancialStandard).PurchaseDate <= ArgDateEndReport AndAlso CType(Asset, FinancialBase).NumberOfUnitsOwned(ArgDateEndReport) <> 0 Then
                                    ColAssets.Add(Asset)
                                End If
                            ElseIf TypeOf Asset Is FinancialDerivative Then
                                ' Only derivatives with DerivativeAction.Take are listed, and only
                                ' if taken by the end date with a non-zero quantity on the end
                                ' date.
                                If CType(Asset, FinancialDerivative).DateTakenOrWritten <= ArgDateEndReport AndAlso CType(Asset, FinancialBase).NumberOfUnitsOwned(ArgDateEndReport) <> 0 AndAlso CType(Asset, FinancialDerivative).DerivativeAction = DerivativeAction.Take Then
                                    ColAssets.Add(Asset)
                                End If
                            End If
                        End If
                    Else
                        ' A physical asset counts as held if it was acquired by the end date and
                        ' either has no sale date (the default Date) or was sold after the end
                        ' date. Only masters are added directly, and their improvements held on
                        ' the end date follow. Non-master assets are reached only through their
                        ' master, so they are not added twice.
                        If CType(Asset, PhysicalAsset).AcquisitionDate <= ArgDateEndReport And (CType(Asset, PhysicalAsset).SaleDate = Nothing OrElse CType(Asset, PhysicalAsset).SaleDate > ArgDateEndReport) Then
                            If CType(Asset, PhysicalAsset).IsMaster Then
                                ColAssets.Add(Asset)
                                For Each AssetImp As PhysicalAsset In CType(Asset, PhysicalAsset).AllImprovements
                                    If (AssetImp.AcquisitionDate <= ArgDateEndReport AndAlso (AssetImp.SaleDate = Nothing OrElse AssetImp.SaleDate > ArgDateEndReport)) Then
                                        ColAssets.Add(AssetImp)
                                    End If
                                Next
                            End If
                        ElseIf CType(Asset, PhysicalAsset).IsMaster Then
                            ' When the master itself is no longer held, its improvements that are
                            ' still held are listed without a master row.
                            For Each AssetImp As PhysicalAsset In CType(Asset, PhysicalAsset).AllImprovements
                                If (AssetImp.AcquisitionDate <= ArgDateEndReport AndAlso (AssetImp.SaleDate = Nothing OrElse AssetImp.SaleDate > ArgDateEndReport)) Then
                                    ColAssets.Add(AssetImp)
                                End If
                            Next
                        End If
                    End If
                Next
            Case "FIN"
                Dim strFinancialClass As String = ArgAssetClassCode.Trim.ToUpper
                If strFinancialClass = "ALL" Then
                    For Each Asset As Asset In ArgEntity.AssetCollection.Items
                        If TypeOf Asset Is FinancialBase Then
                            If TypeOf Asset Is Cash Then
                            Else
                                If TypeOf Asset Is FinancialStandard Then
                                    If CType(Asset, FinancialStandard).PurchaseDate <= ArgDateEndReport AndAlso CType(Asset, FinancialBase).NumberOfUnitsOwned(ArgDateEndReport) <> 0 Then
                                        ColAssets.Add(Asset)
                                    End If
                                ElseIf TypeOf Asset Is FinancialDerivative Then
                                    If CType(Asset, FinancialDerivative).DateTakenOrWritten <= ArgDateEndReport AndAlso CType(Asset, FinancialBase).NumberOfUnitsOwned(ArgDateEndReport) <> 0 AndAlso CType(Asset, FinancialDerivative).DerivativeAction = DerivativeAction.Take Then
                                        ColAssets.Add(Asset)
                                    End If
                                End If
                            End If
                        End If
                    Next
                Else
                    Dim AssetClassNumber As String = ArgAssetClassCode
                    For Each Asset As Asset In ArgEntity.AssetCollection.Items
                        ' The class code is compared exactly as passed, without the trimming and
                        ' case folding used for the "ALL" test.
                        If Asset.AssetClassNumber = AssetClassNumber Then
                            If TypeOf Asset Is FinancialBase Then
                                If TypeOf Asset Is Cash Then
                                Else
                                    If TypeOf Asset Is FinancialStandard Then
                                        If CType(Asset, FinancialStandard).PurchaseDate <= ArgDateEndReport AndAlso CType(Asset, FinancialBase).NumberOfUnitsOwned(ArgDateEndReport) <> 0 Then
                                            ColAssets.Add(Asset)
                                        End If
                                    ElseIf TypeOf Asset Is FinancialDerivative Then
                                        If CType(Asset, FinancialDerivative).DateTakenOrWritten <= ArgDateEndReport AndAlso CType(Asset, FinancialBase).NumberOfUnitsOwned(ArgDateEndReport) <> 0 AndAlso CType(Asset, FinancialDerivative).DerivativeAction = DerivativeAction.Take Then
                                            ColAssets.Add(Asset)
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next
                End If
            Case "PHY"
                Dim strPhysicalClass As String = ArgAssetClassCode.Trim.ToUpper
                If strPhysicalClass = "ALL" Then
                    For Each Asset As Asset In ArgEntity.AssetCollection.Items
                        If TypeOf Asset Is PhysicalAsset Then
                            If CType(Asset, PhysicalAsset).AcquisitionDate <= ArgDateEndReport And (CType(Asset, PhysicalAsset).SaleDate = Nothing OrElse CType(Asset, PhysicalAsset).SaleDate > ArgDateEndReport) Then
                                If CType(Asset, PhysicalAsset).IsMaster Then
                                    ColAssets.Add(Asset)
                                    For Each AssetImp As PhysicalAsset In CType(Asset, PhysicalAsset).AllImprovements
                                        If (AssetImp.AcquisitionDate <= ArgDateEndReport AndAlso (AssetImp.SaleDate = Nothing OrElse AssetImp.SaleDate > ArgDateEndReport)) Then
                                            ColAssets.Add(AssetImp)
                                        End If
                                    Next
                                End If
                            ElseIf CType(Asset, PhysicalAsset).IsMaster Then
                                For Each AssetImp As PhysicalAsset In CType(Asset, PhysicalAsset).AllImprovements
                                    If (AssetImp.AcquisitionDate <= ArgDateEndReport AndAlso (AssetImp.SaleDate = Nothing OrElse AssetImp.SaleDate > ArgDateEndReport)) Then
                                        ColAssets.Add(AssetImp)
                                    End If
                                Next
                            End If
                        End If
                    Next
                Else
                    For Each Asset As Asset In ArgEntity.AssetCollection.Items
                        If Asset.AssetClassNumber.Equals(ArgAssetClassCode) Then
                            If TypeOf Asset Is PhysicalAsset Then
                                If CType(Asset, PhysicalAsset).AcquisitionDate <= ArgDateEndReport And (CType(Asset, PhysicalAsset).SaleDate = Nothing OrElse CType(Asset, PhysicalAsset).SaleDate > ArgDateEndReport) Then
                                    If CType(Asset, PhysicalAsset).IsMaster Then
                                        ColAssets.Add(Asset)
                                        For Each AssetImp As PhysicalAsset In CType(Asset, PhysicalAsset).AllImprovements
                                            If (AssetImp.AcquisitionDate <= ArgDateEndReport AndAlso (AssetImp.SaleDate = Nothing OrElse AssetImp.SaleDate > ArgDateEndReport)) Then
                                                ColAssets.Add(AssetImp)
                                            End If
                                        Next
                                    End If
                                ElseIf CType(Asset, PhysicalAsset).IsMaster Then
                                    For Each AssetImp As PhysicalAsset In CType(Asset, PhysicalAsset).AllImprovements
                                        If (AssetImp.AcquisitionDate <= ArgDateEndReport AndAlso (AssetImp.SaleDate = Nothing OrElse AssetImp.SaleDate > ArgDateEndReport)) Then
                                            ColAssets.Add(AssetImp)
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    Next
                End If
        End Select

        'Initialize empty data set
        Dim DSet As New AssetPerformanceSet()
        'Create new data row
        Dim DRow As DataRow

        ColKeys = GroupToFinancialBlocks(ColAssets)
        ColAssetsInOrder = New ArrayList()
        ' ColAssetsInOrder must be filled before the full totals below and before any class helper
        ' runs, because all of them iterate over it.
        ColAssetsInOrder.AddRange(CType(ColKeys, System.Collections.ICollection))

        'Get the full total of ...
        Dim CostTotalFullValue As Decimal = CostFull(ArgEntity)
        Dim MktStartTotalFullValue As Decimal = MarketStartFull(ArgEntity)
        ' The full totals are computed once and are the same on every row.
        Dim MktEndTotalFullValue As Decimal = MarketEndFull(ArgEntity)
        Dim IncomeTotalFullValue As Decimal = RevenueFull(ArgEntity)
        Dim ExpenseTotalFullValue As Decimal = ExpenseFull(ArgEntity)

        ArgRef.UpdateSetMaxValue(ColKeys.Count + 4)

        'General Information
        For Each Asset As Asset In ColKeys
            ' The filters above never list a Cash asset, so every key reaching this point gets a
            ' row.
            If Not TypeOf Asset Is Cash Then
                ArgRef.UpdateSetProgress(Asset.ToString())
                ' You need to fill up this data row and insert it into the data set
                DRow = DSet.Tables(0).NewRow()

                If TypeOf Asset Is FinancialBase Then
                    Dim ABase As FinancialBase = CType(Asset, FinancialBase)
                    DRow("AssetName") = CType(ABase, Asset).ToString
                    If ArgInclNotes = True Then
                        ' If the notes lookup fails, the name is kept without notes.
                        Try
                            DRow("AssetName") = DRow("AssetName").ToString & ArgEntity.AccountCollection.GetAccount(CType(Asset, FinancialBase).AccountNumber).NoteToString
                        Catch
                        End Try
                    End If
                    DRow("AssetCode") = ABase.Code
                    ' The class name is read from the entity's class collection by class number.
                    DRow("AssetClassName") = ArgEntity.AssetClassCollection.GetByTypeNumber(ABase.AssetClassNumber).Name
                    DRow("AssetClassNumber") = ABase.AssetClassNumber

                    Dim strNumberToEndDate As String = Utilities.FormatDateAsString(ABase.RevaluationCollection.MostRecent.RevaluationDate)

                    DRow("BlockDescriptor") = ABase.ShortName & " (" & ABase.Code & ")"

                    'Quantity Asset
                    DRow("QtyOwnedAsset") = ABase.NumberOfUnitsOwned(DateEndReport)

                    'Quantity Block
                    Dim qtyOwned As Decimal
                    Dim blk As FinancialBlock
                    ' Blocks and their unit counts are keyed by class number and code joined
                    ' together, for example class "01" and code "ABC" give "01ABC". Each block is
                    ' built and summed once, even though every member produces its own row.
                    If hshFinancialBlock.ContainsKey(ABase.AssetClassNumber & ABase.Code) Then
                        blk = CType(hshFinancialBlock.Item(ABase.AssetClassNumber & ABase.Code), FinancialBlock)
                    Else
                        blk = FinancialAssetHelper.FinancialBlock(ABase.AssetClassNumber, ABase.Code, DateEndReport, Nothing)
                        hshFinancialBlock.Add(ABase.AssetClassNumber & ABase.Code, blk)
                    End If

                    qtyOwned = 0
                    ' Block units are the sum of every member's quantity on the end date.
                    If hshFinancialBlockUnits.ContainsKey(ABase.AssetClassNumber & ABase.Code) Then
                        qtyOwned = CDec(hshFinancialBlockUnits.Item(ABase.AssetClassNumber & ABase.Code))
                    Else
                        For Each BlockAsset As FinancialBase In blk.Assets
                            qtyOwned += BlockAsset.NumberOfUnitsOwned(DateEndReport)
                        Next
                        hshFinancialBlockUnits.Add(ABase.AssetClassNumber & ABase.Code, qtyOwned)
                    End If

                    ' The block and class quantity columns hold text labels such as "ABC Summary:
                    ' 150", not numbers.
                    DRow("QtyOwnedBlock") = ABase.Code & " Summary: " & CStr(qtyOwned)

                    'Quantity Class
                    DRow("QtyOwnedClass") = ArgEntity.AssetClassCollection.GetByTypeNumber(ABase.AssetClassNumber).Name & _
                            "  Summary:  " & CStr(QuantityOwnedClassTotal(ABase.AssetClassNumber, DateEndReport))

                    'Cost Asset
                    DRow("CostPerUnitAsset") = Utilities.FormatAsLocalCurrency(ABase.CostBasePerUnit, 2)
                    'Cost Block
                    DRow("CostPerUnitBlock") = Utilities.FormatAsLocalCurrency(CostPerUnitBlockTotal(blk), 2)

                    'Cost Total Asset
                    Dim CostTotalAssetValue As Decimal = ABase.CostBasePerUnit * ABase.NumberOfUnitsOwned(DateEndReport)
                    DRow("CostTotalAsset") = Utilities.FormatAsLocalCurrency(CostTotalAssetValue, 2)
                    'Cost Total Block
                    Dim CostTotalBlockValue As Decimal = CostTotalBlockTotal(blk)
                    DRow("CostTotalBlock") = Utilities.FormatAsLocalCurrency(CostTotalBlockValue, 2)
                    'Cost Total Class
                    Dim CostTotalClassValue As Decimal = CostTotalClass(ABase.AssetClassNumber)
                    DRow("CostTotalClass") = Utilities.FormatAsLocalCurrency(CostTotalClassValue, 2)

                    'Cost Total FUll
                    DRow("CostTotalFull") = Utilities.FormatAsLocalCurrency(CostTotalFullValue, 2)

                    'Market Values
                    'Market Value of Unit at the start of the Period ..(1/1/03)
                    Dim RevaluationDate As Date
                    ' For a FinancialBase that is neither standard nor derivative, RevaluationDate
                    ' stays at the default Date, so the test below treats it as held before the
                    ' start.
                    If TypeOf ABase Is FinancialStandard Then
                        RevaluationDate = CType(ABase, FinancialStandard).PurchaseDate
                    ElseIf TypeOf ABase Is FinancialDerivative Then
                        RevaluationDate = CType(ABase, FinancialDerivative).DateTakenOrWritten
                    End If

                    'Market Start Asset
                    'But if purchased before start date, cost base becomes bal on date
                    Dim UnitValue As Decimal
                    ' The start basis for the asset's increase in value depends on the acquisition
                    ' date. A holding acquired on or before the start uses its valuation on the
                    ' start date, or its cost base when there is none. A holding acquired later
                    ' uses its cost base. For example, 400 units worth 3.00 at the start and 3.50
                    ' at the end give 1,200 and 1,400, an increase of 200.
                    If RevaluationDate <= DateStartReport Then
                        If Not ABase.GetValueOn(DateStartReport) Is Nothing Then
                            UnitValue = ABase.GetValueOn(DateStartReport).NewValue
                        Else
                            UnitValue = ABase.CostBasePerUnit
                        End If
                    Else
                        UnitValue = ABase.CostBasePerUnit
                    End If
                    ' Start values here and in the block and class totals are multiplied by the
                    ' quantity owned on the end date, not the quantity on the start date. Units
                    ' bought or sold during the period are therefore priced at the start value as
                    ' if held for the whole period.
                    Dim CostTotal As Decimal = UnitValue * ABase.NumberOfUnitsOwned(DateEndReport)

                    'Total of the asset at start
                    DRow("MktStartAsset") = Utilities.FormatAsLocalCurrency(GetStartRevaluation(ABase).NewValue * ABase.NumberOfUnitsOwned(DateEndReport), 2)
                    'Market Start Block
                    Dim MktStartBlockValue As Decimal = MarketStartBlock(blk)
                    DRow("MktStartBlock") = Utilities.FormatAsLocalCurrency(MktStartBlockValue, 2)
                    'Market Start Class
                    Dim MktStartClassValue As Decimal = MarketStartClass(ABase.AssetClassNumber)
                    DRow("MktStartClass") = Utilities.FormatAsLocalCurrency(MktStartClassValue, 2)
                    'Market Start Full
                    If BlnIncludeCash Then
                        ' The Cash asset is fetched by a fixed ID and must be of type Cash. The
                        ' return percentage further down divides by MktStartTotalFullValue, which
                        ' does not include this cash amount.
                        Dim MktStartTotalFull As Decimal = MktStartTotalFullValue + CType(ArgEntity.AssetCollection.GetObjectById("AST00001"), Cash).Value(DateStartReport)
                        DRow("MktStartFull") = Utilities.FormatAsLocalCurrency(MktStartTotalFull, 2)
                    Else
                        DRow("MktStartFull") = Utilities.FormatAsLocalCurrency(MktStartTotalFullValue, 2)
                    End If
                    'Market End Asset Unit
                    If Not ABase.GetValueOn(DateEndReport) Is Nothing Then DRow("MktEndAssetUnit") = Utilities.FormatAsLocalCurrency(ABase.GetValueOn(DateEndReport).NewValue, 2)

                    'Market End Asset
                    Dim MktEndAssetValue As Decimal = 0
                    If Not ABase.GetValueOn(DateEndReport) Is Nothing Then MktEndAssetValue = ABase.GetValueOn(DateEndReport).NewValue * ABase.NumberOfUnitsOwned(DateEndReport)
                    DRow("MktEndAsset") = Utilities.FormatAsLocalCurrency(MktEndAssetValue, 2)
                    'Market End Block
                    Dim MktEndBlockValue As Decimal = MarketEndBlock(blk)
                    DRow("MktEndBlock") = Utilities.FormatAsLocalCurrency(MktEndBlockValue, 2)
                    'Market End Class
                    Dim MktEndClassValue As Decimal = MarketEndClass(ABase.AssetClassNumber)
                    DRow("MktEndClass") = Utilities.FormatAsLocalCurrency(MktEndClassValue, 2)
                    'Market End Full
                    If BlnIncludeCash Then
                        Dim MktEndTotalFull As Decimal = MktEndTotalFullValue + CType(ArgEntity.AssetCollection.GetObjectById("AST00001"), Cash).Value(DateEndReport)
                        DRow("MktEndFull") = Utilities.FormatAsLocalCurrency(MktEndTotalFull, 2)
                    Else
                        DRow("MktEndFull") = Utilities.FormatAsLocalCurrency(MktEndTotalFullValue, 2)
                    End If

                    'Revenue Start
                    'Revenue Block
                    Dim IncomeTotalAssetValue As Decimal = CDec(hshEntityRevenue(ABase.ID))
                    ' An asset ID with no entry in the revenue or expense table reads back as
                    ' Nothing, which CDec turns into 0.
                    Dim ExpenseTotalAssetValue As Decimal = CDec(hshEntityExpense(ABase.ID))
                    Dim IncomeTotalBlockValue As Decimal = GetTotalBlockRevenue(blk)
                    Dim ExpenseTotalBlockValue As Decimal = GetTotalBlockExpense(blk)
                    Dim IncomeTotalClassValue As Decimal = GetClassRevenue(ABase.AssetClassNumber, ArgEntity)
                    Dim ExpenseTotalClassValue As Decimal = GetClassExpenses(ABase.AssetClassNumber, ArgEntity)
                    DRow("IncomeBlock") = Utilities.FormatAsLocalCurrency(IncomeTotalBlockValue, 2)
                    DRow("IncomeClass") = Utilities.FormatAsLocalCurrency(IncomeTotalClassValue, 2)
                    DRow("IncomeFull") = Utilities.FormatAsLocalCurrency(IncomeTotalFullValue, 2)
                    DRow("ExpenseBlock") = Utilities.FormatAsLocalCurrency(ExpenseTotalBlockValue, 2)
                    DRow("ExpenseClass") = Utilities.FormatAsLocalCurrency(ExpenseTotalClassValue, 2)
                    DRow("ExpenseFull") = Utilities.FormatAsLocalCurrency(ExpenseTotalFullValue, 2)

                    'Net Earnings Asset
                    Dim NetEarningsAssetValue As Decimal = IncomeTotalAssetValue - ExpenseTotalAssetValue
                    'Net Earnings Block
                    Dim NetEarningsBlockValue As Decimal = IncomeTotalBlockValue - ExpenseTotalBlockValue
                    DRow("NetEarningsBlock") = Utilities.FormatAsLocalCurrency(NetEarningsBlockValue, 2)
                    'Net Earnings Class
                    Dim NetEarningsClassValue As Decimal = IncomeTotalClassValue - ExpenseTotalClassValue
                    DRow("NetEarningsClass") = Utilities.FormatAsLocalCurrency(NetEarningsClassValue, 2)
                    'Net Earnings Full
                    Dim NetEarningsFullValue As Decimal = IncomeTotalFullValue - ExpenseTotalFullValue
                    ' Depreciation is added only to the full net earnings. For financial rows,
                    ' block and class earnings never include it.
                    If BlnIncludeDepreciation Then NetEarningsFullValue += ReportedDepreciation(ArgEntity)
                    DRow("NetEarningsFull") = Utilities.FormatAsLocalCurrency(NetEarningsFullValue, 2)

                    'Increase in Value
                    'Increase in Value for Asset
                    Dim IncreaseInValueAsset As Decimal = MktEndAssetValue - CostTotal
                    ' The asset increase is measured from CostTotal above, while MktStartAsset
                    ' shows the GetStartRevaluation figure. The two columns need not agree.
                    DRow("IncreaseInValueAsset") = Utilities.FormatAsLocalCurrency(IncreaseInValueAsset, 2)
                    'Increase in Value for Block
                    Dim IncreaseInValueBlock As Decimal = MktEndBlockValue - MktStartBlockValue
                    DRow("IncreaseInValueBlock") = Utilities.FormatAsLocalCurrency(IncreaseInValueBlock, 2)
                    'Increase in Value for Class
                    Dim IncreaseInValueClass As Decimal = MktEndClassValue - MktStartClassValue
                    DRow("IncreaseInValueClass") = Utilities.FormatAsLocalCurrency(IncreaseInValueClass, 2)
                    'Increase in Value for Full
                    Dim IncreaseInValueFull As Decimal = MktEndTotalFullValue - MktStartTotalFullValue
                    ' The full increase in value is taken from the totals without cash.
                    DRow("IncreaseInValueFull") = Utilities.FormatAsLocalCurrency(IncreaseInValueFull, 2)

                    'Return Dollars for Period
                    'Start is net income + increase in value
                    DRow("ReturnDollarStartBlock") = Utilities.FormatAsLocalCurrency(NetEarningsBlockValue + IncreaseInValueBlock, 2)
                    DRow("ReturnDollarStartClass") = Utilities.FormatAsLocalCurrency(NetEarningsClassValue + IncreaseInValueClass, 2)
                    ' Each percentage below is the dollar return divided by the matching start
                    ' market value, times 100, rounded to 4 places. For example, earnings 50 plus
                    ' increase 200 on a start of 1,000 gives 25.0000%. A zero start shows "n/a".
                    DRow("ReturnDollarStartFull") = Utilities.FormatAsLocalCurrency(NetEarningsFullValue + IncreaseInValueFull, 2)

                    'Return Percentages
                    'Block
                    If Not (MktStartBlockValue) = 0 Then DRow("ReturnPctStartBlock") = Utilities.FormatNumber(Math.Round(((NetEarningsBlockValue + IncreaseInValueBlock) / (MktStartBlockValue)) * 100, 4), 4, True) & "%" _
                          Else DRow("ReturnPctStartBlock") = "n/a"

                    'Class
                    If Not (MktStartClassValue) = 0 Then DRow("ReturnPctStartClass") = Utilities.FormatNumber(Math.Round(((NetEarningsClassValue + IncreaseInValueClass) / (MktStartClassValue)) * 100, 4), 4, True) & "%" _
                          Else DRow("ReturnPctStartClass") = "n/a"

                    'Full
                    If Not (MktStartTotalFullValue) = 0 Then DRow("ReturnPctStartFull") = Utilities.FormatNumber(Math.Round(((NetEarningsFullValue + IncreaseInValueFull) / (MktStartTotalFullValue)) * 100, 4), 4, True) & "%" _
                          Else DRow("ReturnPctStartFull") = "n/a"

                    'Physical Asset
                Else 'The Asset is a Physical Asset and may be standalone or part of a group 
                    Dim PhysicalProperty As PhysicalAsset = CType(Asset, PhysicalAsset)
                    'This is a standalone asset or a group asset master.
                    If PhysicalProperty.IsMaster Then
                        DRow("AssetName") = PhysicalProperty.ShortName
                        If ArgInclNotes = True Then
                            Try
                                DRow("AssetName") = DRow("AssetName").ToString & ArgEntity.AccountCollection.GetAccount(PhysicalProperty.AccountNumber).NoteToString
                            Catch
                            End Try
                        End If
                    Else 'This is a group asset improvement and will have 4 spaces in the front of the string
                        DRow("AssetName") = "    " & PhysicalProperty.ShortName
                        If ArgInclNotes = True Then
                            Try
                                DRow("AssetName") = DRow("AssetName").ToString & ArgEntity.AccountCollection.GetAccount(PhysicalProperty.AccountNumber).NoteToString
                            Catch
                            End Try
                        End If
                    End If

                    'Initialize certain fields
                    DRow("AssetCode") = ""
                    DRow("AssetClassName") = ArgEntity.AssetClassCollection.GetByTypeNumber(PhysicalProperty.AssetClassNumber).Name
                    DRow("AssetClassNumber") = PhysicalProperty.AssetClassNumber
                    DRow("BlockDescriptor") = ""
                    ' Initialize Quantity fields
                    DRow("QtyOwnedAsset") = "1"
                    ' Physical assets are not grouped into blocks, so each counts as one unit and
                    ' the block fields stay empty.
                    DRow("QtyOwnedBlock") = ""
                    ' The physical class label carries no quantity after "Summary:".
                    DRow("QtyOwnedClass") = ArgEntity.AssetClassCollection.GetByTypeNumber(PhysicalProperty.AssetClassNumber).Name & "  Summary: "

                    'Cost Asset
                    DRow("CostPerUnitAsset") = Utilities.FormatAsLocalCurrency(PhysicalProperty.RevaluationCollection.OriginalPrice, 2)
                    'Written Down Value Asset
                    DRow("WDVAsset") = Utilities.FormatAsLocalCurrency(PhysicalProperty.WrittenDownValue, 2)

                    'Cost Total Asset
                    Dim CostTotalAssetValue As Decimal = PhysicalProperty.RevaluationCollection.OriginalPrice
                    ' Physical cost is the original price, the same figure CostTotalClass uses.
                    DRow("CostTotalAsset") = Utilities.FormatAsLocalCurrency(CostTotalAssetValue, 2)
                    'Cost Total Class
                    Dim CostTotalClassValue As Decimal = CostTotalClass(PhysicalProperty.AssetClassNumber)
                    DRow("CostTotalClass") = Utilities.FormatAsLocalCurrency(CostTotalClassValue, 2)

                    'Cost Total FUll
                    DRow("CostTotalFull") = Utilities.FormatAsLocalCurrency(CostTotalFullValue, 2)

                    DRow("CostAverageAsset") = Utilities.FormatAsLocalCurrency(PhysicalProperty.RevaluationCollection.OriginalPrice, 2)

                    'Market Values
                    'Market Value of Unit at the start of the Period ..(1/1/03)
                    Dim UnitStartValue As Decimal = GetStartRevaluation(PhysicalProperty).NewValue

                    'Market Start Asset
                    DRow("MktStartAsset") = Utilities.FormatAsLocalCurrency(GetStartRevaluation(PhysicalProperty).NewValue, 2)
                    'Market Start Class
                    Dim MktStartClassValue As Decimal = MarketStartClass(PhysicalProperty.AssetClassNumber)
                    DRow("MktStartClass") = Utilities.FormatAsLocalCurrency(MktStartClassValue, 2)
                    'Market Start Full
                    If BlnIncludeCash Then
                        Dim MktStartTotalFull As Decimal = MktStartTotalFullValue + CType(ArgEntity.AssetCollection.GetObjectById("AST00001"), Cash).Value(DateStartReport)
                        DRow("MktStartFull") = Utilities.FormatAsLocalCurrency(MktStartTotalFull, 2)
                    Else
                        DRow("MktStartFull") = Utilities.FormatAsLocalCurrency(MktStartTotalFullValue, 2)
                    End If

                    'Market End Asset
                    Dim MktEndAssetValue As Decimal = 0
                    ' With no valuation on the end date, the end value falls back to 0.
                    If Not PhysicalProperty.GetValueOn(DateEndReport) Is Nothing Then MktEndAssetValue = PhysicalProperty.GetValueOn(DateEndReport).NewValue
                    DRow("MktEndAsset") = Utilities.FormatAsLocalCurrency(MktEndAssetValue, 2)

                    'Market End Class
                    Dim MktEndClassValue As Decimal = MarketEndClass(PhysicalProperty.AssetClassNumber)
                    DRow("MktEndClass") = Utilities.FormatAsLocalCurrency(MktEndClassValue, 2)
                    'Market End Full
                    If BlnIncludeCash Then
                        Dim MktEndTotalFull As Decimal = MktEndTotalFullValue + CType(ArgEntity.AssetCollection.GetObjectById("AST00001"), Cash).Value(DateEndReport)
                        DRow("MktEndFull") = Utilities.FormatAsLocalCurrency(MktEndTotalFull, 2)
                    Else
                        DRow("MktEndFull") = Utilities.FormatAsLocalCurrency(MktEndTotalFullValue, 2)
                    End If

                    'Revenue Start
                    'Revenue Block
                    Dim IncomeTotalAssetValue As Decimal = CDec(hshEntityRevenue(PhysicalProperty.ID))
                    Dim ExpenseTotalAssetValue As Decimal = CDec(hshEntityExpense(PhysicalProperty.ID))
                    Dim IncomeTotalClassValue As Decimal = GetClassRevenue(PhysicalProperty.AssetClassNumber, ArgEntity)
                    Dim ExpenseTotalClassValue As Decimal = GetClassExpenses(PhysicalProperty.AssetClassNumber, ArgEntity)
                    DRow("IncomeAsset") = Utilities.FormatAsLocalCurrency(IncomeTotalAssetValue, 2)
                    DRow("IncomeClass") = Utilities.FormatAsLocalCurrency(IncomeTotalClassValue, 2)
                    DRow("IncomeFull") = Utilities.FormatAsLocalCurrency(IncomeTotalFullValue, 2)

                    DRow("ExpenseAsset") = Utilities.FormatAsLocalCurrency(ExpenseTotalAssetValue, 2)
                    DRow("ExpenseClass") = Utilities.FormatAsLocalCurrency(ExpenseTotalClassValue, 2)
                    DRow("ExpenseFull") = Utilities.FormatAsLocalCurrency(ExpenseTotalFullValue, 2)

                    'Net Earnings
                    Dim DepreciationAsset As Decimal = 0, DepreciationClass As Decimal = 0, DepreciationFull As Decimal = 0
                    ' Depreciation is looked up only when the flag is set. Otherwise all three
                    ' figures stay at 0.
                    If BlnIncludeDepreciation Then
                        DepreciationAsset = AccumulatedDepreciation(PhysicalProperty, ArgEntity)
                        ' The class figure covers every asset of the class in the entity, not only
                        ' the assets on this report.
                        DepreciationClass = AccumulatedDepreciation(PhysicalProperty.AssetClassNumber, ArgEntity)
                        DepreciationFull = ReportedDepreciation(ArgEntity)
                    End If
                    'Net Earnings Asset
                    Dim NetEarningsAssetValue As Decimal = IncomeTotalAssetValue - ExpenseTotalAssetValue + DepreciationAsset
                    DRow("NetEarningsAsset") = Utilities.FormatAsLocalCurrency(NetEarningsAssetValue, 2)
                    'Net Earnings Class
                    Dim NetEarningsClassValue As Decimal = IncomeTotalClassValue - ExpenseTotalClassValue + DepreciationClass
                    DRow("NetEarningsClass") = Utilities.FormatAsLocalCurrency(NetEarningsClassValue, 2)
                    'Net Earnings Full
                    Dim NetEarningsFullValue As Decimal = IncomeTotalFullValue - ExpenseTotalFullValue + DepreciationFull
                    DRow("NetEarningsFull") = Utilities.FormatAsLocalCurrency(NetEarningsFullValue, 2)

                    'Increase in Value
                    'Increase in Value for Asset
                    Dim IncreaseInValueAsset As Decimal = MktEndAssetValue - UnitStartValue
                    ' An asset acquired on or after the start date gets 0 here, because its start
                    ' value equals its end value.
                    DRow("IncreaseInValueAsset") = Utilities.FormatAsLocalCurrency(IncreaseInValueAsset, 2)
                    'Increase in Value for Class
                    Dim IncreaseInValueClass As Decimal = MktEndClassValue - MktStartClassValue
                    DRow("IncreaseInValueClass") = Utilities.FormatAsLocalCurrency(IncreaseInValueClass, 2)
                    'Increase in Value for Full
                    Dim IncreaseInValueFull As Decimal = MktEndTotalFullValue - MktStartTotalFullValue
                    DRow("IncreaseInValueFull") = Utilities.FormatAsLocalCurrency(IncreaseInValueFull, 2)

                    'Return Dollars for Period
                    'Asset
                    DRow("ReturnDollarStartAsset") = Utilities.FormatAsLocalCurrency(NetEarningsAssetValue + IncreaseInValueAsset, 2)
                    'Class
                    DRow("ReturnDollarStartClass") = Utilities.FormatAsLocalCurrency(NetEarningsClassValue + IncreaseInValueClass, 2)
                    'Full
                    DRow("ReturnDollarStartFull") = Utilities.FormatAsLocalCurrency(NetEarningsFullValue + IncreaseInValueFull, 2)

                    'Return Percentages
                    'Asset
                    If Not UnitStartValue = 0 Then DRow("ReturnPctStartAsset") = Utilities.FormatNumber(Math.Round(((NetEarningsAssetValue + IncreaseInValueAsset) / (UnitStartValue)) * 100, 4), 4, True) & "%" _
                          Else DRow("ReturnPctStartAsset") = "n/a"

                    'Class
                    If Not (MktStartClassValue) = 0 Then DRow("ReturnPctStartClass") = Utilities.FormatNumber(Math.Round(((NetEarningsClassValue + IncreaseInValueClass) / (MktStartClassValue)) * 100, 4), 4, True) & "%" _
                          Else DRow("ReturnPctStartClass") = "n/a"

                    'Full
                    If Not (MktStartTotalFullValue) = 0 Then DRow("ReturnPctStartFull") = Utilities.FormatNumber(Math.Round(((NetEarningsFullValue + IncreaseInValueFull) / (MktStartTotalFullValue)) * 100, 4), 4, True) & "%" _
                          Else DRow("ReturnPctStartFull") = "n/a"

                End If

                'Add DataRow to the DataSet
                DSet.Tables(0).Rows.Add(DRow)

                'Since data is referenced it needs to be accepted to be responded to
                'Since we are not going to edit the dataset we can accept the changes at this 
                'point
                DSet.AcceptChanges()
            End If
        Next

        'Conditionally include cash
        If ArgIncludeCash Then DSet = InsertCashInformation(DSet, ArgEntity)

        Dim OutputText As New Text.StringBuilder
        'Totals
        Dim Earnings As Decimal = IncomeTotalFullValue - ExpenseTotalFullValue
        OutputText.Append("Revenue - Expense: " & Utilities.FormatAsLocalCurrency(Earnings, 2) & ChrW(13) & ChrW(10))
        Dim Growth As Decimal = MktEndTotalFullValue - MktStartTotalFullValue
        OutputText.Append("Total Capital Growth: " & Utilities.FormatAsLocalCurrency(Growth, 2) & ChrW(13) & ChrW(10))
        Dim OpenMkt As Decimal = MktStartTotalFullValue
        OutputText.Append("Open Mkt: " & Utilities.FormatAsLocalCurrency(MktStartTotalFullValue, 2) & ChrW(13) & ChrW(10))
        If Not OpenMkt = 0 Then
            Dim Performance As Decimal = (Earnings + Growth) / OpenMkt
            OutputText.Append("Performance: " & CStr(Math.Round(Performance * 100, 2)) & "%" & ChrW(13) & ChrW(10))
        Else
            OutputText.Append("Performance: NA" & ChrW(13) & ChrW(10))
        End If

        Return DSet
    End Function

    ''' <summary>
    ''' Returns total revenue attributable to an asset
    ''' </summary>
    ''' <param name="ArgBlock"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function GetTotalBlockRevenue(ByVal ArgBlock As FinancialBlock) As Decimal
        ' Block totals are cached by class number and code. Members with no revenue entry add
        ' nothing.
        If hshBlockRevenue.ContainsKey(ArgBlock.ClassNumber & ArgBlock.Code) Then Return CType(hshBlockRevenue.Item(ArgBlock.ClassNumber & ArgBlock.Code), Decimal)
        Dim total As Decimal = 0
        For Each Asset As Asset In ArgBlock.Assets
            If hshEntityRevenue.ContainsKey(Asset.ID) Then total += CType(hshEntityRevenue.Item(Asset.ID), Decimal)
        Next
        hshBlockRevenue.Add(ArgBlock.ClassNumber & ArgBlock.Code, total)
        Return total
    End Function

    ''' <summary>
    ''' Returns total expenses attributable to an asset
    ''' Does not include depreciation
    ''' </summary>
    ''' <param name="ArgBlock"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function GetTotalBlockExpense(ByVal ArgBlock As FinancialBlock) As Decimal
        If hshBlockExpense.ContainsKey(ArgBlock.ClassNumber & ArgBlock.Code) Then Return CType(hshBlockExpense.Item(ArgBlock.ClassNumber & ArgBlock.Code), Decimal)

        Dim total As Decimal = 0
        For Each Asset As Asset In ArgBlock.Assets
            If hshEntityExpense.ContainsKey(Asset.ID) Then total += CType(hshEntityExpense.Item(Asset.ID), Decimal)
        Next

        hshBlockExpense.Add(ArgBlock.ClassNumber & ArgBlock.Code, total)
        Return total
    End Function

    ''' <summary>
    ''' Returns total income for Assets of a given Class
    ''' </summary>
    ''' <param name="ArgAssetClassNumber"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function GetClassRevenue(ByVal ArgAssetClassNumber As String, ByVal ArgEntity As Entity) As Decimal
        If hshAssetClassRevenue.ContainsKey(ArgAssetClassNumber) Then Return CType(hshAssetClassRevenue.Item(ArgAssetClassNumber), Decimal)
        Dim total As Decimal = 0
        ' Only assets on this report count toward the class total.
        For Each Asset As Asset In ColAssetsInOrder
            If hshEntityRevenue.ContainsKey(Asset.ID) AndAlso Asset.AssetClassNumber.Equals(ArgAssetClassNumber) Then total += CType(hshEntityRevenue.Item(Asset.ID), Decimal)
        Next
        hshAssetClassRevenue.Add(ArgAssetClassNumber, total)
        Return total
    End Function

    ''' <summary>
    ''' Returns total expenses for a Class
    ''' </summary>
    ''' <param name="ArgAssetClassNumber"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function GetClassExpenses(ByVal ArgAssetClassNumber As String, ByVal ArgEntity As Entity) As Decimal
        If hshAssetClassExpense.ContainsKey(ArgAssetClassNumber) Then Return CType(hshAssetClassExpense.Item(ArgAssetClassNumber), Decimal)

        Dim total As Decimal = 0
        For Each Asset As Asset In ColAssetsInOrder
            If hshEntityExpense.ContainsKey(Asset.ID) AndAlso Asset.AssetClassNumber.Equals(ArgAssetClassNumber) Then total += CType(hshEntityExpense.Item(Asset.ID), Decimal)
        Next

        hshAssetClassExpense.Add(ArgAssetClassNumber, total)
        Return total
    End Function


    ''' <summary>
    ''' Puts financial holdings of the same block next to each other and leaves physical assets in
    ''' input order. A block is the financial assets that share a class number and a code, with the
    ''' code trimmed and compared without case. When the first member of a block is reached, all the
    ''' other members are pulled in right after it. For example [A1 "ABC", P, B1 "XYZ", A2 " abc"]
    ''' becomes [A1, A2, P, B1]. Improvements stay directly after their master because physical
    ''' order is kept.
    ''' </summary>
    Private Shared Function GroupToFinancialBlocks(ByVal ArgCollection As ArrayList) As ArrayList
        Dim ArlReturn As New ArrayList
        For Each AssetObject As Asset In ArgCollection
            If TypeOf AssetObject Is PhysicalAsset Then
                ArlReturn.Add(AssetObject)
            Else
                Dim Base As FinancialBase = CType(AssetObject, FinancialBase)
                ' A member already pulled in with an earlier asset of its block is skipped, so
                ' each financial asset appears once.
                If Not ArlReturn.Contains(Base) Then
                    For Each OtherAsset As Asset In ArgCollection
                        If TypeOf OtherAsset Is FinancialBase Then
                            If CType(OtherAsset, FinancialBase).AssetClassNumber.Equals(Base.AssetClassNumber) And CType(OtherAsset, FinancialBase).Code.Trim.ToUpper.Equals(Base.Code.Trim.ToUpper) And Not ArlReturn.Contains(OtherAsset) Then
                                ArlReturn.Add(OtherAsset)
                            End If
                        End If
                    Next
                End If
            End If
        Next
        Return ArlReturn
    End Function

    ''' <summary>
    ''' Returns how many units of this class are held as at the date
    ''' </summary>
    ''' <param name="ArgAssetClassNumber"></param>
    ''' <param name="ArgDateAsAt"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function QuantityOwnedClassTotal(ByVal ArgAssetClassNumber As String, ByVal ArgDateAsAt As Date) As Decimal
        'IF it is in the hashtable it is pulled
        If hshQtyOwnedInClass.ContainsKey(ArgAssetClassNumber & ArgDateAsAt.ToString("d", GlobalValues.CurrentEntity.CultureInfo)) Then Return CType(hshQtyOwnedInClass.Item(ArgAssetClassNumber & ArgDateAsAt.ToString("d", GlobalValues.CurrentEntity.CultureInfo)), Decimal)

        ' The cache key is the class number followed by the short date string in the entity's
        ' culture. Physical assets add no quantity.
        Dim Total As Decimal = 0

        ' Else iterate through ColAssetsInOrder and add in the total
        For Each Asset As Asset In ColAssetsInOrder
            ' Do this for Financial Assets
            If TypeOf Asset Is FinancialBase Then
                'If the assetnumber is the same as that passed in then add to the total
                If Asset.AssetClassNumber = ArgAssetClassNumber Then Total += CType(Asset, FinancialBase).NumberOfUnitsOwned(ArgDateAsAt)
            End If
        Next
        hshQtyOwnedInClass.Add(ArgAssetClassNumber & ArgDateAsAt.ToString("d", GlobalValues.CurrentEntity.CultureInfo), Total)
        Return Total
    End Function

    ''' <summary>
    ''' DEPRECATED due to requirement for whole of quantity vs time weighted unit cost base
    ''' Returns the total cost of the Block after averaging
    ''' </summary>
    ''' <param name="ArgBlock"></param>
    ''' <returns>Average Cost</returns>
    ''' <remarks></remarks>
    Private Shared Function CostPerUnitBlockTotal(ByVal ArgBlock As FinancialBlock) As Decimal
        'Average cost over total cost of units held
        Dim runningTotal As Decimal = Nothing
        ' Nothing for a Decimal is 0. The block's cost per unit is weighted by units held, for
        ' example 100 at 2.00 and 300 at 3.00 give (200 + 900) / 400 = 2.75.
        Dim runningTotalQty As Decimal = Nothing
        If hshCostPerUnitInBlocks.ContainsKey(ArgBlock.ClassNumber & ArgBlock.Code) Then Return CType(hshCostPerUnitInBlocks.Item(ArgBlock.ClassNumber & ArgBlock.Code), Decimal)

        For Each asset As FinancialBase In ArgBlock.Assets
            runningTotal += asset.CostBasePerUnit * asset.NumberOfUnitsOwned(DateEndReport)
            runningTotalQty += asset.NumberOfUnitsOwned(DateEndReport)
        Next

        'A zero quantity would divide by zero, so 0 is stored instead
        If runningTotalQty <> 0 Then
            hshCostPerUnitInBlocks.Add(ArgBlock.ClassNumber & ArgBlock.Code, (runningTotal / runningTotalQty))
            Return runningTotal / runningTotalQty
        Else
            hshCostPerUnitInBlocks.Add(ArgBlock.ClassNumber & ArgBlock.Code, 0)
            Return 0D
        End If

    End Function

    ''' <summary>
    ''' Replaced with quantity x time weighted cost base
    ''' Returns Total Cost for all Assets of Block
    ''' </summary>
    ''' <param name="ArgBlock">Block</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function CostTotalBlockTotal(ByVal ArgBlock As FinancialBlock) As Decimal
        If hshCostTotalOfBlocks.ContainsKey(ArgBlock.ClassNumber & ArgBlock.Code) Then Return CType(hshCostTotalOfBlocks.Item(ArgBlock.ClassNumber & ArgBlock.Code), Decimal)

        Dim Total As Decimal = 0
        For Each Asset As FinancialBase In ArgBlock.Assets
            ' Each member adds its cost base times the units held on the end date.
            Total += Asset.CostBasePerUnit * Asset.NumberOfUnitsOwned(DateEndReport)
        Next
        hshCostTotalOfBlocks.Add(ArgBlock.ClassNumber & ArgBlock.Code, Total)
        Return Total
    End Function

    ''' <summary>
    ''' Returns total cost for all Assets of a Class
    ''' </summary>
    ''' <param name="ArgClassNumber"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function CostTotalClass(ByVal ArgClassNumber As String) As Decimal
        If hshCostTotalsOfClasses.ContainsKey(ArgClassNumber) Then Return CType(hshCostTotalsOfClasses.Item(ArgClassNumber), Decimal)
        Dim Total As Decimal = 0
        For Each Asset As Asset In ColAssetsInOrder
            If Asset.AssetClassNumber.Equals(ArgClassNumber) Then
                ' Financial members add cost times units held on the end date. Physical members
                ' add their original price.
                If TypeOf Asset Is FinancialBase Then
                    Dim base As FinancialBase = CType(Asset, FinancialBase)
                    Dim UnitValue As Decimal = base.CostBasePerUnit * base.NumberOfUnitsOwned(DateEndReport)
                    Total += UnitValue
                Else
                    Total += CType(Asset, PhysicalAsset).RevaluationCollection.OriginalPrice
                End If
            End If
        Next
        hshCostTotalsOfClasses.Add(ArgClassNumber, Total)
        Return Total
    End Function

    ''' <summary>
    ''' Inserts amounts representing 'cash' into the dataset
    ''' </summary>
    ''' <param name="ArgDataSet"></param>
    ''' <param name="ArgEntity"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function InsertCashInformation(ByVal ArgDataSet As AssetPerformanceSet, ByVal ArgEntity As Entity) As AssetPerformanceSet
        'Get the full total of ...
        Dim CostTotalFullValue As Decimal = CostFull(ArgEntity)
        ' The full totals are rebuilt from the caches filled during CreateDataSet, so they match
        ' the figures on the asset rows.
        Dim MktStartTotalFullValue As Decimal = MarketStartFull(ArgEntity)
        Dim MktEndTotalFullValue As Decimal = MarketEndFull(ArgEntity)
        Dim IncomeTotalFullValue As Decimal = RevenueFull(ArgEntity)
        Dim ExpenseTotalFullValue As Decimal = ExpenseFull(ArgEntity)

        'Get the Cash Asset
        Dim Asset As Cash = CType(ArgEntity.AssetCollection.GetObjectById("AST00001"), Cash)
        ' One row is added for each active bank account. The block and class columns show the Cash
        ' asset's values on the start and end dates. The asset columns show the account's own
        ' balances.
        For Each BankAccount As BankAccount In ArgEntity.BankAccountCollection.Items
            'values as at start and end of financial year
            Dim cashMktStart As Decimal
            Dim cashMktEnd As Decimal
            If Not Asset.GetValueOn(DateStartReport) Is Nothing Then
                cashMktStart = Asset.GetValueOn(DateStartReport).NewValue
            End If
            If Not Asset.GetValueOn(DateEndReport) Is Nothing Then
                cashMktEnd = Asset.GetValueOn(DateEndReport).NewValue
            End If
            If BankAccount.IsActive Then
                'Create a new row
                Dim DRow As DataRow
                DRow = ArgDataSet.Tables(0).NewRow()

                DRow("AssetName") = BankAccount.FinancialInstitution & "  " & BankAccount.Name
                DRow("AssetCode") = "CASH"
                DRow("AssetClassName") = "Cash"
                DRow("AssetClassNumber") = "021"
                DRow("BlockDescriptor") = "Bank Accounts: (Cost is Balance on " & _
                    Utilities.FormatDateAsString(DateStartReport) & ", Market is Balance on " & _
                    Utilities.FormatDateAsString(DateEndReport) & ")"
                'Since this is just a sum of all bank accounts ..(Cash Denosited - Assets Acquired)
                'The quantity labels have been changed to the word cash
                'Though they may be set to value a variable number set to 1 will help in understanding the report
                DRow("QtyOwnedAsset") = 1
                DRow("QtyOwnedBlock") = 1
                DRow("QtyOwnedClass") = 1

                Dim CostTotalAssetValue As Decimal
                Dim MktEndAssetValue As Decimal

                'Cash being a single asset there will be no difference in the asset and block values.
                'These value will also be totaled to enable the addition of the class values to create 
                'correct class totals and balanced full totals.
                Dim IncomeTotalAssetValue As Decimal
                Dim ExpenseTotalAssetValue As Decimal
                Dim IncomeTotalBlockValue As Decimal
                Dim ExpenseTotalBlockValue As Decimal
                Dim IncomeTotalClassValue As Decimal
                Dim ExpenseTotalClassValue As Decimal
                Dim NetEarningsAssetValue As Decimal
                Dim NetEarningsBlockValue As Decimal
                Dim NetEarningsClassValue As Decimal
                Dim NetEarningsFullValue As Decimal
                Dim IncreaseInValueAssetValue As Decimal
                Dim IncreaseInValueBlockValue As Decimal
                Dim IncreaseInValueClassValue As Decimal
                Dim IncreaseInValueFullValue As Decimal

                'Balance of the bank account at the start and end of the period
                Try
                    ' A balance that cannot be read is shown as 0.
                    CostTotalAssetValue = BankAccount(DateStartReport)
                Catch
                    CostTotalAssetValue = 0
                End Try
                Try
                    MktEndAssetValue = BankAccount(DateEndReport)
                Catch
                    MktEndAssetValue = 0
                End Try

                'Cost Asset
                DRow("CostPerUnitAsset") = Utilities.FormatAsLocalCurrency(CostTotalAssetValue, 2)
                'Cost Block
                DRow("CostPerUnitBlock") = Utilities.FormatAsLocalCurrency(cashMktStart, 2)

                'Cost Total Asset
                'Cost Total Block
                'Cost Total class
                DRow("CostTotalAsset") = Utilities.FormatAsLocalCurrency(CostTotalAssetValue, 2)
                DRow("CostTotalBlock") = Utilities.FormatAsLocalCurrency(cashMktStart, 2)
                DRow("CostTotalClass") = Utilities.FormatAsLocalCurrency(cashMktStart, 2)
                'Cost Total FUll
                DRow("CostTotalFull") = CostTotalFullValue

                'Market Values

                'Market Start Asset
                DRow("MktStartAssetUnit") = Utilities.FormatAsLocalCurrency(CostTotalAssetValue, 2)
                DRow("MktStartAsset") = Utilities.FormatAsLocalCurrency(CostTotalAssetValue, 2)
                'Market Start Block
                'Market Start Class
                DRow("MktStartBlock") = Utilities.FormatAsLocalCurrency(cashMktStart, 2)
                DRow("MktStartClass") = Utilities.FormatAsLocalCurrency(cashMktStart, 2)
                'Market Start Full
                If BlnIncludeCash Then
                    ' BlnIncludeCash equals ArgIncludeCash, and this function is only called when
                    ' that flag is set.
                    Dim MktStartTotalFull As Decimal = MktStartTotalFullValue + CType(ArgEntity.AssetCollection.GetObjectById("AST00001"), Cash).Value(DateStartReport)
                    DRow("MktStartFull") = Utilities.FormatAsLocalCurrency(MktStartTotalFull, 2)
                Else
                    DRow("MktStartFull") = Utilities.FormatAsLocalCurrency(MktStartTotalFullValue, 2)
                End If

                'Market End Asset Unit
                'Market End Asset
                DRow("MktEndAssetUnit") = Utilities.FormatAsLocalCurrency(MktEndAssetValue, 2)
                DRow("MktEndAsset") = Utilities.FormatAsLocalCurrency(MktEndAssetValue, 2)
                'Market End Block
                'Market End Class
                DRow("MktEndBlock") = Utilities.FormatAsLocalCurrency(cashMktEnd, 2)
                DRow("MktEndClass") = Utilities.FormatAsLocalCurrency(cashMktEnd, 2)
                'Market End Full
                If BlnIncludeCash Then
                    Dim MktEndTotalFull As Decimal = MktEndTotalFullValue + CType(ArgEntity.AssetCollection.GetObjectById("AST00001"), Cash).Value(DateEndReport)
                    DRow("MktEndFull") = Utilities.FormatAsLocalCurrency(MktEndTotalFull, 2)
                Else
                    DRow("MktEndFull") = Utilities.FormatAsLocalCurrency(MktEndTotalFullValue, 2)
                End If
                'Revenue Total Asset
                'Revenue Start
                'Revenue Block
                'Revenue Class
                IncomeTotalAssetValue = CType(hshEntityRevenue.Item(Asset.ID), Decimal)
                ' Cash income and expense come from the Cash asset's ID. A missing entry gives 0.
                ExpenseTotalAssetValue = CType(hshEntityExpense.Item(Asset.ID), Decimal)
                IncomeTotalBlockValue = IncomeTotalAssetValue
                ExpenseTotalBlockValue = ExpenseTotalAssetValue
                IncomeTotalClassValue = IncomeTotalAssetValue
                ExpenseTotalClassValue = ExpenseTotalAssetValue
                DRow("IncomeBlock") = Utilities.FormatAsLocalCurrency(IncomeTotalBlockValue, 2)
                DRow("IncomeClass") = Utilities.FormatAsLocalCurrency(IncomeTotalClassValue, 2)
                DRow("IncomeFull") = Utilities.FormatAsLocalCurrency(IncomeTotalFullValue, 2)

                DRow("ExpenseBlock") = Utilities.FormatAsLocalCurrency(ExpenseTotalBlockValue, 2)
                DRow("ExpenseClass") = Utilities.FormatAsLocalCurrency(ExpenseTotalClassValue, 2)
                DRow("ExpenseFull") = Utilities.FormatAsLocalCurrency(ExpenseTotalFullValue, 2)

                'Net Earnings
                NetEarningsAssetValue = IncomeTotalAssetValue - ExpenseTotalAssetValue
                'Net Earnings Block
                NetEarningsBlockValue = IncomeTotalBlockValue - ExpenseTotalBlockValue
                DRow("NetEarningsBlock") = Utilities.FormatAsLocalCurrency(NetEarningsBlockValue, 2)
                'Net Earnings Class
                NetEarningsClassValue = IncomeTotalClassValue - ExpenseTotalClassValue
                DRow("NetEarningsClass") = Utilities.FormatAsLocalCurrency(NetEarningsClassValue, 2)
                'Net Earnings Full
                NetEarningsFullValue = IncomeTotalFullValue - ExpenseTotalFullValue
                If BlnIncludeDepreciation Then NetEarningsFullValue += ReportedDepreciation(ArgEntity)
                DRow("NetEarningsFull") = Utilities.FormatAsLocalCurrency(NetEarningsFullValue, 2)

                'Increase in Value
                'Increase in Value for Asset
                IncreaseInValueAssetValue = 0
                ' Cash has no capital growth at the asset, block or class level. Only the full
                ' figure carries the portfolio increase.
                DRow("IncreaseInValueAsset") = Utilities.FormatAsLocalCurrency(IncreaseInValueAssetValue, 2)
                'Increase in Value for Block
                IncreaseInValueBlockValue = 0
                DRow("IncreaseInValueBlock") = Utilities.FormatAsLocalCurrency(IncreaseInValueBlockValue, 2)
                'Increase in Value for Class
                IncreaseInValueClassValue = 0
                DRow("IncreaseInValueClass") = Utilities.FormatAsLocalCurrency(IncreaseInValueClassValue, 2)
                'Increase in Value for Full
                IncreaseInValueFullValue = MktEndTotalFullValue - MktStartTotalFullValue
                DRow("IncreaseInValueFull") = Utilities.FormatAsLocalCurrency(IncreaseInValueFullValue, 2)

                'Return Dollars for Period
                'Start is net earnings + increase in value
                DRow("ReturnDollarStartFull") = Utilities.FormatAsLocalCurrency(NetEarningsFullValue + IncreaseInValueFullValue, 2)

                'Return Percentages
                'Full
                If Not MktStartTotalFullValue = 0 Then DRow("ReturnPctStartFull") = CStr(Math.Round(((NetEarningsFullValue + IncreaseInValueFullValue) / (MktStartTotalFullValue)) * 100, 4)) & "%" _
                    Else DRow("ReturnPctStartFull") = "NA"

                'Add DataRow to the Empty dataset
                ArgDataSet.Tables(0).Rows.Add(DRow)

                'Since data is referenced it needs to be accepted to be responded to
                'Since we are not going to edit the dataset we can accept the changes at this 
                'point
                ArgDataSet.AcceptChanges()
            End If
        Next

        Return ArgDataSet
    End Function

    ''' <summary>
    ''' Returns total Market Start for a given Block
    ''' </summary>
    ''' <param name="ArgBlock"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function MarketStartBlock(ByVal ArgBlock As FinancialBlock) As Decimal
        Dim Total As Decimal = 0

        ' This is Public but reads the dates and caches set by CreateDataSet, so it can only be
        ' called after that call has started.
        If hshMarketStartOfBlocks.ContainsKey(ArgBlock.ClassNumber & ArgBlock.Code) Then Return CType(hshMarketStartOfBlocks.Item(ArgBlock.ClassNumber & ArgBlock.Code), Decimal)
        For Each asset As FinancialBase In ArgBlock.Assets
            Total += GetStartRevaluation(asset).NewValue * asset.NumberOfUnitsOwned(DateEndReport)
        Next

        hshMarketStartOfBlocks.Add(ArgBlock.ClassNumber & ArgBlock.Code, Total)

        Return Total
    End Function

    ''' <summary>
    ''' Returns total Market End for a given Block
    ''' </summary>
    ''' <param name="ArgBlock"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function MarketEndBlock(ByVal ArgBlock As FinancialBlock) As Decimal
        Dim Total As Decimal = 0

        If hshMarketEndOfBlocks.ContainsKey(ArgBlock.ClassNumber & ArgBlock.Code) Then Return CType(hshMarketEndOfBlocks.Item(ArgBlock.ClassNumber & ArgBlock.Code), Decimal)

        For Each asset As FinancialBase In ArgBlock.Assets
            ' A member with no valuation on the end date adds nothing to the block.
            If Not (asset.GetValueOn(DateEndReport) Is Nothing) Then Total += asset.GetValueOn(DateEndReport).NewValue * asset.NumberOfUnitsOwned(DateEndReport)
        Next
        hshMarketEndOfBlocks.Add(ArgBlock.ClassNumber & ArgBlock.Code, Total)

        Return Total
    End Function

    ''' <summary>
    ''' Returns total Market Start for a given Class
    ''' </summary>
    ''' <param name="ArgClassNumber"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function MarketStartClass(ByVal ArgClassNumber As String) As Decimal
        Dim Total As Decimal = 0

        If hshMarketStartForClasses.ContainsKey(ArgClassNumber) Then Return CType(hshMarketStartForClasses.Item(ArgClassNumber), Decimal)

        For Each asset As Asset In ColAssetsInOrder
            If asset.AssetClassNumber.Equals(ArgClassNumber) Then
                If TypeOf asset Is PhysicalAsset Then
                    ' A physical member adds its whole start value. A financial member adds its
                    ' per-unit start value times the units held on the end date.
                    Total += GetStartRevaluation(asset).NewValue
                Else
                    If TypeOf asset Is Cash Then
                        Total = CType(asset, Cash).Value(DateStartReport) + Total
                    Else
                        Dim Base As FinancialBase = CType(asset, FinancialBase)
                        Total += GetStartRevaluation(Base).NewValue * Base.NumberOfUnitsOwned(DateEndReport)
                    End If
                End If
            End If
        Next
        hshMarketStartForClasses.Add(ArgClassNumber, Total)
        Return Total
    End Function

    ''' <summary>
    ''' Returns total Market End for a given Class
    ''' </summary>
    ''' <param name="ArgClassNumber"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function MarketEndClass(ByVal ArgClassNumber As String) As Decimal
        Dim Total As Decimal = 0
        Dim Base As FinancialBase
        Dim PhysicalProperty As PhysicalAsset
        If hshMarketEndForClasses.ContainsKey(ArgClassNumber) Then Return CType(hshMarketEndForClasses.Item(ArgClassNumber), Decimal)

        For Each Asset As Asset In ColAssetsInOrder
            If Asset.AssetClassNumber.Equals(ArgClassNumber) Then
                If TypeOf Asset Is FinancialBase Then
                    Base = CType(Asset, FinancialBase)
                    If Not Base.GetValueOn(DateEndReport) Is Nothing Then Total += Base.GetValueOn(DateEndReport).NewValue * Base.NumberOfUnitsOwned(DateEndReport)

                Else
                    PhysicalProperty = CType(Asset, PhysicalAsset)
                    ' A physical asset with no valuation on the end date adds nothing.
                    If Not (PhysicalProperty.RevaluationCollection.GetRevaluation(DateEndReport) Is Nothing) Then Total += PhysicalProperty.RevaluationCollection.GetRevaluation(DateEndReport).NewValue
                End If
            End If
        Next
        hshMarketEndForClasses.Add(ArgClassNumber, Total)
        Return Total

    End Function

    ''' <summary>
    ''' Returns total Market Start for a Full Portfolio
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function MarketStartFull(ByVal ArgEntity As Entity) As Decimal
        Dim Total As Decimal = 0
        Dim AllClasses As New ArrayList
        ' The full totals collect the distinct class numbers on the report and then add the totals
        ' of only those classes that are in the entity's class collection and not flagged
        ' Undefined. Cash is not included in these totals.
        For Each Asset As Asset In ColAssetsInOrder
            'IF all classes does not have a particular class it is added
            If AllClasses.IndexOf(Asset.AssetClassNumber) = -1 Then AllClasses.Add(Asset.AssetClassNumber)
        Next
        For Each AssetClass As AssetClass In ArgEntity.AssetClassCollection.Items
            If AllClasses.Contains(AssetClass.Number) AndAlso Not AssetClass.Undefined Then Total += MarketStartClass(AssetClass.Number)
        Next
        Return Total
    End Function

    ''' <summary>
    ''' Returns toal Market End for a  full portfolio.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function MarketEndFull(ByVal ArgEntity As Entity) As Decimal
        Dim Total As Decimal = 0
        Dim AllClasses As New ArrayList
        For Each Asset As Asset In ColAssetsInOrder
            'IF all classes does not have a particular class it is added
            If AllClasses.IndexOf(Asset.AssetClassNumber) = -1 Then AllClasses.Add(Asset.AssetClassNumber)
        Next
        For Each AssetClass As AssetClass In ArgEntity.AssetClassCollection.Items
            ' As with the start total, only classes that are listed and not Undefined are added.
            If AllClasses.Contains(AssetClass.Number) AndAlso Not AssetClass.Undefined Then Total += MarketEndClass(AssetClass.Number)
        Next
        Return Total
    End Function

    ''' <summary>
    ''' Returns total cost for a Full Portfolio
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function CostFull(ByVal ArgEntity As Entity) As Decimal
        Dim Total As Decimal = 0
        Dim AllClasses As New ArrayList
        For Each Asset As Asset In ColAssetsInOrder
            'IF all classes does not have a particular class it is added
            If AllClasses.IndexOf(Asset.AssetClassNumber) = -1 Then AllClasses.Add(Asset.AssetClassNumber)
        Next
        For Each AssetClass As AssetClass In ArgEntity.AssetClassCollection.Items
            ' Each class on the report is added once through its cached class total.
            If AllClasses.Contains(AssetClass.Number) AndAlso Not AssetClass.Undefined Then Total += CostTotalClass(AssetClass.Number)
        Next
        ' Of the full totals, only cost adds the cash value on the end date itself. The market
        ' start and end totals leave cash out, and the row code adds it when cash is included.
        If BlnIncludeCash Then Total += CType(ArgEntity.AssetCollection.GetObjectById("AST00001"), Cash).Value(DateEndReport)
        Return Total
    End Function

    ''' <summary>
    ''' Returns total income for a Full Portfolio
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function RevenueFull(ByVal ArgEntity As Entity) As Decimal
        Dim Total As Decimal = 0

        For Each Asset As Asset In ColAssetsInOrder
            ' An asset with no revenue entry adds 0, because CType turns Nothing into 0.
            Total += CType(hshEntityRevenue.Item(Asset.ID), Decimal)
        Next

        If BlnIncludeCash Then
            Total += CType(hshEntityRevenue.Item(ArgEntity.AssetCollection.GetObjectById("AST00001").ID), Decimal)
        End If

        Return Total
    End Function

    ''' <summary>
    ''' Returns total expenses for a full portfolio
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function ExpenseFull(ByVal ArgEntity As Entity) As Decimal
        Dim Total As Decimal = 0

        For Each Asset As Asset In ColAssetsInOrder
            ' An asset with no expense entry adds 0.
            Total += CType(hshEntityExpense.Item(Asset.ID), Decimal)
        Next

        If BlnIncludeCash Then
            ' Cash expenses are added only when cash is included, read through the Cash asset's
            ' ID.
            Total += CType(hshEntityExpense.Item(ArgEntity.AssetCollection.GetObjectById("AST00001").ID), Decimal)
        End If

        Return Total
    End Function

    ''' <summary>
    ''' Returns the Depreciation accumulated within a period
    ''' </summary>
    ''' <param name="ArgAsset"></param>
    ''' <param name="ArgEntity"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function AccumulatedDepreciation(ByVal ArgAsset As PhysicalAsset, ByVal ArgEntity As Entity) As Decimal
        ' Returns 0 when depreciation is not included.
        AccumulatedDepreciation = Nothing
        If BlnIncludeDepreciation Then 'Include Depreciation

            ' Depreciation for the period is the change in the depreciation expense account
            ' between the two dates. For example, a balance of 12,000 at the start and 15,500 at
            ' the end gives 3,500.
            Dim StartPeriod As Decimal = ArgEntity.AccountCollection.GetAccount(ArgAsset.DepreciationExpenseAccountNumber).BalanceOn(DateStartReport, True) 'includes accruals and GST
            Dim EndPeriod As Decimal = ArgEntity.AccountCollection.GetAccount(ArgAsset.DepreciationExpenseAccountNumber).BalanceOn(DateEndReport, True) 'includes accruals and GST
            Return EndPeriod - StartPeriod

        End If
    End Function

    ''' <summary>
    ''' Returns the Depreciation accumulated within a span over all assets of a given class
    ''' </summary>
    ''' <param name="ArgClassNumber"></param>
    ''' <param name="ArgEntity"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function AccumulatedDepreciation(ByVal ArgClassNumber As String, ByVal ArgEntity As Entity) As Decimal
        AccumulatedDepreciation = Nothing

        For Each Asset As Asset In ArgEntity.AssetCollection.Items
            If Asset.AssetClassNumber.Equals(ArgClassNumber) Then
                ' Every asset of the class is cast to PhysicalAsset, so only physical class
                ' numbers may be passed here. The callers pass a physical asset's class or a class
                ' with IsPhysical set. The sum covers every asset of the class in the entity,
                ' including assets filtered out of this report.
                AccumulatedDepreciation += AccumulatedDepreciation(CType(Asset, PhysicalAsset), ArgEntity)
            End If
        Next
    End Function


    ''' <summary>
    ''' Since Asset class has no idea of the start and end date this is the only way we can
    ''' incorporate accumulated depreciation for full assets since the properties are subsidiary
    ''' to Physical
    ''' </summary>
    ''' <param name="ArgEntity"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function AccumulatedDepreciation(ByVal ArgEntity As Entity) As Decimal
        AccumulatedDepreciation = Nothing

        For Each AssetClass As AssetClass In ArgEntity.AssetClassCollection.Items
            If (AssetClass.IsPhysical) Then
                ' Full depreciation adds up only the classes with IsPhysical set.
                AccumulatedDepreciation += AccumulatedDepreciation(AssetClass.Number, ArgEntity)
            End If
        Next
    End Function

    ''' <summary>
    ''' Returns the Depreciation accumulated within the period over the physical assets on this report
    ''' </summary>
    Private Shared Function ReportedDepreciation(ByVal ArgEntity As Entity) As Decimal
        Dim Total As Decimal = 0
        For Each Asset As Asset In ColAssetsInOrder
            If TypeOf Asset Is PhysicalAsset Then Total += AccumulatedDepreciation(CType(Asset, PhysicalAsset), ArgEntity)
        Next
        Return Total
    End Function

    ''' <summary>
    ''' Provide a way to get the start and end revaluations when a start revaluation may not exist when it
    ''' should have i.e. the acquisition date will involve a start revaluation hence the need for this
    ''' function.
    ''' MODIFIED TO preceed acquisition with an open mkt where there is no entry in the revaluation collection for the given opening date
    ''' </summary>
    ''' <param name="ArgAsset"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function GetStartRevaluation(ByVal ArgAsset As Asset) As Revaluation

        Dim dtmStartDate As Date = DateStartReport
        If TypeOf ArgAsset Is PhysicalAsset Then 'asset is physical asset
            ' For a physical asset acquired on or after the report start, a start valuation dated
            ' at the start date is built from the asset's value on the end date. Its start and end
            ' values are then equal. For example, an asset bought mid-period worth 500,000 at the
            ' end also starts at 500,000, so its increase in value is 0 and only its net earnings
            ' count toward its return.
            If Not dtmStartDate > CType(ArgAsset, PhysicalAsset).AcquisitionDate Then 'start date is on or before acquisition
                'create a revaluation to preceed the acquisition
                Dim dblRevalAmount As Decimal = CType(ArgAsset, PhysicalAsset).ValueAsAt(DateEndReport)
                Dim revalStart As New Revaluation(dtmStartDate, ArgAsset, dblRevalAmount, Nothing)
                'Return open market revaluation
                Return revalStart
            Else
                Return ArgAsset.RevaluationCollection.GetRevaluation(dtmStartDate)
            End If
        Else 'asset is financial
            'standard code from the asset class
            Dim dblUnitValue As Decimal = CType(ArgAsset, FinancialBase).AdjustedStartingMarketValuePerUnit(DateStartReport, DateEndReport)

            'get the united value for the start of the period
            Dim revalDefault As New Revaluation(dtmStartDate, ArgAsset, dblUnitValue, Nothing)

            ' For a financial asset this is a per-unit value from
            ' AdjustedStartingMarketValuePerUnit, wrapped as a Revaluation dated at the start.
            ' Callers multiply it by the quantity held on the end date.
            Return revalDefault
        End If

    End Function

    ''' <summary>
    ''' If the evaluation the asset put its value on being at the end of the reporting
    ''' period real easy to return the end revaluation
    ''' </summary>
    ''' <param name="ArgAsset"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function GetEndRevaluation(ByVal ArgAsset As Asset) As Revaluation
        Return ArgAsset.RevaluationCollection.GetRevaluation(DateEndReport)
    End Function


End Class
