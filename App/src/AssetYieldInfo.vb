' Builds a yield report dataset for one entity as at a report end date. CreateDataSet picks the
' assets that match the requested type and class and are held at the end date, then reorders them
' so each financial block's holdings sit together. It then writes one row per asset with
' per-asset, per-block, per-class and grand cost, market, income and yield columns, and can append
' one row per active bank account. Every helper reads and fills the Shared fields, which
' CreateDataSet resets at the start of each run; the caches are keyed by class number or by class
' number joined to block code. The helpers therefore depend on the report dates, the cash flag,
' the entity revenue and expense tables and ColAssetsInOrder being set first, and their results
' hold only within that one run.
Option Strict On
Option Explicit On 
Imports System.data

''' <summary>
''' All members are Shared, so the class is used without an instance. The state of one report run
''' stays visible to every helper until the next CreateDataSet call replaces it.
''' </summary>
Public Class AssetYieldInfo

    ' declared variables
    Private Shared DateStartReport As Date
    Private Shared DateEndReport As Date
    ''' <summary>
    ''' Holds the grouped list of reported assets. Class costs, class market totals, class
    ''' quantities and the grand totals all sum over this list, so only assets chosen for the report
    ''' count towards them.
    ''' </summary>
    Private Shared ColAssetsInOrder As ArrayList
    ''' <summary>
    ''' When set, the grand totals and full yields also take in the cash asset looked up by the ID
    ''' "AST00001", and cash rows are appended.
    ''' </summary>
    Private Shared BlnIncludeCash As Boolean

    ''' <summary>
    ''' These caches are keyed by class number. The quantity cache key also includes the date as
    ''' short date text, so one class at two dates keeps two entries.
    ''' </summary>
    Private Shared hshMarketTotalsForClasses As Hashtable
    Private Shared hshCostTotalsForClasses As Hashtable
    Private Shared hshQuantitiesOwnedInClasses As Hashtable
    ''' <summary>
    ''' These caches are keyed by class number joined directly to block code, the same key the row
    ''' loop uses for hshFinancialBlock.
    ''' </summary>
    Private Shared hshCostPerUnitTotalsForBlocks As Hashtable
    Private Shared hshCostTotalsForBlocks As Hashtable
    ''' <summary>
    ''' These hold per-asset revenue and expense for the report window, keyed by asset ID text.
    ''' Block and class income caches are built by summing entries from these two tables.
    ''' </summary>
    Private Shared hshEntityRevenue As Hashtable
    Private Shared hshEntityExpense As Hashtable
    Private Shared hshBlockRevenue As Hashtable
    Private Shared hshBlockExpense As Hashtable
    Private Shared hshAssetClassRevenue As Hashtable
    Private Shared hshAssetClassExpense As Hashtable
    ''' <summary>
    ''' These cache the FinancialBlock object and its unit total for each block, so every holding of
    ''' the same block reuses one lookup within the run.
    ''' </summary>
    Private Shared hshFinancialBlock As Hashtable
    Private Shared hshFinancialBlockUnits As Hashtable

    ''' <summary>
    ''' A value of zero here means "not yet computed". A grand total or yield that really is zero is
    ''' therefore recomputed every time it is asked for.
    ''' </summary>
    Private Shared decYieldByCostFullTotal As Decimal
    Private Shared decYieldByMarketFullTotal As Decimal
    Private Shared decCostFinalTotal As Decimal
    Private Shared decMarketFinalTotal As Decimal


    ''' <summary>
    ''' ArgAssetTypeCode selects ALL, FIN or PHY, ignoring case and surrounding spaces; any other
    ''' value selects no assets. ArgAssetClassCode narrows FIN or PHY to one class unless it is ALL.
    ''' ArgRef receives progress updates, and ArgInclNotes appends account notes to asset names. The
    ''' returned AssetYieldSet holds one row per asset in grouped order, with cash rows last.
    ''' </summary>
    Public Shared Function CreateDataSet(ByVal ArgAssetTypeCode As String, ByVal ArgAssetClassCode As String, ByVal ArgIncludeCash As Boolean, ByVal ArgDateStartReport As Date, ByVal ArgDateEndReport As Date, ByRef ArgRef As FrmReportProgress, ByVal ArgInclNotes As Boolean, ByVal ArgEntity As Entity) As AssetYieldSet

        ' reinitialise the static dataset counters
        hshMarketTotalsForClasses = New Hashtable
        hshCostTotalsForClasses = New Hashtable
        hshQuantitiesOwnedInClasses = New Hashtable
        hshCostPerUnitTotalsForBlocks = New Hashtable
        hshCostTotalsForBlocks = New Hashtable
        hshEntityRevenue = New Hashtable
        hshEntityExpense = New Hashtable
        hshBlockRevenue = New Hashtable
        hshBlockExpense = New Hashtable
        hshAssetClassRevenue = New Hashtable
        hshAssetClassExpense = New Hashtable
        hshFinancialBlock = New Hashtable
        hshFinancialBlockUnits = New Hashtable

        decYieldByCostFullTotal = 0
        decYieldByMarketFullTotal = 0
        decCostFinalTotal = 0
        decMarketFinalTotal = 0

        ' These values are stored in Shared fields because the helper functions read them from
        ' there rather than taking them as parameters.
        DateStartReport = ArgDateStartReport
        DateEndReport = ArgDateEndReport
        BlnIncludeCash = ArgIncludeCash

        Dim AssetTypeCode As String = ArgAssetTypeCode.ToUpper.Trim
        Dim AssetClassCode As String


        ' create the collection of assets to be reported on
        Dim colAssets As ArrayList
        Dim colTempAssets As New ArrayList

        ' The start time is used only for the elapsed time written to the console at the end; it
        ' has no effect on the dataset.
        Dim TimeStart As TimeSpan = Date.Now.TimeOfDay
        ' These calls replace the empty tables created above with per-asset revenue and expense
        ' totals for the report window. Later code casts the keys to String asset IDs and the
        ' values to Decimal.
        hshEntityRevenue = GetTotalRevenue(ArgDateStartReport, ArgDateEndReport, Nothing, True)
        hshEntityExpense = GetTotalExpenses(ArgDateStartReport, ArgDateEndReport, Nothing, True)

        ' if "ALL", add all the assets
        If AssetTypeCode = "ALL" Then
            ' Cash is skipped here; it reaches the report only as bank account rows from
            ' InsertCashInformation. A standard holding qualifies if it was bought on or before
            ' the end date and the units owned at that date are non-zero. A derivative qualifies
            ' if it was taken or written by the end date, still has units, and its action is Take.
            For Each Asset As Asset In ArgEntity.AssetCollection.Items
                ' filter out any purchases and sales beyond the report end date
                If TypeOf Asset Is FinancialBase Then
                    If TypeOf Asset Is Cash Then
                    ElseIf TypeOf Asset Is FinancialStandard Then
                        If CType(Asset, FinancialStandard).PurchaseDate <= DateEndReport AndAlso CType(Asset, FinancialBase).NumberOfUnitsOwned(DateEndReport) <> 0 Then colTempAssets.Add(Asset)
                    ElseIf TypeOf Asset Is FinancialDerivative Then
                        If CType(Asset, FinancialDerivative).DateTakenOrWritten <= DateEndReport AndAlso CType(Asset, FinancialBase).NumberOfUnitsOwned(DateEndReport) <> 0 AndAlso CType(Asset, FinancialDerivative).DerivativeAction = DerivativeAction.Take Then colTempAssets.Add(Asset)
                    End If
                Else
                    ' Any asset that is not FinancialBase is cast to PhysicalAsset, so the
                    ' collection must hold no other kind. A SaleDate equal to the default Date
                    ' value counts as unsold. Only masters are added directly. A non-master
                    ' reaches the list only through its master's AllImprovements, and each
                    ' improvement must pass the same acquired-and-unsold test on its own.
                    If CType(Asset, PhysicalAsset).AcquisitionDate <= DateEndReport And (CType(Asset, PhysicalAsset).SaleDate = #12:00:00 AM# OrElse CType(Asset, PhysicalAsset).SaleDate > DateEndReport) Then
                        ' add all physical assets
                        If CType(Asset, PhysicalAsset).IsMaster Then
                            colTempAssets.Add(Asset)
                            For Each PhysAsset As PhysicalAsset In CType(Asset, PhysicalAsset).AllImprovements
                                If PhysAsset.AcquisitionDate <= DateEndReport AndAlso (PhysAsset.SaleDate = #12:00:00 AM# OrElse PhysAsset.SaleDate > DateEndReport) Then colTempAssets.Add(PhysAsset)
                            Next
                        End If
                    ElseIf CType(Asset, PhysicalAsset).IsMaster Then
                        For Each PhysAsset As PhysicalAsset In CType(Asset, PhysicalAsset).AllImprovements
                            If PhysAsset.AcquisitionDate <= DateEndReport AndAlso (PhysAsset.SaleDate = #12:00:00 AM# OrElse PhysAsset.SaleDate > DateEndReport) Then colTempAssets.Add(PhysAsset)
                        Next
                    End If
                End If
            Next

        ElseIf AssetTypeCode = "FIN" Then

            ' The class code is trimmed and upper-cased only for the test against ALL.
            AssetClassCode = ArgAssetClassCode.Trim.ToUpper

            ' add all financial assets
            If AssetClassCode = "ALL" Then
                For Each Asset As Asset In ArgEntity.AssetCollection.Items
                    If TypeOf Asset Is Cash Then
                    ElseIf TypeOf Asset Is FinancialStandard Then
                        If CType(Asset, FinancialStandard).PurchaseDate <= DateEndReport AndAlso CType(Asset, FinancialBase).NumberOfUnitsOwned(DateEndReport) <> 0 Then colTempAssets.Add(Asset)
                    ElseIf TypeOf Asset Is FinancialDerivative Then
                        If CType(Asset, FinancialDerivative).DateTakenOrWritten <= DateEndReport AndAlso CType(Asset, FinancialBase).NumberOfUnitsOwned(DateEndReport) <> 0 AndAlso CType(Asset, FinancialDerivative).DerivativeAction = DerivativeAction.Take Then colTempAssets.Add(Asset)
                    End If
                Next

            Else
                ' get only the assets within the stipulated class
                Dim strDesiredAssetClass As String = ArgAssetClassCode
                ' The class match uses ArgAssetClassCode exactly as passed, not trimmed or
                ' upper-cased, so it must equal AssetClassNumber character for character. Holdings
                ' are filtered by the same date, unit and Take rules as in the ALL branch.
                For Each assTemp As Asset In ArgEntity.AssetCollection.Items
                    ' filter out any purchases and sales beyond the report end date
                    If assTemp.AssetClassNumber = strDesiredAssetClass Then
                        ' add only financial blocks
                        If TypeOf assTemp Is FinancialBase Then
                            If TypeOf assTemp Is FinancialStandard Then
                                If CType(assTemp, FinancialStandard).PurchaseDate <= DateEndReport AndAlso CType(assTemp, FinancialBase).NumberOfUnitsOwned(DateEndReport) <> 0 Then colTempAssets.Add(assTemp)
                            ElseIf TypeOf assTemp Is FinancialDerivative Then
                                If CType(assTemp, FinancialDerivative).DateTakenOrWritten <= DateEndReport AndAlso CType(assTemp, FinancialBase).NumberOfUnitsOwned(DateEndReport) <> 0 AndAlso CType(assTemp, FinancialDerivative).DerivativeAction = DerivativeAction.Take Then colTempAssets.Add(assTemp)
                            End If
                        End If
                    End If
                Next
            End If

        ElseIf AssetTypeCode = "PHY" Then
            Dim strDesiredAssetClass As String

            ' add all physical assets
            strDesiredAssetClass = ArgAssetClassCode.Trim.ToUpper

            ' Physical assets are chosen by the same master and improvement rules as in the ALL
            ' branch; financial assets are ignored.
            If strDesiredAssetClass = "ALL" Then
                For Each Asset As Asset In ArgEntity.AssetCollection.Items

                    If TypeOf Asset Is PhysicalAsset Then
                        If CType(Asset, PhysicalAsset).AcquisitionDate <= DateEndReport And (CType(Asset, PhysicalAsset).SaleDate = #12:00:00 AM# OrElse CType(Asset, PhysicalAsset).SaleDate > DateEndReport) Then
                            If CType(Asset, PhysicalAsset).IsMaster Then
                                colTempAssets.Add(Asset)
                                For Each PhysAsset As PhysicalAsset In CType(Asset, PhysicalAsset).AllImprovements
                                    If PhysAsset.AcquisitionDate <= DateEndReport AndAlso (PhysAsset.SaleDate = #12:00:00 AM# OrElse PhysAsset.SaleDate > DateEndReport) Then colTempAssets.Add(PhysAsset)
                                Next
                            End If
                        ElseIf CType(Asset, PhysicalAsset).IsMaster Then
                            For Each PhysAsset As PhysicalAsset In CType(Asset, PhysicalAsset).AllImprovements
                                If PhysAsset.AcquisitionDate <= DateEndReport AndAlso (PhysAsset.SaleDate = #12:00:00 AM# OrElse PhysAsset.SaleDate > DateEndReport) Then colTempAssets.Add(PhysAsset)
                            Next
                        End If
                    End If
                Next
            Else
                For Each Asset As Asset In ArgEntity.AssetCollection.Items
                    ' As in the FIN branch, the class is compared exactly against the untrimmed
                    ' argument.
                    If Asset.AssetClassNumber = ArgAssetClassCode Then
                        If TypeOf Asset Is PhysicalAsset Then
                            If CType(Asset, PhysicalAsset).AcquisitionDate <= DateEndReport And (CType(Asset, PhysicalAsset).SaleDate = #12:00:00 AM# OrElse CType(Asset, PhysicalAsset).SaleDate > DateEndReport) Then
                                If CType(Asset, PhysicalAsset).IsMaster Then
                                    colTempAssets.Add(Asset)
                                    For Each PhysAsset As PhysicalAsset In CType(Asset, PhysicalAsset).AllImprovements
                                        If PhysAsset.AcquisitionDate <= DateEndReport AndAlso (PhysAsset.SaleDate = #12:00:00 AM# OrElse PhysAsset.SaleDate > DateEndReport) Then colTempAssets.Add(PhysAsset)
                                    Next
                                End If
                            ElseIf CType(Asset, PhysicalAsset).IsMaster Then
                                For Each PhysAsset As PhysicalAsset In CType(Asset, PhysicalAsset).AllImprovements
                                    If PhysAsset.AcquisitionDate <= DateEndReport AndAlso (PhysAsset.SaleDate = #12:00:00 AM# OrElse PhysAsset.SaleDate > DateEndReport) Then colTempAssets.Add(PhysAsset)
                                Next
                            End If
                        End If
                    End If
                Next
            End If
        End If

        ' create the dataset
        Dim NewYieldSet As New AssetYieldSet
        Dim NewRecord As DataRow

        ' prepare the collection in order to reach the dataset
        colAssets = GroupToFinancialBlocks(colTempAssets)

        ' ColAssetsInOrder must be filled before the row loop, because CostTotalClass,
        ' MarketTotalClassTotal, QuantityOwnedClassTotal and the grand totals all sum over it. It
        ' is a separate list holding the same asset references as colAssets.
        ColAssetsInOrder = New ArrayList
        ColAssetsInOrder.AddRange(colAssets)

        ' update the report with the max number of assets in the collection
        ArgRef.UpdateSetMaxValue(colAssets.Count + 4)

        ' iterate through asset collection and populate the dataset
        For Each assTemp As Asset In colAssets

            ' update the report progress bar
            ArgRef.UpdateSetProgress(assTemp.ToString)
            ' Before its row is built, each asset advances the progress form by one step, labelled
            ' with the asset's text. NewRow takes the table's schema, and any column a branch does
            ' not set keeps its default; for example, physical rows get no block cost cell.
            NewRecord = NewYieldSet.Tables(0).NewRow

            ' Every asset that is not FinancialBase takes the physical branch and is cast to
            ' PhysicalAsset.
            If TypeOf assTemp Is FinancialBase Then

                ' cast as a financial base type
                Dim finTemp As FinancialBase = CType(assTemp, FinancialBase)
                NewRecord("AssetName") = CType(finTemp, Asset).ToString

                ' get the note associated with this transaction and add it to the record
                If ArgInclNotes Then
                    Try
                        ' The account note is appended to the name. Any exception from the account
                        ' lookup or the note is swallowed, leaving the bare name.
                        NewRecord("AssetName") = NewRecord("AssetName").ToString & ArgEntity.AccountCollection.GetAccount(CType(assTemp, FinancialBase).AccountNumber).NoteToString
                    Catch
                    End Try
                End If

                NewRecord("AssetCode") = finTemp.Code
                NewRecord("AssetClassName") = ArgEntity.AssetClassCollection.GetByTypeNumber(finTemp.AssetClassNumber).Name
                NewRecord("AssetClassNumber") = CType(finTemp, Asset).AssetClassNumber
                Dim strRevalDate As String = FormatDateAsString(finTemp.RevaluationCollection.MostRecent.RevaluationDate)
                NewRecord("BlockDescriptor") = finTemp.ShortName & " (" & finTemp.Code & ")"
                ' This is the quantity held at the report end date, not today.
                NewRecord("QtyOwnedAsset") = finTemp.NumberOfUnitsOwned(DateEndReport)

                ' improve performance
                Dim Block As FinancialBlock
                ' Block lookups are cached under the class number joined to the code; for example,
                ' class "010" with code "ABC" gives the key "010ABC". Every later holding of the
                ' same block then reuses this FinancialBlock and its unit total.
                If hshFinancialBlock.ContainsKey(CType(finTemp, Asset).AssetClassNumber & finTemp.Code) Then
                    Block = CType(hshFinancialBlock(CType(finTemp, Asset).AssetClassNumber & finTemp.Code), FinancialBlock)
                Else
                    Block = FinancialAssetHelper.FinancialBlock(finTemp.AssetClassNumber, finTemp.Code, DateEndReport, Nothing)
                    hshFinancialBlock.Add(CType(finTemp, Asset).AssetClassNumber & finTemp.Code, Block)
                End If

                ' improve performance
                Dim decTempUnits As Decimal = 0
                If hshFinancialBlockUnits.ContainsKey(CType(finTemp, Asset).AssetClassNumber & finTemp.Code) Then
                    decTempUnits = CType(hshFinancialBlockUnits(CType(finTemp, Asset).AssetClassNumber & finTemp.Code), Decimal)
                Else
                    ' The unit total covers every asset in the block object, not only those chosen
                    ' for the report; for example, holdings of 100 and 50 units give 150.
                    For Each temp As FinancialBase In Block.Assets
                        decTempUnits += temp.NumberOfUnitsOwned(DateEndReport)
                    Next
                    hshFinancialBlockUnits.Add(CType(finTemp, Asset).AssetClassNumber & finTemp.Code, decTempUnits)
                End If

                ' With code ABC and 150 units, the text reads "ABC Summary: 150". The class
                ' summary likewise joins the class name to the cached class quantity.
                NewRecord("QtyOwnedBlockTotal") = finTemp.Code & " Summary: " & decTempUnits
                NewRecord("QtyOwnedClassTotal") = ArgEntity.AssetClassCollection.GetByTypeNumber(finTemp.AssetClassNumber).Name & "  Summary:  " & QuantityOwnedClassTotal(finTemp.AssetClassNumber, DateEndReport)

                Dim decTemp As Decimal
                ' Asset cost is cost base per unit times units at the end date, for example 2.50 ×
                ' 400 = 1,000.00. The block figures are totals over the whole block object, while
                ' the class figure covers reported assets only.
                NewRecord("CostPerUnitAsset") = FormatAsLocalCurrency(finTemp.CostBasePerUnit, 2)
                decTemp = finTemp.CostBasePerUnit * finTemp.NumberOfUnitsOwned(DateEndReport)
                NewRecord("CostTotalAsset") = FormatAsLocalCurrency(decTemp, 2)
                NewRecord("CostPerUnitBlockTotal") = FormatAsLocalCurrency(CostPerUnitBlockTotal(Block), 2)
                NewRecord("CostTotalBlock") = FormatAsLocalCurrency(CostTotalBlockTotal(Block), 2)
                NewRecord("CostTotalClass") = FormatAsLocalCurrency(CostTotalClass(finTemp.AssetClassNumber), 2)

                Dim decMarketTotal As Decimal
                ' GetValueOn may return Nothing when no value applies at the end date. In that
                ' case the per-unit market cell is left unset and the asset's market total stays
                ' 0.
                If Not finTemp.GetValueOn(DateEndReport) Is Nothing Then NewRecord("MarketPerUnitAsset") = FormatAsLocalCurrency(finTemp.GetValueOn(DateEndReport).NewValue, 2)
                If Not finTemp.GetValueOn(DateEndReport) Is Nothing Then decMarketTotal = finTemp.GetValueOn(DateEndReport).NewValue * finTemp.NumberOfUnitsOwned(DateEndReport)
                NewRecord("MarketTotalAsset") = FormatAsLocalCurrency(decMarketTotal, 2)
                NewRecord("MarketPerUnitBlockTotal") = FormatAsLocalCurrency(MarketPerUnitBlockTotal(Block), 2)
                NewRecord("MarketTotalBlockTotal") = FormatAsLocalCurrency(MarketTotalBlockTotal(Block), 2)
                NewRecord("MarketTotalClassTotal") = FormatAsLocalCurrency(MarketTotalClassTotal(finTemp.AssetClassNumber), 2)

                ' populate the income/rate of return columns
                Dim decRevenue As Decimal = CType(hshEntityRevenue(CType(finTemp, Asset).ID), Decimal)
                Dim decExpense As Decimal = CType(hshEntityExpense(CType(finTemp, Asset).ID), Decimal)

                NewRecord("IncomeAsset") = FormatAsLocalCurrency(decRevenue - decExpense, 2)

                ' Block income sums the entries of every asset in the block and is cached per
                ' block, so later holdings of the same block show the same figure.
                Dim decRevBlockTotal As Decimal = GetTotalBlockRevenue(Block)
                Dim decExpBlockTotal As Decimal = GetTotalBlockExpense(Block)
                NewRecord("IncomeBlockTotal") = FormatAsLocalCurrency(decRevBlockTotal - decExpBlockTotal, 2)

                ' rate of return on block total
                If decimal.Parse(CType(NewRecord("CostTotalBlock"), String), Globalization.NumberStyles.Currency, GlobalValues.CurrentEntity.CultureInfo) <> 0 Then
                    NewRecord("YieldByCostBlockTotal") = FormatNumber(((decRevBlockTotal - decExpBlockTotal) / Decimal.Parse(CType(NewRecord("CostTotalBlock"), String), Globalization.NumberStyles.Currency, GlobalValues.CurrentEntity.CultureInfo)) * 100, 4, True) & " %"
                Else
                    NewRecord("YieldByCostBlockTotal") = "0.0000 %"
                End If

                ' This is the same calculation with the block market total as the divisor.
                If decimal.Parse(CType(NewRecord("MarketTotalBlockTotal"), String), Globalization.NumberStyles.Currency, GlobalValues.CurrentEntity.CultureInfo) <> 0 Then
                    NewRecord("YieldByMarketBlockTotal") = FormatNumber(((decRevBlockTotal - decExpBlockTotal) / Decimal.Parse(CType(NewRecord("MarketTotalBlockTotal"), String), Globalization.NumberStyles.Currency, GlobalValues.CurrentEntity.CultureInfo)) * 100, 4, True) & " %"
                Else
                    NewRecord("YieldByMarketBlockTotal") = "0.0000 %"
                End If

                ' rate of return for class total
                If decimal.Parse(CType(NewRecord("CostTotalClass"), String), Globalization.NumberStyles.Currency, GlobalValues.CurrentEntity.CultureInfo) <> 0 Then
                    Dim decClassRev As Decimal = GetClassRevenue(finTemp.AssetClassNumber, ArgEntity)
                    Dim decClassExp As Decimal = GetClassExpenses(finTemp.AssetClassNumber, ArgEntity)
                    Dim decCost As Decimal = CostTotalClass(finTemp.AssetClassNumber)
                    NewRecord("YieldByCostClassTotal") = FormatNumber(((decClassRev - decClassExp) / decCost) * 100, 4, True) & " %"
                Else
                    NewRecord("YieldByCostClassTotal") = "0.0000 %"
                End If


                ' This is the same as the class cost yield, but divided by the class market total.
                If decimal.Parse(CType(NewRecord("MarketTotalClassTotal"), String), Globalization.NumberStyles.Currency, GlobalValues.CurrentEntity.CultureInfo) <> 0 Then
                    Dim decClassRev As Decimal = GetClassRevenue(finTemp.AssetClassNumber, ArgEntity)
                    Dim decClassExp As Decimal = GetClassExpenses(finTemp.AssetClassNumber, ArgEntity)
                    Dim decCost As Decimal = MarketTotalClassTotal(finTemp.AssetClassNumber)
                    NewRecord("YieldByMarketClassTotal") = FormatNumber(((decClassRev - decClassExp) / decCost) * 100, 4, True) & " %"
                Else
                    NewRecord("YieldByMarketClassTotal") = "0.0000 %"
                End If

                ' rate of return for grand/full total
                NewRecord("CostTotalTotal") = FormatAsLocalCurrency(CostTotalTotal(ArgEntity), 2)
                NewRecord("MarketTotalFullTotal") = FormatAsLocalCurrency(MarketTotalFullTotal(ArgEntity), 2)
                If decYieldByMarketFullTotal = 0 Then decYieldByMarketFullTotal = YieldByMarketFullTotal(ArgEntity)
                NewRecord("YieldByMarketFullTotal") = FormatNumber(decYieldByMarketFullTotal * 100, 4, True) & " %"
                If decYieldByCostFullTotal = 0 Then decYieldByCostFullTotal = YieldByCostFullTotal(ArgEntity)
                NewRecord("YieldByCostFullTotal") = FormatNumber(decYieldByCostFullTotal * 100, 4, True) & " %"


            Else

                ' cast as a physical asset
                Dim PhyTemp As PhysicalAsset = CType(assTemp, PhysicalAsset)
                ' Rows come out master first, then its improvements, because the filter adds them
                ' in that order and GroupToFinancialBlocks leaves physical assets in place.
                ' Improvements are indented by four spaces under their master.
                If PhyTemp.IsMaster Then
                    NewRecord("AssetName") = PhyTemp.ShortName

                    ' get the note associated with this transaction and add it to the record
                    If ArgInclNotes Then
                        Try
                            NewRecord("AssetName") = NewRecord("AssetName").ToString & ArgEntity.AccountCollection.GetAccount(PhyTemp.AccountNumber).NoteToString
                        Catch
                        End Try
                    End If

                Else
                    NewRecord("AssetName") = "    " & PhyTemp.ShortName

                    ' get the note associated with this transaction and add it to the record
                    If ArgInclNotes Then
                        Try
                            NewRecord("AssetName") = NewRecord("AssetName").ToString & ArgEntity.AccountCollection.GetAccount(PhyTemp.AccountNumber).NoteToString
                        Catch
                        End Try
                    End If
                End If
                ' Physical assets have no code, block or unit count, so these cells are blank and
                ' the quantity is the fixed text 1.
                NewRecord("AssetCode") = ""
                NewRecord("AssetClassName") = ArgEntity.AssetClassCollection.GetByTypeNumber(PhyTemp.AssetClassNumber).Name
                NewRecord("AssetClassNumber") = PhyTemp.AssetClassNumber
                NewRecord("BlockDescriptor") = ""
                NewRecord("QtyOwnedAsset") = "1"
                NewRecord("QtyOwnedBlockTotal") = ""
                NewRecord("QtyOwnedClassTotal") = ArgEntity.AssetClassCollection.GetByTypeNumber(PhyTemp.AssetClassNumber).Name & "  Summary: "

                ' populate all the cost columns with the same value
                NewRecord("CostPerUnitAsset") = FormatAsLocalCurrency(PhyTemp(DateEndReport), 2)
                NewRecord("CostTotalAsset") = FormatAsLocalCurrency(PhyTemp(DateEndReport), 2)
                NewRecord("CostTotalClass") = FormatAsLocalCurrency(CostTotalClass(PhyTemp.AssetClassNumber), 2)
                NewRecord("CostPerUnitBlockTotal") = "     "

                ' populate the market columns
                NewRecord("MarketPerUnitAsset") = FormatAsLocalCurrency(PhyTemp.ValueAsAt(DateEndReport), 2)
                NewRecord("MarketTotalAsset") = FormatAsLocalCurrency(PhyTemp.ValueAsAt(DateEndReport), 2)
                NewRecord("MarketTotalClassTotal") = FormatAsLocalCurrency(MarketTotalClassTotal(PhyTemp.AssetClassNumber), 2)

                ' populate the rate of return for class total
                If decimal.Parse(CType(NewRecord("CostTotalClass"), String), Globalization.NumberStyles.Currency, GlobalValues.CurrentEntity.CultureInfo) <> 0 Then
                    Dim decClassRev As Decimal = GetClassRevenue(PhyTemp.AssetClassNumber, ArgEntity)
                    Dim decClassExp As Decimal = GetClassExpenses(PhyTemp.AssetClassNumber, ArgEntity)
                    Dim decCost As Decimal = CostTotalClass(PhyTemp.AssetClassNumber)
                    NewRecord("YieldByCostClassTotal") = FormatNumber(((decClassRev - decClassExp) / decCost) * 100, 4, True) & " %"
                Else
                    NewRecord("YieldByCostClassTotal") = "0.0000 %"
                End If


                If decimal.Parse(CType(NewRecord("MarketTotalClassTotal"), String), Globalization.NumberStyles.Currency, GlobalValues.CurrentEntity.CultureInfo) <> 0 Then
                    Dim decClassRev As Decimal = GetClassRevenue(PhyTemp.AssetClassNumber, ArgEntity)
                    Dim decClassExp As Decimal = GetClassExpenses(PhyTemp.AssetClassNumber, ArgEntity)
                    Dim decCost As Decimal = MarketTotalClassTotal(PhyTemp.AssetClassNumber)
                    NewRecord("YieldByMarketClassTotal") = FormatNumber(((decClassRev - decClassExp) / decCost) * 100, 4, True) & " %"
                Else
                    NewRecord("YieldByMarketClassTotal") = "0.0000 %"
                End If

                ' rate of return for grand/full total
                NewRecord("CostTotalTotal") = FormatAsLocalCurrency(CostTotalTotal(ArgEntity), 2)
                NewRecord("MarketTotalFullTotal") = FormatAsLocalCurrency(MarketTotalFullTotal(ArgEntity), 2)
                If decYieldByMarketFullTotal = 0 Then decYieldByMarketFullTotal = YieldByMarketFullTotal(ArgEntity)
                NewRecord("YieldByMarketFullTotal") = FormatNumber(decYieldByMarketFullTotal * 100, 4, True) & " %"
                If decYieldByCostFullTotal = 0 Then decYieldByCostFullTotal = YieldByCostFullTotal(ArgEntity)
                NewRecord("YieldByCostFullTotal") = FormatNumber(decYieldByCostFullTotal * 100, 4, True) & " %"
            End If

            ' read in to the dataset
            NewYieldSet.Tables(0).Rows.Add(NewRecord)
            NewYieldSet.AcceptChanges()
        Next


        ' add the cash details to the report
        If ArgIncludeCash Then
            ' Cash rows are appended after all asset rows and reuse the grand totals already
            ' cached during the loop. InsertCashInformation returns the same dataset it was given.
            NewYieldSet = InsertCashInformation(NewYieldSet, ArgEntity)
        End If

        ' The elapsed time between the start and end times of day is written to the console.
        Dim TimeFinish As TimeSpan = Date.Now.TimeOfDay
        Dim IntTime As TimeSpan = TimeFinish - TimeStart
        Console.WriteLine(IntTime.ToString)

        Return NewYieldSet

    End Function

    ''' <summary>
    ''' Sums the entity revenue of every asset in the block, skipping assets with no entry, and
    ''' caches the sum under the class number joined to the block code. For example, entries of 60
    ''' and 40 give 100, and each later holding of that block reads 100 from the cache.
    ''' </summary>
    Private Shared Function GetTotalBlockRevenue(ByVal ArgBlock As FinancialBlock) As Decimal
        If hshBlockRevenue.ContainsKey(ArgBlock.ClassNumber & ArgBlock.Code) Then
            Return CType(hshBlockRevenue(ArgBlock.ClassNumber & ArgBlock.Code), Decimal)
        Else
            Dim dec As Decimal = 0
            For Each assAsset As Asset In ArgBlock.Assets
                If hshEntityRevenue.ContainsKey(assAsset.ID) Then
                    dec = dec + CType(hshEntityRevenue(assAsset.ID), Decimal)
                End If
            Next
            hshBlockRevenue.Add(ArgBlock.ClassNumber & ArgBlock.Code, dec)
            Return dec
        End If
    End Function

    ''' <summary>
    ''' Works like GetTotalBlockRevenue, but sums the expense table and caches into hshBlockExpense.
    ''' </summary>
    Private Shared Function GetTotalBlockExpense(ByVal ArgBlock As FinancialBlock) As Decimal
        If hshBlockExpense.ContainsKey(ArgBlock.ClassNumber & ArgBlock.Code) Then
            Return CType(hshBlockExpense(ArgBlock.ClassNumber & ArgBlock.Code), Decimal)
        Else
            Dim dec As Decimal = 0
            For Each assAsset As Asset In ArgBlock.Assets
                If hshEntityExpense.ContainsKey(assAsset.ID) Then
                    dec = dec + CType(hshEntityExpense(assAsset.ID), Decimal)
                End If
            Next

            hshBlockExpense.Add(ArgBlock.ClassNumber & ArgBlock.Code, dec)
            Return dec
        End If
    End Function

    ''' <summary>
    ''' Returns the assets reordered so that all financial holdings of one block follow the first
    ''' one met. A physical asset keeps its place in the order. On meeting a financial asset not yet
    ''' placed, the whole input is scanned, and each financial asset with the same class number and
    ''' the same code (trimmed, case ignored) is appended. For example, F1(A,"X"), P1, F2(B,"Y"),
    ''' F3(A,"x ") becomes F1, F3, P1, F2. The Contains checks skip assets already placed.
    ''' </summary>
    Private Shared Function GroupToFinancialBlocks(ByVal ArgCollection As ArrayList) As ArrayList
        ' groups assets from the same asset blocks IN ORDER

        Dim arlAs As New ArrayList

        For Each Ass As Asset In ArgCollection

            ' put back in any physical assets first in the order they were in the collection
            If TypeOf Ass Is PhysicalAsset Then
                arlAs.Add(Ass)
            Else

                Dim FinancialTemp As FinancialBase = CType(Ass, FinancialBase)
                ' except in the case of financial assets whose block has already been listed
                If Not arlAs.Contains(FinancialTemp) Then
                    ' iterate through and find all assets of the same block as the one just encountered in the first loop
                    For Each FinAsset As Asset In ArgCollection
                        If TypeOf FinAsset Is FinancialBase Then
                            ' add the item if it is of the same block as the financial asset just encountered in the first loop
                            If CType(FinAsset, FinancialBase).AssetClassNumber.Equals(FinancialTemp.AssetClassNumber) And CType(FinAsset, FinancialBase).Code.Trim.ToUpper.Equals(FinancialTemp.Code.Trim.ToUpper) And Not arlAs.Contains(FinAsset) Then arlAs.Add(FinAsset)
                        End If
                    Next
                End If
            End If

        Next

        Return arlAs

    End Function

    ''' <summary>
    ''' Totals entity revenue for one class by resolving each key of hshEntityRevenue to its asset
    ''' with GetObjectById, so every key must resolve to an asset. Class numbers are compared
    ''' exactly. The result is cached per class and reused by the class yields and the full yields.
    ''' </summary>
    Private Shared Function GetClassRevenue(ByVal ArgAssetClassNumber As String, ByVal ArgEntity As Entity) As Decimal

        If hshAssetClassRevenue.ContainsKey(ArgAssetClassNumber) Then
            Return CType(hshAssetClassRevenue(ArgAssetClassNumber), Decimal)
        Else
            Dim decTotal As Decimal = 0
            For Each strtemp As String In hshEntityRevenue.Keys
                Dim assset As Asset = CType(ArgEntity.AssetCollection.GetObjectById(strtemp), Asset)
                If assset.AssetClassNumber.Equals(ArgAssetClassNumber) Then decTotal += CType(hshEntityRevenue(strtemp), Decimal)
            Next
            hshAssetClassRevenue.Add(ArgAssetClassNumber, decTotal)
            Return decTotal
        End If

    End Function

    ''' <summary>
    ''' Works like GetClassRevenue, but over the expense table, caching into hshAssetClassExpense.
    ''' </summary>
    Private Shared Function GetClassExpenses(ByVal ArgAssetClassNumber As String, ByVal ArgEntity As Entity) As Decimal

        If hshAssetClassExpense.ContainsKey(ArgAssetClassNumber) Then
            Return CType(hshAssetClassExpense(ArgAssetClassNumber), Decimal)
        Else
            Dim decTotal As Decimal = 0
            For Each strtemp As String In hshEntityExpense.Keys
                Dim assset As Asset = CType(ArgEntity.AssetCollection.GetObjectById(strtemp), Asset)
                If assset.AssetClassNumber.Equals(ArgAssetClassNumber) Then decTotal += CType(hshEntityExpense(strtemp), Decimal)
            Next
            hshAssetClassExpense.Add(ArgAssetClassNumber, decTotal)
            Return decTotal
        End If

    End Function
    ''' <summary>
    ''' Sums the units owned at ArgDateAsAt by the financial assets of the class in
    ''' ColAssetsInOrder; physical assets are ignored. The cache key joins the class number to the
    ''' date's short date text in the entity culture.
    ''' </summary>
    Private Shared Function QuantityOwnedClassTotal(ByVal ArgAssetClassNumber As String, ByVal ArgDateAsAt As Date) As Decimal

        ' adds the quantities for all assets within this class as at the report end date

        If hshQuantitiesOwnedInClasses.ContainsKey(ArgAssetClassNumber & ArgDateAsAt.ToString("d", GlobalValues.CurrentEntity.CultureInfo)) Then
            Return CType(hshQuantitiesOwnedInClasses(ArgAssetClassNumber & ArgDateAsAt.ToString("d", GlobalValues.CurrentEntity.CultureInfo)), Decimal)
        Else
            Dim decTotal As Decimal
            For Each assAsset As Asset In ColAssetsInOrder
                If TypeOf assAsset Is FinancialBase AndAlso assAsset.AssetClassNumber.Equals(ArgAssetClassNumber) Then decTotal += CType(assAsset, FinancialBase).NumberOfUnitsOwned(ArgDateAsAt)
            Next

            hshQuantitiesOwnedInClasses.Add(ArgAssetClassNumber & ArgDateAsAt.ToString("d", GlobalValues.CurrentEntity.CultureInfo), decTotal)
            Return decTotal
        End If

    End Function

    ''' <summary>
    ''' Returns the weighted cost per unit: total cost (cost per unit × units at the end date, asset
    ''' by asset) divided by total units. For example, 100 units at 2.00 and 300 at 3.00 give (200 +
    ''' 900) / 400 = 2.75. Zero total units gives and caches 0 rather than dividing.
    ''' </summary>
    Private Shared Function CostPerUnitBlockTotal(ByVal ArgBlock As FinancialBlock) As Decimal

        ' returns the total cost per unit of the block

        If hshCostPerUnitTotalsForBlocks.ContainsKey(ArgBlock.ClassNumber & ArgBlock.Code) Then
            Return CType(hshCostPerUnitTotalsForBlocks(ArgBlock.ClassNumber & ArgBlock.Code), Decimal)
        Else
            Dim decTotalValue As Decimal, decTotalUnits As Decimal
            For Each FinAss As FinancialBase In ArgBlock.Assets
                decTotalValue = (FinAss.CostBasePerUnit * FinAss.NumberOfUnitsOwned(DateEndReport)) + decTotalValue
                decTotalUnits = FinAss.NumberOfUnitsOwned(DateEndReport) + decTotalUnits
            Next

            If decTotalUnits <> 0 Then
                hshCostPerUnitTotalsForBlocks.Add(ArgBlock.ClassNumber & ArgBlock.Code, (decTotalValue / decTotalUnits))
                Return (decTotalValue / decTotalUnits)
            Else
                hshCostPerUnitTotalsForBlocks.Add(ArgBlock.ClassNumber & ArgBlock.Code, 0)
                Return 0
            End If
        End If

    End Function

    ''' <summary>
    ''' Returns the block's total cost, cost per unit × units at the end date summed over the block;
    ''' the example above gives 1,100.00. The result is cached per block key.
    ''' </summary>
    Private Shared Function CostTotalBlockTotal(ByVal ArgBlock As FinancialBlock) As Decimal

        ' returns the total cost for the block

        If hshCostTotalsForBlocks.ContainsKey(ArgBlock.ClassNumber & ArgBlock.Code) Then
            Return CType(hshCostTotalsForBlocks(ArgBlock.ClassNumber & ArgBlock.Code), Decimal)
        Else
            Dim decTotalValue As Decimal
            For Each FinAss As FinancialBase In ArgBlock.Assets
                decTotalValue = (FinAss.CostBasePerUnit * FinAss.NumberOfUnitsOwned(DateEndReport)) + decTotalValue
            Next
            hshCostTotalsForBlocks.Add(ArgBlock.ClassNumber & ArgBlock.Code, decTotalValue)
            Return decTotalValue
        End If

    End Function

    ''' <summary>
    ''' Sums cost for reported assets of the class. A financial asset contributes cost base per unit
    ''' × units at the end date, and a physical asset contributes its default indexer value at that
    ''' date. ColAssetsInOrder must already be set.
    ''' </summary>
    Private Shared Function CostTotalClass(ByVal ArgClassNumber As String) As Decimal

        ' returns the total cost for the assetclass

        If hshCostTotalsForClasses.ContainsKey(ArgClassNumber) Then
            Return CType(hshCostTotalsForClasses(ArgClassNumber), Decimal)
        Else
            Dim decTotalValue As Decimal
            For Each Ass As Asset In ColAssetsInOrder
                If Ass.AssetClassNumber.Equals(ArgClassNumber) Then
                    If TypeOf Ass Is FinancialBase Then
                        Dim FinAss As FinancialBase = CType(Ass, FinancialBase)
                        Dim decTemp As Decimal = FinAss.CostBasePerUnit * FinAss.NumberOfUnitsOwned(DateEndReport)
                        decTotalValue = decTotalValue + decTemp
                    Else
                        decTotalValue = decTotalValue + CType(Ass, PhysicalAsset)(DateEndReport)
                    End If
                End If
            Next
            hshCostTotalsForClasses.Add(ArgClassNumber, decTotalValue)
            Return decTotalValue
        End If

    End Function

    ''' <summary>
    ''' This value is not cached and is recomputed for every row. A holding with no value at the end
    ''' date adds its units to the divisor but nothing to the value. For example, 100 units at 5.00
    ''' plus 100 units with no value give 500 / 200 = 2.50.
    ''' </summary>
    Private Shared Function MarketPerUnitBlockTotal(ByVal ArgBlock As FinancialBlock) As Decimal

        ' returns the market value per unit of the block
        Dim decTotalUnits As Decimal, decTotalValue As Decimal

        For Each FinAss As FinancialBase In ArgBlock.Assets
            If Not FinAss.GetValueOn(DateEndReport) Is Nothing _
            Then decTotalValue = (FinAss.GetValueOn(DateEndReport).NewValue * FinAss.NumberOfUnitsOwned(DateEndReport)) + decTotalValue
            decTotalUnits = FinAss.NumberOfUnitsOwned(DateEndReport) + decTotalUnits
        Next

        If decTotalUnits <> 0 Then
            Return (decTotalValue / decTotalUnits)
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Not cached; holdings with no value at the end date contribute 0.
    ''' </summary>
    Private Shared Function MarketTotalBlockTotal(ByVal ArgBlock As FinancialBlock) As Decimal

        ' returns the total market value for the block
        Dim decTotalValue As Decimal
        For Each FinAss As FinancialBase In ArgBlock.Assets
            If Not FinAss.GetValueOn(DateEndReport) Is Nothing _
            Then decTotalValue = (FinAss.GetValueOn(DateEndReport).NewValue * FinAss.NumberOfUnitsOwned(DateEndReport)) + decTotalValue
        Next

        Return decTotalValue

    End Function

    ''' <summary>
    ''' For financial assets this sums value × units at the end date. For physical assets it uses
    ''' the revaluation at that date, and any exception while reading one, such as a missing
    ''' revaluation, simply adds nothing.
    ''' </summary>
    Private Shared Function MarketTotalClassTotal(ByVal ArgClassNumber As String) As Decimal
        ' returns the total market value for the assetclass

        If hshMarketTotalsForClasses.ContainsKey(ArgClassNumber) Then
            Return CType(hshMarketTotalsForClasses(ArgClassNumber), Decimal)
        Else
            Dim decTotalValue As Decimal
            For Each Ass As Asset In ColAssetsInOrder
                If Ass.AssetClassNumber.Equals(ArgClassNumber) Then
                    If TypeOf Ass Is FinancialBase Then
                        Dim FinAss As FinancialBase = CType(Ass, FinancialBase)
                        If Not FinAss.GetValueOn(DateEndReport) Is Nothing _
                        Then decTotalValue += (FinAss.GetValueOn(DateEndReport).NewValue * FinAss.NumberOfUnitsOwned(DateEndReport))
                    Else
                        Dim assPhys As PhysicalAsset = CType(Ass, PhysicalAsset)
                        Try
                            decTotalValue += assPhys.RevaluationCollection.GetRevaluation(DateEndReport).NewValue
                        Catch
                        End Try
                    End If
                End If
            Next

            hshMarketTotalsForClasses.Add(ArgClassNumber, decTotalValue)
            Return decTotalValue
        End If

    End Function

    ''' <summary>
    ''' First collects the distinct class numbers of the reported assets, then adds CostTotalClass
    ''' for each entity class in that list that is not Undefined. A class number absent from the
    ''' entity's class collection therefore adds nothing. With cash included, the cash asset's
    ''' indexed value at the start date is added, matching the cash rows where cost means the start
    ''' balance.
    ''' </summary>
    Private Shared Function CostTotalTotal(ByVal ArgEntity As Entity) As Decimal

        ' returns the total cost for all classes listed

        If decCostFinalTotal <> 0 Then
            Return decCostFinalTotal
        Else

            Dim decTotalValue As Decimal
            Dim ArlFullCostClasses As New ArrayList

            ' filter out all class numbers that aren't included in the report
            For Each Ass As Asset In ColAssetsInOrder
                If ArlFullCostClasses.IndexOf(Ass.AssetClassNumber) = -1 Then ArlFullCostClasses.Add(Ass.AssetClassNumber)
            Next

            For Each FincClass As AssetClass In ArgEntity.AssetClassCollection.Items
                If ArlFullCostClasses.Contains(FincClass.Number) AndAlso Not FincClass.Undefined Then decTotalValue = decTotalValue + CostTotalClass(FincClass.Number)
            Next

            If BlnIncludeCash Then
                decTotalValue = decTotalValue + CType(ArgEntity.AssetCollection.GetObjectById("AST00001"), Cash)(DateStartReport)
            End If

            decCostFinalTotal = decTotalValue
            Return decTotalValue
        End If

    End Function

    ''' <summary>
    ''' Mirrors CostTotalTotal using MarketTotalClassTotal. With cash included, it adds the cash
    ''' asset's value at the end date, matching the cash rows where market means the end balance.
    ''' </summary>
    Private Shared Function MarketTotalFullTotal(ByVal ArgEntity As Entity) As Decimal

        ' returns the total market value for all classes listed

        If decMarketFinalTotal <> 0 Then
            Return decMarketFinalTotal
        Else

            Dim decTotalValue As Decimal, ArlFullCostClasses As New ArrayList

            ' filter out all class numbers that aren't included in the report
            For Each Ass As Asset In ColAssetsInOrder
                If ArlFullCostClasses.IndexOf(Ass.AssetClassNumber) = -1 Then ArlFullCostClasses.Add(Ass.AssetClassNumber)
            Next

            For Each FincClass As AssetClass In ArgEntity.AssetClassCollection.Items
                If ArlFullCostClasses.Contains(FincClass.Number) AndAlso Not FincClass.Undefined Then
                    decTotalValue += MarketTotalClassTotal(FincClass.Number)
                End If
            Next

            If BlnIncludeCash Then
                decTotalValue = decTotalValue + CType(ArgEntity.AssetCollection.GetObjectById("AST00001"), Cash)(DateEndReport)
            End If

            decMarketFinalTotal = decTotalValue
            Return decTotalValue
        End If

    End Function

    ''' <summary>
    ''' Returns full income over the full market total as a fraction; callers multiply by 100.
    ''' Income is class revenue minus expense for each distinct reported class, plus the cash
    ''' asset's class when cash is included. For example, revenue 500, expense 100 and a market
    ''' total of 8,000 give 0.05, shown as "5.0000 %". A zero market total returns 0.
    ''' </summary>
    Private Shared Function YieldByMarketFullTotal(ByVal ArgEntity As Entity) As Decimal
        Dim decExp, decRev As Decimal
        Dim ArlFullCostClasses As New ArrayList

        For Each Ass As Asset In ColAssetsInOrder
            If ArlFullCostClasses.IndexOf(Ass.AssetClassNumber) = -1 Then ArlFullCostClasses.Add(Ass.AssetClassNumber)
        Next

        For Each strAssetClassNumber As String In ArlFullCostClasses
            decRev += GetClassRevenue(strAssetClassNumber, ArgEntity)
            decExp += GetClassExpenses(strAssetClassNumber, ArgEntity)
        Next

        If BlnIncludeCash Then
            Dim csh As Cash = CType(ArgEntity.AssetCollection.GetObjectById("AST00001"), Cash)
            decRev += GetClassRevenue(csh.AssetClassNumber, ArgEntity)
            decExp += GetClassExpenses(csh.AssetClassNumber, ArgEntity)
        End If

        Dim decFullTotal As Decimal = MarketTotalFullTotal(ArgEntity)

        If decFullTotal <> 0 Then
            Return (decRev - decExp) / decFullTotal
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Works the same way as YieldByMarketFullTotal, but divides by CostTotalTotal. For example,
    ''' income 400 over a cost of 10,000 gives 0.04, shown as "4.0000 %".
    ''' </summary>
    Private Shared Function YieldByCostFullTotal(ByVal ArgEntity As Entity) As Decimal
        Dim decExp, decRev As Decimal
        Dim ArlFullCostClasses As New ArrayList

        For Each Ass As Asset In ColAssetsInOrder
            If ArlFullCostClasses.IndexOf(Ass.AssetClassNumber) = -1 Then ArlFullCostClasses.Add(Ass.AssetClassNumber)
        Next

        For Each strAssetClassNumber As String In ArlFullCostClasses
            decRev += GetClassRevenue(strAssetClassNumber, ArgEntity)
            decExp += GetClassExpenses(strAssetClassNumber, ArgEntity)
        Next

        If BlnIncludeCash Then
            Dim csh As Cash = CType(ArgEntity.AssetCollection.GetObjectById("AST00001"), Cash)
            decRev += GetClassRevenue(csh.AssetClassNumber, ArgEntity)
            decExp += GetClassExpenses(csh.AssetClassNumber, ArgEntity)
        End If

        Dim decFullTotal As Decimal = CostTotalTotal(ArgEntity)

        If decFullTotal <> 0 Then
            Return (decRev - decExp) / decFullTotal
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Appends one row per active bank account. The account cells show that account's balance from
    ''' BankAccount's default indexer, with the start date as cost and the end date as market. The
    ''' block and class cells show the single cash asset's value on those dates. Every cash row
    ''' therefore repeats the same block, class, income and yield figures.
    ''' </summary>
    Private Shared Function InsertCashInformation(ByVal ArgDataSet As AssetYieldSet, ByVal ArgEntity As Entity) As AssetYieldSet
        ' inserts information regarding the cash held with the financial institutions

        Dim csh As Cash = CType(ArgEntity.AssetCollection.GetObjectById("AST00001"), Cash)

        For Each BankAcc As BankAccount In ArgEntity.BankAccountCollection.Items
            If BankAcc.IsActive Then

                ' get the account balances as at the start and end dates
                Dim NewRecord As DataRow = ArgDataSet.Tables(0).NewRow
                NewRecord("AssetName") = BankAcc.FinancialInstitution & "  " & BankAcc.Name
                NewRecord("AssetCode") = "CASH"
                NewRecord("AssetClassName") = "Cash"
                NewRecord("AssetClassNumber") = "021"
                ' The descriptor tells the reader that cost means the start-date balance and
                ' market means the end-date balance.
                NewRecord("BlockDescriptor") = "Bank Accounts: (Cost is Balance on " & FormatDateAsString(DateStartReport) & ", Market is Balance on " & FormatDateAsString(DateEndReport) & ")"
                NewRecord("QtyOwnedAsset") = 1
                NewRecord("QtyOwnedBlockTotal") = 1
                NewRecord("QtyOwnedClassTotal") = 1

                ' populate all the cost columns with the same value
                Dim decTemp As Decimal
                NewRecord("CostPerUnitAsset") = FormatAsLocalCurrency(BankAcc(DateStartReport), 2)
                decTemp = BankAcc(DateStartReport)
                NewRecord("CostTotalAsset") = FormatAsLocalCurrency(decTemp, 2)

                ' When the cash asset has no value at the start date, the block and class cost
                ' cells are left unset.
                If Not csh.GetValueOn(DateStartReport) Is Nothing Then
                    NewRecord("CostPerUnitBlockTotal") = FormatAsLocalCurrency(csh.GetValueOn(DateStartReport).NewValue, 2)
                    NewRecord("CostTotalBlock") = FormatAsLocalCurrency(csh.GetValueOn(DateStartReport).NewValue, 2)
                    NewRecord("CostTotalClass") = FormatAsLocalCurrency(csh.GetValueOn(DateStartReport).NewValue, 2)
                End If


                Dim decMarketValueBlockTotal As Decimal
                ' populate the market columns
                NewRecord("MarketPerUnitAsset") = FormatAsLocalCurrency(BankAcc(DateEndReport), 2)
                If Not csh.GetValueOn(DateEndReport) Is Nothing Then decMarketValueBlockTotal = csh.GetValueOn(DateEndReport).NewValue
                NewRecord("MarketTotalAsset") = FormatAsLocalCurrency(BankAcc(DateEndReport), 2)

                If Not csh.GetValueOn(DateEndReport) Is Nothing Then
                    NewRecord("MarketPerUnitBlockTotal") = FormatAsLocalCurrency(csh.GetValueOn(DateEndReport).NewValue, 2)
                    NewRecord("MarketTotalBlockTotal") = FormatAsLocalCurrency(csh.GetValueOn(DateEndReport).NewValue, 2)
                    NewRecord("MarketTotalClassTotal") = FormatAsLocalCurrency(csh.GetValueOn(DateEndReport).NewValue, 2)
                End If


                ' populate the income columns

                ' improve performance
                Dim decBlockRev As Decimal = CType(hshEntityRevenue(csh.ID), Decimal)
                Dim decBlockExp As Decimal = CType(hshEntityExpense(csh.ID), Decimal)
                NewRecord("IncomeAsset") = FormatAsLocalCurrency(decBlockRev - decBlockExp, 2)

                Dim decRevenue As Decimal = CType(hshEntityRevenue(csh.ID), Decimal)
                Dim decExpense As Decimal = CType(hshEntityExpense(csh.ID), Decimal)
                NewRecord("IncomeBlockTotal") = FormatAsLocalCurrency(decRevenue - decExpense, 2)

                ' rate of return on block total
                If decimal.Parse(CType(NewRecord("CostTotalBlock"), String), Globalization.NumberStyles.Currency, GlobalValues.CurrentEntity.CultureInfo) <> 0 Then
                    NewRecord("YieldByCostBlockTotal") = FormatNumber(((decRevenue - decExpense) / Decimal.Parse(CType(NewRecord("CostTotalBlock"), String), Globalization.NumberStyles.Currency, GlobalValues.CurrentEntity.CultureInfo) * 100), 4, True) & " %"
                Else
                    NewRecord("YieldByCostBlockTotal") = "0.0000 %"
                End If

                If decimal.Parse(CType(NewRecord("MarketTotalBlockTotal"), String), Globalization.NumberStyles.Currency, GlobalValues.CurrentEntity.CultureInfo) <> 0 Then
                    NewRecord("YieldByMarketBlockTotal") = FormatNumber(((decRevenue - decExpense) / Decimal.Parse(CType(NewRecord("MarketTotalBlockTotal"), String), Globalization.NumberStyles.Currency, GlobalValues.CurrentEntity.CultureInfo) * 100), 4, True) & " %"
                Else
                    NewRecord("YieldByMarketBlockTotal") = "0.0000 %"
                End If


                ' rate of return for class total
                If decimal.Parse(CType(NewRecord("CostTotalClass"), String), Globalization.NumberStyles.Currency, GlobalValues.CurrentEntity.CultureInfo) <> 0 Then
                    Dim decClassRev As Decimal = GetClassRevenue(csh.AssetClassNumber, ArgEntity)
                    Dim decClassExp As Decimal = GetClassExpenses(csh.AssetClassNumber, ArgEntity)
                    Dim decCashStartValue As Decimal
                    If Not csh.GetValueOn(DateStartReport) Is Nothing Then decCashStartValue = csh.GetValueOn(DateStartReport).NewValue

                    ' rate of return, unless cost is zero
                    If decCashStartValue <> 0 Then
                        NewRecord("YieldByCostClassTotal") = FormatNumber(((decClassRev - decClassExp) / decCashStartValue) * 100, 4, True) & " %"
                    Else
                        NewRecord("YieldByCostClassTotal") = "n/a"
                    End If
                Else
                    NewRecord("YieldByCostClassTotal") = "0.0000 %"
                End If


                ' rate of return for class total
                If decimal.Parse(CType(NewRecord("MarketTotalClassTotal"), String), Globalization.NumberStyles.Currency, GlobalValues.CurrentEntity.CultureInfo) <> 0 Then
                    Dim decRev As Decimal = GetClassRevenue(csh.AssetClassNumber, ArgEntity)
                    Dim decExp As Decimal = GetClassExpenses(csh.AssetClassNumber, ArgEntity)
                    Dim decMarketValueClassTotal As Decimal
                    If Not csh.GetValueOn(DateEndReport) Is Nothing Then decMarketValueClassTotal = csh.GetValueOn(DateEndReport).NewValue

                    ' rate of return, unless market value is zero
                    If decMarketValueClassTotal <> 0 Then
                        NewRecord("YieldByMarketClassTotal") = FormatNumber(((decRev - decExp) / decMarketValueClassTotal) * 100, 4, True) & " %"
                    Else
                        NewRecord("YieldByMarketClassTotal") = "n/a"
                    End If
                Else
                    NewRecord("YieldByMarketClassTotal") = "0.0000 %"
                End If


                ' rate of return for grand/full total
                NewRecord("CostTotalTotal") = FormatAsLocalCurrency(CostTotalTotal(ArgEntity), 2)
                NewRecord("MarketTotalFullTotal") = FormatAsLocalCurrency(MarketTotalFullTotal(ArgEntity), 2)
                If decYieldByMarketFullTotal = 0 Then decYieldByMarketFullTotal = YieldByMarketFullTotal(ArgEntity)
                NewRecord("YieldByMarketFullTotal") = FormatNumber(decYieldByMarketFullTotal * 100, 4, True) & " %"
                If decYieldByCostFullTotal = 0 Then decYieldByCostFullTotal = YieldByCostFullTotal(ArgEntity)
                NewRecord("YieldByCostFullTotal") = FormatNumber(decYieldByCostFullTotal * 100, 4, True) & " %"

                ' update the dataset
                ArgDataSet.Tables(0).Rows.Add(NewRecord)
                ArgDataSet.AcceptChanges()

            End If

        Next

        ' The same dataset object passed in is returned, now with the cash rows added.
        Return ArgDataSet

    End Function

End Class
