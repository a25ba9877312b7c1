' Builds the data behind a capital gains report for the current entity from three sources within a
' date range: sales, the capital gain components of dividends or distributions, and written
' derivatives. GetCapitalGainsDataSet first filters each source. It then works out grand totals
' and per-group subtotals, kept in Hashtables keyed by class number or by class number plus code.
' Finally it writes flat DataRows into the first table of a CapitalGainReportSet. Each row repeats
' the subtotals of every group it belongs to, so any row can supply a group's header and totals.
' The aggregation helpers read only the lists passed to them, while the three filters read the
' collections of GlobalValues.CurrentEntity.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.Math
Imports System.Data.SqlClient
Imports System.Security.Cryptography

''' <summary>
''' All members are Shared and no fields are kept, so each report call builds its own lists, tables
''' and dataset from scratch.
''' </summary>
Public Class CapitalGainInfo

    ''' <summary>
    ''' Runs in a fixed order: filter the three sources, total them, sort the sales, then write rows
    ''' for sales, dividends and derivatives, in that order. The progress form's maximum is set from
    ''' the three filtered counts before any row is written. The form then advances once per sale,
    ''' per dividend and per derivative, not once per row. argFilterBy is expected to be "No
    ''' Filter", "Asset Class" or "Asset". The dividend and derivative sections are computed and
    ''' written only when their flags are True.
    ''' </summary>
    Public Shared Function GetCapitalGainsDataSet(ByVal argEntity As Entity, ByVal argReportProgress As FrmReportProgress, ByVal argStartDate As Date, ByVal argEndDate As Date, ByVal argFilterBy As String, ByVal argFilterValue As String, ByVal argSortBy As String, ByVal argIncludeDividendsAndDistributions As Boolean, ByVal argIncludeDerivativesPremiumReceived As Boolean) As CapitalGainReportSet

        ' This filters the sales by date and any filter criteria
        Dim lSales As ArrayList
        ' FilterSales returns a newly built ArrayList, so the in-place Sort further down reorders
        ' only this list and not the entity's sale collection.
        lSales = FilterSales(argEntity, argReportProgress, argStartDate, argEndDate, argFilterBy, argFilterValue)

        ' This filters the dividends by date and any filter criteria
        Dim lDividends As New ArrayList
        ' When the flag is False the list stays empty, so dividends add nothing to the grand
        ' totals or to the progress count, and no dividend rows are written.
        If argIncludeDividendsAndDistributions = True Then
            lDividends = FilterDividends(argEntity, argReportProgress, argStartDate, argEndDate, argFilterBy, argFilterValue)
        End If

        ' This filters the derivatives by date and any filter criteria
        Dim lDerivatives As New ArrayList
        ' As with dividends, an unset flag leaves this list empty. Derivatives are never passed to
        ' the grand-total functions below, so they show only in their own subtotals and rows.
        If argIncludeDerivativesPremiumReceived = True Then
            lDerivatives = FilterDerivatives(argEntity, argReportProgress, argStartDate, argEndDate, argFilterBy, argFilterValue)
        End If

        ' Set maximum value of the ProgressBar
        argReportProgress.UpdateSetMaxValue(lSales.Count + lDividends.Count + lDerivatives.Count + 3)

        ' This sets up all the totals information
        Dim lFinalTotalGainOrLoss As Decimal
        Dim lFinalTaxableGainOrLoss As Decimal
        Dim lFinalNonTaxableGainOrLoss As Decimal
        ' Sale subtotals are keyed two ways: by asset class number alone, and by the string formed
        ' by appending the asset code to the class number.
        Dim lClassNumberToTotalGainsHashTable As Hashtable
        Dim lClassNumberToTaxableGainsHashTable As Hashtable
        Dim lClassNumberToNonTaxableGainsHashTable As Hashtable
        Dim lClassNumberCodeToTotalGainsHashTable As Hashtable
        Dim lClassNumberCodeToTaxableGainsHashTable As Hashtable
        Dim lClassNumberCodeToNonTaxableGainsHashTable As Hashtable

        ' Totals are taken before sorting, and since they are plain sums the later sort cannot
        ' change them. Example: sales with total gains of 100 and -40, plus a dividend with
        ' taxable 10 and non-taxable 5, give a final total of 75.
        lFinalTotalGainOrLoss = CalculateTotalGainOrLoss(lSales, lDividends)
        lFinalTaxableGainOrLoss = CalculateTotalTaxableGainOrLoss(lSales, lDividends)
        lFinalNonTaxableGainOrLoss = CalculateTotalNonTaxableGainOrLoss(lSales, lDividends)
        ' These six tables are built from sales only. Dividends and derivatives get their own
        ' tables later, so a class's sale subtotal never includes their amounts.
        lClassNumberToTotalGainsHashTable = CreateClassNumberToTotalGainsTable(lSales)
        lClassNumberToTaxableGainsHashTable = CreateClassNumberToTaxableGainsTable(lSales)
        lClassNumberToNonTaxableGainsHashTable = CreateClassNumberToNonTaxableGainsTable(lSales)
        lClassNumberCodeToTotalGainsHashTable = CreateClassNumberAndCodeToTotalGainsTable(lSales)
        lClassNumberCodeToTaxableGainsHashTable = CreateClassNumberAndCodeToTaxableGainsTable(lSales)
        lClassNumberCodeToNonTaxableGainsHashTable = CreateClassNumberAndCodeToNonTaxableGainsTable(lSales)

        ' Sort sales by SaleDate or AssetCode
        If argSortBy.ToUpper.Equals("DATE") = True Then
            ' Taken when argSortBy is DATE in any letter case. ToUpper is called directly, so
            ' argSortBy must not be Nothing.
            lSales.Sort(New SaleRecordComparerBySaleDate)
        Else
            ' Any other sort value orders the sales by asset code.
            lSales.Sort(New SaleRecordComparerByAssetCode)
        End If

        ' Every row from all three sections goes into Tables(0). Its column names must match the
        ' literal names used below, or the indexer assignments fail.
        Dim lCapitalGainReportSet As New CapitalGainReportSet

        ' PROGRAM SALES TO DATATABLE

        For Each lSale As SaleRecord In lSales
            ' One progress step per sale, however many inner lines it has, which matches the sales
            ' count used for the maximum.
            argReportProgress.UpdateSetProgress("Asset: " & lSale.AssetCode)
            ' Inner lines are typed as Object. Only SaleRecordInnerLine and SellPhysicalInnerLine
            ' are read. Any other type keeps the defaults below and is passed over by the type
            ' check before a row is made.
            For Each lSaleRecordInnerLine As Object In lSale.InnerLines

                ' Set up the variables
                Dim lAssetId As String = String.Empty
                Dim lNumberOfUnitsSold As Decimal = 0
                Dim lTaxableProfitLossAmount As Decimal = 0
                Dim lNonTaxableProfitLossAmount As Decimal = 0
                Dim lRuleId As String = String.Empty
                Dim lCostBase As Decimal = 0

                ' Initialise the innerline object
                If TypeOf lSaleRecordInnerLine Is SaleRecordInnerLine Then

                    ' A standard sale line carries its own asset, units, taxable and non-taxable
                    ' gain, cost base and rule, so each such line shows its own figures within the
                    ' sale's group.
                    Dim lInnerLine As SaleRecordInnerLine = CType(lSaleRecordInnerLine, SaleRecordInnerLine)
                    lAssetId = lInnerLine.AssetID
                    lNumberOfUnitsSold = lInnerLine.NumberOfUnitsSold
                    lTaxableProfitLossAmount = lInnerLine.TaxableProfitLossAmount
                    lNonTaxableProfitLossAmount = lInnerLine.NonTaxableProfitLossAmount
                    lCostBase = lInnerLine.CostBase
                    lRuleId = lInnerLine.RuleId

                ElseIf TypeOf lSaleRecordInnerLine Is SellPhysicalInnerLine Then

                    ' A physical-asset line has no per-line gain here. The asset is the first
                    ' entry in the sale's AssetsInvolved, and the gain split and the rule come
                    ' from the sale itself.
                    Dim lInnerLine As SellPhysicalInnerLine = CType(lSaleRecordInnerLine, SellPhysicalInnerLine)
                    ' Guards against a missing or empty AssetsInvolved. lAssetId then stays empty
                    ' and is looked up as it is below.
                    If lSale.AssetsInvolved IsNot Nothing AndAlso lSale.AssetsInvolved.Count > 0 Then
                        lAssetId = CStr(lSale.AssetsInvolved(0))
                    End If
                    ' A physical sale counts as one unit. The sale record's TotalNumberOfUnitsSold
                    ' is also set to 1 a few lines down, because the net sale price per unit below
                    ' divides by that field.
                    lNumberOfUnitsSold = 1
                    lTaxableProfitLossAmount = lSale.CapGainLossTaxable
                    lNonTaxableProfitLossAmount = lSale.CapGainLossNonTaxable
                    lCostBase = lInnerLine.Cost
                    ' When the sale has no rule, lRuleId stays empty. The rule column then shows
                    ' -none- if the lookup by that ID returns Nothing.
                    If lSale.CapitalGainRule IsNot Nothing Then
                        lRuleId = lSale.CapitalGainRule.ID
                    End If
                    ' Also need to set this crucial field for later steps
                    lSale.TotalNumberOfUnitsSold = 1

                End If

                ' Rows are built only for the two recognised line types. A recognised line with
                ' zero units sold adds no row, although its sale still counts in every total and
                ' subtotal computed above.
                If TypeOf lSaleRecordInnerLine Is SaleRecordInnerLine OrElse TypeOf lSaleRecordInnerLine Is SellPhysicalInnerLine Then
                    ' Check to see whether the innerline has a sale of units
                    ' This test is to see whether we should create a row in the datatable.
                    If lNumberOfUnitsSold <> 0 Then

                        ' Create table row
                        Dim lNewRow As DataRow = lCapitalGainReportSet.Tables(0).NewRow

                        ' Define the assets in the rows
                        Dim lAsset As Asset = CType(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(lAssetId), Asset)
                        ' The class comes from the sale rather than from the line's asset, so
                        ' every row of one sale shares the same class name and class-type
                        ' subtotals.
                        Dim lAssetClass As AssetClass = CType(GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(lSale.AssetClassNumber), AssetClass)


                        ' Set table rows
                        lNewRow("SaleGroupNumber") = lSale.AssetCode & " sold on " & lSale.SaleDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & "  (Sale ID: " & lSale.ID & ")"
                        ' The group name is the same text as the group number. The Sale ID in it
                        ' keeps two sales of the same code on the same date in separate groups.
                        ' The group totals come from the whole sale and repeat on each of its
                        ' rows.
                        lNewRow("SaleGroupName") = lSale.AssetCode & " sold on " & lSale.SaleDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & "  (Sale ID: " & lSale.ID & ")"
                        lNewRow("SaleGroupTotalGain") = Utilities.FormatAsLocalCurrency(lSale.CapitalGainLossTotal, 2)
                        lNewRow("SaleGroupTaxableGain") = Utilities.FormatAsLocalCurrency(lSale.CapGainLossTaxable, 2)
                        lNewRow("SaleGroupNonTaxableGain") = Utilities.FormatAsLocalCurrency(lSale.CapGainLossNonTaxable, 2)
                        ' For sales the rule column holds the applied rule's name, and this is its
                        ' header text.
                        lNewRow("SaleGroupCapGainRuleHeader") = "Capital Gain Rule Applied"

                        ' The code-group key appends the asset code to the class number, built
                        ' exactly as in the class-and-code table functions so the lookups below
                        ' find the stored sums. Example: class 3 with code ABC gives the key 3ABC.
                        Dim lAssetClassAndCode As String = lSale.AssetClassNumber & lSale.AssetCode
                        lNewRow("CodeGroupNumber") = lAssetClassAndCode
                        lNewRow("CodeGroupName") = lSale.AssetCode & " in " & lAssetClass.Name & " - capital gains and losses from sales"
                        ' A missing key would give Nothing and CDec would turn it into 0. Every
                        ' sale written here was also summed into these tables, though, so its key
                        ' is present.
                        lNewRow("CodeGroupTotalGain") = Utilities.FormatAsLocalCurrency(CDec(lClassNumberCodeToTotalGainsHashTable(lAssetClassAndCode)), 2)
                        lNewRow("CodeGroupTaxableGain") = Utilities.FormatAsLocalCurrency(CDec(lClassNumberCodeToTaxableGainsHashTable(lAssetClassAndCode)), 2)
                        lNewRow("CodeGroupNonTaxableGain") = Utilities.FormatAsLocalCurrency(CDec(lClassNumberCodeToNonTaxableGainsHashTable(lAssetClassAndCode)), 2)

                        ' NB: These are blank for the sales data.
                        lNewRow("ClassGroupNumber") = ""
                        ' The class-group columns are left blank in all three sections. Class
                        ' subtotals are carried only by the class-type group columns.
                        lNewRow("ClassGroupName") = ""
                        lNewRow("ClassGroupTotalGain") = ""
                        lNewRow("ClassGroupTaxableGain") = ""
                        lNewRow("ClassGroupNonTaxableGain") = ""

                        ' The " sale" suffix keeps the sale class-type group apart from the
                        ' dividend ("-type") and derivative ("- writing") groups of the same class
                        ' number.
                        lNewRow("ClassTypeGroupNumber") = lSale.AssetClassNumber & " sale"
                        lNewRow("ClassTypeGroupName") = lAssetClass.Name & " - capital gains and losses from sales"
                        ' These tables are keyed by the bare class number, which is how the
                        ' class-number table functions add their keys.
                        lNewRow("ClassTypeGroupTotalGain") = Utilities.FormatAsLocalCurrency(CDec(lClassNumberToTotalGainsHashTable(lSale.AssetClassNumber)), 2)
                        lNewRow("ClassTypeGroupTaxableGain") = Utilities.FormatAsLocalCurrency(CDec(lClassNumberToTaxableGainsHashTable(lSale.AssetClassNumber)), 2)
                        lNewRow("ClassTypeGroupNonTaxableGain") = Utilities.FormatAsLocalCurrency(CDec(lClassNumberToNonTaxableGainsHashTable(lSale.AssetClassNumber)), 2)

                        ' The same grand totals are written on every row of every section, so any
                        ' row can supply the report's final totals.
                        lNewRow("FinalTotalGain") = Utilities.FormatAsLocalCurrency(lFinalTotalGainOrLoss, 2)
                        lNewRow("FinalTaxableGain") = Utilities.FormatAsLocalCurrency(lFinalTaxableGainOrLoss, 2)
                        lNewRow("FinalNonTaxableGain") = Utilities.FormatAsLocalCurrency(lFinalNonTaxableGainOrLoss, 2)

                        ' The line figures are this inner line's own amounts. The line total is
                        ' taxable plus non-taxable, so 120 and 30 show 150.
                        lNewRow("LineTotalGain") = Utilities.FormatAsLocalCurrency(lTaxableProfitLossAmount + lNonTaxableProfitLossAmount, 2)
                        lNewRow("LineTaxableGain") = Utilities.FormatAsLocalCurrency(lTaxableProfitLossAmount, 2)
                        lNewRow("LineNonTaxableGain") = Utilities.FormatAsLocalCurrency(lNonTaxableProfitLossAmount, 2)

                        ' For a physical sale this is the first involved asset, and for a standard
                        ' sale it is the line's own asset.
                        lNewRow("AssetDisplay") = lAsset.ToString

                        ' Where the purchase date comes from depends on the asset's subtype. An
                        ' asset that passes none of the three type checks leaves PurchaseDate
                        ' unassigned on the row.
                        If TypeOf lAsset Is PhysicalAsset Then
                            lNewRow("PurchaseDate") = CType(lAsset, PhysicalAsset).AcquisitionDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
                        ElseIf TypeOf lAsset Is FinancialBase Then
                            lNewRow("PurchaseDate") = CType(lAsset, FinancialStandard).PurchaseDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
                        ElseIf TypeOf lAsset Is FinancialDerivative Then
                            lNewRow("PurchaseDate") = CType(lAsset, FinancialDerivative).DateTakenOrWritten.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
                        End If

                        lNewRow("SaleDate") = lSale.SaleDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
                        ' Values under 1000, negatives included, are shown to six decimal places
                        ' so that small per-unit figures such as 0.004521 keep their precision.
                        ' Values of 1000 and above use two.
                        If lCostBase < 1000 Then
                            lNewRow("CostBase") = Utilities.FormatAsLocalCurrency(lCostBase, 6)
                        Else
                            lNewRow("CostBase") = Utilities.FormatAsLocalCurrency(lCostBase, 2)
                        End If

                        ' Net sale price per unit is the gross proceeds less the cost of sale and
                        ' the tax on sale, spread over all units in the sale. Example: 100 units
                        ' at 10 with costs 20 and tax 2 gives (1000 - 22) / 100 = 9.78. It uses
                        ' sale-level figures, so every line of one sale shows the same price.
                        Dim lSalePricePerUnit As Decimal = (lSale.SalePricePerUnit * lSale.TotalNumberOfUnitsSold - (lSale.CostOfSaleExTax + lSale.TotalTaxOnSale)) / lSale.TotalNumberOfUnitsSold

                        ' The same six-or-two decimal rule as for the cost base.
                        If lSalePricePerUnit < 1000 Then
                            lNewRow("SalePricePerUnit") = Utilities.FormatAsLocalCurrency(lSalePricePerUnit, 6)
                        Else
                            lNewRow("SalePricePerUnit") = Utilities.FormatAsLocalCurrency(lSalePricePerUnit, 2)
                        End If

                        ' QuantitySold holds this line's unit count as a Decimal, not as formatted
                        ' text. For a physical sale it is 1.
                        lNewRow("QuantitySold") = lNumberOfUnitsSold

                        ' The rule is found by ID in the entity's rule collection. Whenever that
                        ' returns Nothing, including for an empty ID, the row shows -none-.
                        Dim lCapitalGainRule As CapitalGainRule = CType(GlobalValues.CurrentEntity.CapitalGainRuleCollection.GetObjectById(lRuleId), CapitalGainRule)
                        If Not lCapitalGainRule Is Nothing Then
                            lNewRow("CapitalGainRuleApplied") = lCapitalGainRule.NameOfMethod
                        Else
                            lNewRow("CapitalGainRuleApplied") = "-none-"
                        End If

                        ' Sale rows go in sorted sale order and, within a sale, in inner-line
                        ' order.
                        lCapitalGainReportSet.Tables(0).Rows.Add(lNewRow)

                    End If
                End If

            Next
        Next

        ' PROGRAM DIVIDENDS TO DATATABLE

        If argIncludeDividendsAndDistributions = True Then

            ' Dividends get their own subtotal tables, so a class with both sales and dividends
            ' shows separate sums in each section.
            Dim lClassNumberToTotalGainsHashTableForDividends As Hashtable
            Dim lClassNumberToNonTaxableGainsHashTableForDividends As Hashtable
            Dim lClassNumberToTaxableGainsHashTableForDividends As Hashtable
            Dim lClassNumberCodeToTotalGainsHashTableForDividends As Hashtable
            Dim lClassNumberCodeToNonTaxableGainsHashTableForDividends As Hashtable
            Dim lClassNumberCodeToTaxableGainsHashTableForDividends As Hashtable

            ' Each table is built once before the loop and then read for every row of every
            ' matching dividend.
            lClassNumberToTotalGainsHashTableForDividends = CreateClassNumberToTotalGainsTableForDividends(lDividends)
            lClassNumberToTaxableGainsHashTableForDividends = CreateClassNumberToTaxableGainsTableForDividends(lDividends)
            lClassNumberToNonTaxableGainsHashTableForDividends = CreateClassNumberToNonTaxableGainsTableForDividends(lDividends)
            lClassNumberCodeToTotalGainsHashTableForDividends = CreateClassNumberAndCodeToTotalGainsTableForDividends(lDividends)
            lClassNumberCodeToTaxableGainsHashTableForDividends = CreateClassNumberAndCodeToTaxableGainsTableForDividends(lDividends)
            lClassNumberCodeToNonTaxableGainsHashTableForDividends = CreateClassNumberAndCodeToNonTaxableGainsTableForDividends(lDividends)

            ' Load up the CGLTax and CGLTaxNon-Tax account references
            Dim lCGLTaxAccountReference As String = CStr(GlobalValues.CurrentEntity.AccountReferences("CGLTAX-CGT"))
            Dim lCGLNonTaxAccountReference As String = CStr(GlobalValues.CurrentEntity.AccountReferences("CGLNTAX-CGNT"))

            ' One progress step per dividend, however many rows it produces.
            For Each lDividend As Dividend In lDividends
                argReportProgress.UpdateSetProgress("Dividend: " & lDividend.AssetCode)
                Dim lComponentLines As New ArrayList
                ' Taxable components are added before non-taxable ones, so within a dividend the
                ' rows follow that order.
                lComponentLines.AddRange(CType(lDividend.CapitalGainsTaxable(True), ICollection))
                lComponentLines.AddRange(CType(lDividend.CapitalGainsNonTaxable(True), ICollection))
                ' One row is written per component line per asset ID. A dividend with two
                ' components spread over three asset IDs yields six rows, each repeating the same
                ' dividend-level totals.
                For Each lComponentLine As ComponentLine In lComponentLines
                    ' A dividend with no asset IDs or no capital gain components writes no rows,
                    ' but its amounts were already counted in the totals and subtotals.
                    For Each lString As String In lDividend.AssetIDs
                        ' Create table row
                        Dim lNewRow As DataRow = lCapitalGainReportSet.Tables(0).NewRow

                        ' Define the assets in the rows
                        Dim lAsset As Asset = CType(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(lString), Asset)
                        ' The asset comes from the current ID, while the class comes from the
                        ' dividend itself.
                        Dim lAssetClass As AssetClass = CType(GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(lDividend.AssetClassNumber), AssetClass)


                        ' Set table rows
                        lNewRow("SaleGroupNumber") = lDividend.AssetCode & " " & lDividend.DividendDistributionType.ToString & " received on " & lDividend.Date.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
                        ' This group text has no ID, so two dividends with the same asset code,
                        ' distribution type and date fall under one group label.
                        lNewRow("SaleGroupName") = lDividend.AssetCode & " " & lDividend.DividendDistributionType.ToString & " received on " & lDividend.Date.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
                        ' The group total is the dividend's taxable plus non-taxable capital gain
                        ' amounts, the same figures the grand totals add for it.
                        lNewRow("SaleGroupTotalGain") = Utilities.FormatAsLocalCurrency(lDividend.CapitalGainsTaxableAmount(True) + lDividend.CapitalGainsNonTaxableAmount(True), 2)
                        lNewRow("SaleGroupTaxableGain") = Utilities.FormatAsLocalCurrency(lDividend.CapitalGainsTaxableAmount(True), 2)
                        lNewRow("SaleGroupNonTaxableGain") = Utilities.FormatAsLocalCurrency(lDividend.CapitalGainsNonTaxableAmount(True), 2)
                        ' For dividends the rule column holds component names, so the header names
                        ' the distribution type.
                        lNewRow("SaleGroupCapGainRuleHeader") = lDividend.DividendDistributionType.ToString & " Component Name"

                        ' The key is built the same way as for sales, but it is looked up in the
                        ' dividend tables.
                        Dim lAssetClassAndCode As String = lDividend.AssetClassNumber & lDividend.AssetCode
                        lNewRow("CodeGroupNumber") = lAssetClassAndCode
                        lNewRow("CodeGroupName") = lDividend.AssetCode & " in " & lAssetClass.Name & " - capital gains and losses from " & lDividend.DividendDistributionType.ToString.ToLower & "s"
                        lNewRow("CodeGroupTotalGain") = Utilities.FormatAsLocalCurrency(CDec(lClassNumberCodeToTotalGainsHashTableForDividends(lAssetClassAndCode)), 2)
                        lNewRow("CodeGroupTaxableGain") = Utilities.FormatAsLocalCurrency(CDec(lClassNumberCodeToTaxableGainsHashTableForDividends(lAssetClassAndCode)), 2)
                        lNewRow("CodeGroupNonTaxableGain") = Utilities.FormatAsLocalCurrency(CDec(lClassNumberCodeToNonTaxableGainsHashTableForDividends(lAssetClassAndCode)), 2)

                        ' NB: These are blank for the sales data.
                        lNewRow("ClassGroupNumber") = ""
                        lNewRow("ClassGroupName") = ""
                        lNewRow("ClassGroupTotalGain") = ""
                        lNewRow("ClassGroupTaxableGain") = ""
                        lNewRow("ClassGroupNonTaxableGain") = ""

                        ' The class-type key joins the class number and distribution type with a
                        ' hyphen, giving a group for each type within a class.
                        lNewRow("ClassTypeGroupNumber") = lDividend.AssetClassNumber & "-" & lDividend.DividendDistributionType.ToString
                        lNewRow("ClassTypeGroupName") = lAssetClass.Name & " - capital gains and losses from " & lDividend.DividendDistributionType.ToString.ToLower & "s"
                        ' These Hashtables are keyed by class number alone, so the subtotal read
                        ' here is summed over all filtered dividends of that class.
                        lNewRow("ClassTypeGroupTotalGain") = Utilities.FormatAsLocalCurrency(CDec(lClassNumberToTotalGainsHashTableForDividends(lDividend.AssetClassNumber)), 2)
                        lNewRow("ClassTypeGroupTaxableGain") = Utilities.FormatAsLocalCurrency(CDec(lClassNumberToTaxableGainsHashTableForDividends(lDividend.AssetClassNumber)), 2)
                        lNewRow("ClassTypeGroupNonTaxableGain") = Utilities.FormatAsLocalCurrency(CDec(lClassNumberToNonTaxableGainsHashTableForDividends(lDividend.AssetClassNumber)), 2)

                        lNewRow("FinalTotalGain") = Utilities.FormatAsLocalCurrency(lFinalTotalGainOrLoss, 2)
                        lNewRow("FinalTaxableGain") = Utilities.FormatAsLocalCurrency(lFinalTaxableGainOrLoss, 2)
                        lNewRow("FinalNonTaxableGain") = Utilities.FormatAsLocalCurrency(lFinalNonTaxableGainOrLoss, 2)

                        ' Dividend rows leave the line gain columns blank. The amounts appear only
                        ' at the group and total levels.
                        lNewRow("LineTotalGain") = ""
                        lNewRow("LineTaxableGain") = ""
                        lNewRow("LineNonTaxableGain") = ""

                        ' The asset is the one found from the current asset ID, so each asset of a
                        ' dividend gets its own row.
                        lNewRow("AssetDisplay") = lAsset.ToString

                        If TypeOf lAsset Is PhysicalAsset Then
                            lNewRow("PurchaseDate") = CType(lAsset, PhysicalAsset).AcquisitionDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
                        ElseIf TypeOf lAsset Is FinancialBase Then
                            lNewRow("PurchaseDate") = CType(lAsset, FinancialStandard).PurchaseDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
                        ElseIf TypeOf lAsset Is FinancialDerivative Then
                            lNewRow("PurchaseDate") = CType(lAsset, FinancialDerivative).DateTakenOrWritten.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
                        End If

                        ' Columns that belong to sales are shown as a dash on dividend rows.
                        lNewRow("SaleDate") = "-"
                        lNewRow("CostBase") = "-"
                        lNewRow("SalePricePerUnit") = "-"
                        lNewRow("QuantitySold") = "-"

                        ' The rule column holds the component line's name.
                        lNewRow("CapitalGainRuleApplied") = lComponentLine.Name

                        ' Dividend rows follow all the sale rows, in the order of the filtered
                        ' dividend list.
                        lCapitalGainReportSet.Tables(0).Rows.Add(lNewRow)
                    Next
                Next
            Next

        End If

        ' Each filtered written derivative produces exactly one row; there are no inner lines or
        ' components.
        If argIncludeDerivativesPremiumReceived = True Then
            Dim lClassNumberToTotalGainsHashTableForDerivatives As Hashtable
            Dim lClassNumberToNonTaxableGainsHashTableForDerivatives As Hashtable
            Dim lClassNumberToTaxableGainsHashTableForDerivatives As Hashtable
            Dim lClassNumberCodeToTotalGainsHashTableForDerivatives As Hashtable
            Dim lClassNumberCodeToNonTaxableGainsHashTableForDerivatives As Hashtable
            Dim lClassNumberCodeToTaxableGainsHashTableForDerivatives As Hashtable

            ' The derivative subtotal tables are separate from the sale and dividend tables.
            lClassNumberToTotalGainsHashTableForDerivatives = CreateClassNumberToTotalGainsTableForDerivatives(lDerivatives)
            lClassNumberToTaxableGainsHashTableForDerivatives = CreateClassNumberToTaxableGainsTableForDerivatives(lDerivatives)
            lClassNumberToNonTaxableGainsHashTableForDerivatives = CreateClassNumberToNonTaxableGainsTableForDerivatives(lDerivatives)
            lClassNumberCodeToTotalGainsHashTableForDerivatives = CreateClassNumberAndCodeToTotalGainsTableForDerivatives(lDerivatives)
            lClassNumberCodeToTaxableGainsHashTableForDerivatives = CreateClassNumberAndCodeToTaxableGainsTableForDerivatives(lDerivatives)
            lClassNumberCodeToNonTaxableGainsHashTableForDerivatives = CreateClassNumberAndCodeToNonTaxableGainsTableForDerivatives(lDerivatives)

            ' The list holds only the FinancialDerivative objects with the Write action that
            ' FilterDerivatives selected.
            For Each lDerivative As FinancialDerivative In lDerivatives

                ' One progress step per derivative.
                argReportProgress.UpdateSetProgress("Derivatives Premium Received: " & lDerivative.Code)

                ' Create table row
                Dim lNewRow As DataRow = lCapitalGainReportSet.Tables(0).NewRow

                ' The class name is reused in the header, group names and class-type key below.
                Dim lAssetClass As AssetClass = CType(GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(lDerivative.AssetClassNumber), AssetClass)


                ' Set table rows
                lNewRow("SaleGroupNumber") = lDerivative.Code & " derivatives premium received on " & lDerivative.DateTakenOrWritten.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
                ' The group text is the code plus the date taken or written. The group totals are
                ' this derivative's own taxable and non-taxable gain.
                lNewRow("SaleGroupName") = lDerivative.Code & " derivatives premium received on " & lDerivative.DateTakenOrWritten.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
                lNewRow("SaleGroupTotalGain") = Utilities.FormatAsLocalCurrency(lDerivative.CapitalGainTaxable + lDerivative.CapitalGainNonTaxable, 2)
                lNewRow("SaleGroupTaxableGain") = Utilities.FormatAsLocalCurrency(lDerivative.CapitalGainTaxable, 2)
                lNewRow("SaleGroupNonTaxableGain") = Utilities.FormatAsLocalCurrency(lDerivative.CapitalGainNonTaxable, 2)
                lNewRow("SaleGroupCapGainRuleHeader") = "Premium received - " & lAssetClass.Name

                ' The code-group key is the class number with the derivative's Code appended, as
                ' in the derivative class-and-code tables.
                Dim lAssetClassAndCode As String = lDerivative.AssetClassNumber & lDerivative.Code
                lNewRow("CodeGroupNumber") = lAssetClassAndCode
                lNewRow("CodeGroupName") = lDerivative.Code & " in " & lAssetClass.Name & " - capital gains from writing " & lAssetClass.Name
                lNewRow("CodeGroupTotalGain") = Utilities.FormatAsLocalCurrency(CDec(lClassNumberCodeToTotalGainsHashTableForDerivatives(lAssetClassAndCode)), 2)
                lNewRow("CodeGroupTaxableGain") = Utilities.FormatAsLocalCurrency(CDec(lClassNumberCodeToTaxableGainsHashTableForDerivatives(lAssetClassAndCode)), 2)
                lNewRow("CodeGroupNonTaxableGain") = Utilities.FormatAsLocalCurrency(CDec(lClassNumberCodeToNonTaxableGainsHashTableForDerivatives(lAssetClassAndCode)), 2)

                ' NB: These are blank for the sales data.
                lNewRow("ClassGroupNumber") = ""
                lNewRow("ClassGroupName") = ""
                lNewRow("ClassGroupTotalGain") = ""
                lNewRow("ClassGroupTaxableGain") = ""
                lNewRow("ClassGroupNonTaxableGain") = ""

                ' "- writing" plus the class name keeps derivative class-type groups apart from
                ' sale and dividend groups of the same class.
                lNewRow("ClassTypeGroupNumber") = lDerivative.AssetClassNumber & "- writing " & lAssetClass.Name
                lNewRow("ClassTypeGroupName") = lAssetClass.Name & " - capital gains and losses from Writing " & lAssetClass.Name
                lNewRow("ClassTypeGroupTotalGain") = Utilities.FormatAsLocalCurrency(CDec(lClassNumberToTotalGainsHashTableForDerivatives(lDerivative.AssetClassNumber)), 2)
                lNewRow("ClassTypeGroupTaxableGain") = Utilities.FormatAsLocalCurrency(CDec(lClassNumberToTaxableGainsHashTableForDerivatives(lDerivative.AssetClassNumber)), 2)
                lNewRow("ClassTypeGroupNonTaxableGain") = Utilities.FormatAsLocalCurrency(CDec(lClassNumberToNonTaxableGainsHashTableForDerivatives(lDerivative.AssetClassNumber)), 2)

                lNewRow("FinalTotalGain") = Utilities.FormatAsLocalCurrency(lFinalTotalGainOrLoss, 2)
                lNewRow("FinalTaxableGain") = Utilities.FormatAsLocalCurrency(lFinalTaxableGainOrLoss, 2)
                lNewRow("FinalNonTaxableGain") = Utilities.FormatAsLocalCurrency(lFinalNonTaxableGainOrLoss, 2)

                lNewRow("LineTotalGain") = ""
                lNewRow("LineTaxableGain") = ""
                lNewRow("LineNonTaxableGain") = ""

                ' The derivative itself is shown as the asset, and the purchase date column holds
                ' a dash.
                lNewRow("AssetDisplay") = lDerivative.ToString
                lNewRow("PurchaseDate") = "-"

                ' The sale-date column holds the date the derivative was taken or written.
                lNewRow("SaleDate") = lDerivative.DateTakenOrWritten.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
                lNewRow("CostBase") = "-"

                ' The per-unit figure comes from CostBasePerUnit and is always shown to two
                ' decimals. The quantity comes from NumberOfUnitsPurchased.
                lNewRow("SalePricePerUnit") = Utilities.FormatAsLocalCurrency(lDerivative.CostBasePerUnit, 2)
                lNewRow("QuantitySold") = lDerivative.NumberOfUnitsPurchased

                ' Derivative rows have no capital gain rule, so this column is blank.
                lNewRow("CapitalGainRuleApplied") = ""
                lCapitalGainReportSet.Tables(0).Rows.Add(lNewRow)
            Next


        End If


        ' Rows are in section order: sorted sales first, then dividends, then derivatives.
        Return lCapitalGainReportSet

    End Function

    ''' <summary>
    ''' Keeps the sales whose SaleDate lies within the inclusive range and that pass the filter.
    ''' Sales are read from GlobalValues.CurrentEntity, and the progress form is not updated.
    ''' </summary>
    Private Shared Function FilterSales(ByVal argEntity As Entity, ByVal argReportProgress As FrmReportProgress, ByVal argStartDate As Date, ByVal argEndDate As Date, ByVal argFilterBy As String, ByVal argFilterValue As String) As ArrayList

        ' Init ArrayList
        FilterSales = New ArrayList
        ' The order of the entity's collection is kept, and the caller sorts the result
        ' afterwards.
        For Each lSale As SaleRecord In GlobalValues.CurrentEntity.SaleRecordCollection.Items
            ' Both ends are inclusive, and Date comparison includes the time of day. A sale timed
            ' after argEndDate's time on the same day is therefore left out.
            If lSale.SaleDate >= argStartDate AndAlso lSale.SaleDate <= argEndDate Then
                ' Filter names and values are compared case-sensitively with Equals. If
                ' argFilterBy is none of the three names, every sale fails this test and the
                ' result is empty.
                If argFilterBy.Equals("No Filter") OrElse _
                  (argFilterBy.Equals("Asset Class") AndAlso lSale.AssetClassNumber.Equals(argFilterValue)) OrElse _
                  (argFilterBy.Equals("Asset") AndAlso lSale.AssetCode.Equals(argFilterValue)) Then
                    ' Do nothing
                Else
                    ' Skips the Add for a sale whose class or code does not match the filter.
                    Continue For
                End If
            Else
                ' Skips the Add for a sale outside the date range.
                Continue For
            End If
            ' Reached only when both the date test and the filter test pass.
            FilterSales.Add(lSale)
        Next

    End Function

    ''' <summary>
    ''' The same selection as FilterSales, applied to the entity's dividends and tested against each
    ''' dividend's Date.
    ''' </summary>
    Private Shared Function FilterDividends(ByVal argEntity As Entity, ByVal argReportProgress As FrmReportProgress, ByVal argStartDate As Date, ByVal argEndDate As Date, ByVal argFilterBy As String, ByVal argFilterValue As String) As ArrayList


        ' Init ArrayList
        FilterDividends = New ArrayList
        For Each lDividend As Dividend In GlobalValues.CurrentEntity.DividendCollection.Items
            ' Inclusive on both ends, with the time of day taken into account.
            If lDividend.Date >= argStartDate AndAlso lDividend.Date <= argEndDate Then
                ' Case-sensitive matching, as for sales. An unknown argFilterBy excludes every
                ' dividend.
                If argFilterBy.Equals("No Filter") OrElse _
                  (argFilterBy.Equals("Asset Class") AndAlso lDividend.AssetClassNumber.Equals(argFilterValue)) OrElse _
                  (argFilterBy.Equals("Asset") AndAlso lDividend.AssetCode.Equals(argFilterValue)) Then
                    ' Do nothing
                Else
                    Continue For
                End If
            Else
                Continue For
            End If
            ' Reached only when both tests pass.
            FilterDividends.Add(lDividend)
        Next


    End Function

    ''' <summary>
    ''' Scans every asset of the current entity and keeps the financial derivatives whose
    ''' DerivativeAction is Write, whose DateTakenOrWritten lies within the inclusive range and that
    ''' pass the filter. The Asset filter is compared against the derivative's Code.
    ''' </summary>
    Private Shared Function FilterDerivatives(ByVal argEntity As Entity, ByVal argReportProgress As FrmReportProgress, ByVal argStartDate As Date, ByVal argEndDate As Date, ByVal argFilterBy As String, ByVal argFilterValue As String) As ArrayList

        ' Init ArrayList
        FilterDerivatives = New ArrayList
        For Each lAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
            ' Assets of any other type are passed over.
            If TypeOf lAsset Is FinancialDerivative Then
                Dim lDerivative As FinancialDerivative = CType(lAsset, FinancialDerivative)
                ' Derivatives with any other action are never added, whatever their date.
                If lDerivative.DerivativeAction = DerivativeAction.Write Then
                    If lDerivative.DateTakenOrWritten >= argStartDate AndAlso lDerivative.DateTakenOrWritten <= argEndDate Then
                        ' Case-sensitive filter matching, as in the other filters.
                        If argFilterBy.Equals("No Filter") OrElse _
                          (argFilterBy.Equals("Asset Class") AndAlso lDerivative.AssetClassNumber.Equals(argFilterValue)) OrElse _
                           (argFilterBy.Equals("Asset") AndAlso lDerivative.Code.Equals(argFilterValue)) Then
                            ' Do nothing
                        Else
                            Continue For
                        End If
                    Else
                        Continue For
                    End If
                    ' Reached only for written derivatives that pass both tests.
                    FilterDerivatives.Add(lDerivative)
                End If
            End If
        Next

    End Function

    ''' <summary>
    ''' Grand total over the sales and dividends only. Each sale adds CapitalGainLossTotal, and each
    ''' dividend adds its taxable plus non-taxable capital gain amounts. Two empty lists return 0.
    ''' </summary>
    Private Shared Function CalculateTotalGainOrLoss(ByVal argSales As ArrayList, ByVal argDividends As ArrayList) As Decimal

        ' Assigning to the function name sets the implicit return value, which then serves as the
        ' running sum.
        CalculateTotalGainOrLoss = 0
        For Each lSale As SaleRecord In argSales
            CalculateTotalGainOrLoss += lSale.CapitalGainLossTotal
        Next
        For Each lDividend As Dividend In argDividends
            CalculateTotalGainOrLoss += lDividend.CapitalGainsTaxableAmount(True) + lDividend.CapitalGainsNonTaxableAmount(True)
        Next

    End Function

    ''' <summary>
    ''' Taxable grand total. Sales add CapGainLossTaxable and dividends add their taxable amount;
    ''' two empty lists give 0.
    ''' </summary>
    Private Shared Function CalculateTotalTaxableGainOrLoss(ByVal argSales As ArrayList, ByVal argDividends As ArrayList) As Decimal

        CalculateTotalTaxableGainOrLoss = 0
        For Each lSale As SaleRecord In argSales
            CalculateTotalTaxableGainOrLoss += lSale.CapGainLossTaxable
        Next
        For Each lDividend As Dividend In argDividends
            CalculateTotalTaxableGainOrLoss += lDividend.CapitalGainsTaxableAmount(True)
        Next
    End Function

    ''' <summary>
    ''' Non-taxable grand total. Sales add CapGainLossNonTaxable and dividends add their non-taxable
    ''' amount.
    ''' </summary>
    Private Shared Function CalculateTotalNonTaxableGainOrLoss(ByVal argSales As ArrayList, ByVal argDividends As ArrayList) As Decimal

        CalculateTotalNonTaxableGainOrLoss = 0
        For Each lSale As SaleRecord In argSales
            CalculateTotalNonTaxableGainOrLoss += lSale.CapGainLossNonTaxable
        Next
        For Each lDividend As Dividend In argDividends
            CalculateTotalNonTaxableGainOrLoss += lDividend.CapitalGainsNonTaxableAmount(True)
        Next
    End Function

    ' Created for sales data
    Private Shared Function CreateClassNumberToTotalGainsTable(ByVal argSales As ArrayList) As Hashtable

        ' Sums each sale's total gain under its class number. The first sale of a class adds the
        ' key and later ones add to its value. Example: class sales of 50 and -20 leave 30. The
        ' same check-then-add pattern runs through every table function below.
        CreateClassNumberToTotalGainsTable = New Hashtable

        For Each lSale As SaleRecord In argSales
            If CreateClassNumberToTotalGainsTable.ContainsKey(lSale.AssetClassNumber) = True Then
                ' Hashtable values are stored as Object, so the running sum is converted back with
                ' CDec before the new amount is added.
                Dim GainOrLossToDate As Decimal = CDec(CreateClassNumberToTotalGainsTable.Item(lSale.AssetClassNumber))
                CreateClassNumberToTotalGainsTable.Item(lSale.AssetClassNumber) = GainOrLossToDate + lSale.CapitalGainLossTotal
            Else
                CreateClassNumberToTotalGainsTable.Add(lSale.AssetClassNumber, lSale.CapitalGainLossTotal)
            End If
        Next

    End Function


    ''' <summary>
    ''' Per-class sum of the sales' taxable gains, using the same pattern.
    ''' </summary>
    Private Shared Function CreateClassNumberToTaxableGainsTable(ByVal argSales As ArrayList) As Hashtable

        CreateClassNumberToTaxableGainsTable = New Hashtable

        For Each lSale As SaleRecord In argSales
            If CreateClassNumberToTaxableGainsTable.ContainsKey(lSale.AssetClassNumber) = True Then
                Dim GainOrLossToDate As Decimal = CDec(CreateClassNumberToTaxableGainsTable.Item(lSale.AssetClassNumber))
                CreateClassNumberToTaxableGainsTable.Item(lSale.AssetClassNumber) = GainOrLossToDate + lSale.CapGainLossTaxable
            Else
                CreateClassNumberToTaxableGainsTable.Add(lSale.AssetClassNumber, lSale.CapGainLossTaxable)
            End If
        Next

    End Function

    ''' <summary>
    ''' Per-class sum of the sales' non-taxable gains.
    ''' </summary>
    Private Shared Function CreateClassNumberToNonTaxableGainsTable(ByVal argSales As ArrayList) As Hashtable

        CreateClassNumberToNonTaxableGainsTable = New Hashtable

        For Each lSale As SaleRecord In argSales
            If CreateClassNumberToNonTaxableGainsTable.ContainsKey(lSale.AssetClassNumber) = True Then
                Dim GainOrLossToDate As Decimal = CDec(CreateClassNumberToNonTaxableGainsTable.Item(lSale.AssetClassNumber))
                CreateClassNumberToNonTaxableGainsTable.Item(lSale.AssetClassNumber) = GainOrLossToDate + lSale.CapGainLossNonTaxable
            Else
                CreateClassNumberToNonTaxableGainsTable.Add(lSale.AssetClassNumber, lSale.CapGainLossNonTaxable)
            End If
        Next

    End Function

    ''' <summary>
    ''' Keys join the class number and asset code into one string. The row writer builds its lookup
    ''' key the same way.
    ''' </summary>
    Private Shared Function CreateClassNumberAndCodeToTotalGainsTable(ByVal argSales As ArrayList) As Hashtable

        CreateClassNumberAndCodeToTotalGainsTable = New Hashtable

        For Each lSale As SaleRecord In argSales
            Dim lAssetClassAndCode As String = lSale.AssetClassNumber & lSale.AssetCode
            If CreateClassNumberAndCodeToTotalGainsTable.ContainsKey(lAssetClassAndCode) = True Then
                Dim GainOrLossToDate As Decimal = CDec(CreateClassNumberAndCodeToTotalGainsTable.Item(lAssetClassAndCode))
                CreateClassNumberAndCodeToTotalGainsTable.Item(lAssetClassAndCode) = GainOrLossToDate + lSale.CapitalGainLossTotal
            Else
                CreateClassNumberAndCodeToTotalGainsTable.Add(lAssetClassAndCode, lSale.CapitalGainLossTotal)
            End If
        Next

    End Function

    ''' <summary>
    ''' Per class-and-code sum of the sales' taxable gains.
    ''' </summary>
    Private Shared Function CreateClassNumberAndCodeToTaxableGainsTable(ByVal argSales As ArrayList) As Hashtable

        CreateClassNumberAndCodeToTaxableGainsTable = New Hashtable

        For Each lSale As SaleRecord In argSales
            Dim lAssetClassAndCode As String = lSale.AssetClassNumber & lSale.AssetCode
            If CreateClassNumberAndCodeToTaxableGainsTable.ContainsKey(lAssetClassAndCode) = True Then
                Dim GainOrLossToDate As Decimal = CDec(CreateClassNumberAndCodeToTaxableGainsTable.Item(lAssetClassAndCode))
                CreateClassNumberAndCodeToTaxableGainsTable.Item(lAssetClassAndCode) = GainOrLossToDate + lSale.CapGainLossTaxable
            Else
                CreateClassNumberAndCodeToTaxableGainsTable.Add(lAssetClassAndCode, lSale.CapGainLossTaxable)
            End If
        Next

    End Function

    ''' <summary>
    ''' Per class-and-code sum of the sales' non-taxable gains.
    ''' </summary>
    Private Shared Function CreateClassNumberAndCodeToNonTaxableGainsTable(ByVal argSales As ArrayList) As Hashtable

        CreateClassNumberAndCodeToNonTaxableGainsTable = New Hashtable

        For Each lSale As SaleRecord In argSales
            Dim lAssetClassAndCode As String = lSale.AssetClassNumber & lSale.AssetCode
            If CreateClassNumberAndCodeToNonTaxableGainsTable.ContainsKey(lAssetClassAndCode) = True Then
                Dim GainOrLossToDate As Decimal = CDec(CreateClassNumberAndCodeToNonTaxableGainsTable.Item(lAssetClassAndCode))
                CreateClassNumberAndCodeToNonTaxableGainsTable.Item(lAssetClassAndCode) = GainOrLossToDate + lSale.CapGainLossNonTaxable
            Else
                CreateClassNumberAndCodeToNonTaxableGainsTable.Add(lAssetClassAndCode, lSale.CapGainLossNonTaxable)
            End If
        Next

    End Function

    ' Created for dividend/distribution data
    Private Shared Function CreateClassNumberToTotalGainsTableForDividends(ByVal argDividends As ArrayList) As Hashtable

        ' Per-class dividend totals. Each dividend's figure is built by adding up the Amount of
        ' every taxable and non-taxable component line, whereas the class-and-code dividend tables
        ' use the dividend's amount properties instead.
        CreateClassNumberToTotalGainsTableForDividends = New Hashtable

        For Each lDividend As Dividend In argDividends
            Dim lCapitalGainAmount As Decimal = 0
            ' Taxable components first, then the non-taxable ones; an empty collection adds
            ' nothing.
            For Each lComponentLine As ComponentLine In lDividend.CapitalGainsTaxable(True)
                lCapitalGainAmount += lComponentLine.Amount
            Next
            For Each lComponentLine As ComponentLine In lDividend.CapitalGainsNonTaxable(True)
                lCapitalGainAmount += lComponentLine.Amount
            Next

            If CreateClassNumberToTotalGainsTableForDividends.ContainsKey(lDividend.AssetClassNumber) = True Then
                Dim GainOrLossToDate As Decimal = CDec(CreateClassNumberToTotalGainsTableForDividends.Item(lDividend.AssetClassNumber))
                CreateClassNumberToTotalGainsTableForDividends.Item(lDividend.AssetClassNumber) = GainOrLossToDate + lCapitalGainAmount
            Else
                CreateClassNumberToTotalGainsTableForDividends.Add(lDividend.AssetClassNumber, lCapitalGainAmount)
            End If
        Next

    End Function

    ''' <summary>
    ''' Per-class dividend taxable sum, built from the component line amounts.
    ''' </summary>
    Private Shared Function CreateClassNumberToTaxableGainsTableForDividends(ByVal argDividends As ArrayList) As Hashtable

        CreateClassNumberToTaxableGainsTableForDividends = New Hashtable

        For Each lDividend As Dividend In argDividends
            Dim lTaxableCapitalGainAmount As Decimal = 0
            For Each lComponentLine As ComponentLine In lDividend.CapitalGainsTaxable(True)
                lTaxableCapitalGainAmount += lComponentLine.Amount
            Next
            If CreateClassNumberToTaxableGainsTableForDividends.ContainsKey(lDividend.AssetClassNumber) = True Then
                Dim TaxableGainOrLossToDate As Decimal = CDec(CreateClassNumberToTaxableGainsTableForDividends.Item(lDividend.AssetClassNumber))
                CreateClassNumberToTaxableGainsTableForDividends.Item(lDividend.AssetClassNumber) = TaxableGainOrLossToDate + lTaxableCapitalGainAmount
            Else
                CreateClassNumberToTaxableGainsTableForDividends.Add(lDividend.AssetClassNumber, lTaxableCapitalGainAmount)
            End If
        Next

    End Function

    ''' <summary>
    ''' Per-class dividend non-taxable sum, built from the component line amounts.
    ''' </summary>
    Private Shared Function CreateClassNumberToNonTaxableGainsTableForDividends(ByVal argDividends As ArrayList) As Hashtable

        CreateClassNumberToNonTaxableGainsTableForDividends = New Hashtable

        For Each lDividend As Dividend In argDividends
            Dim lNonTaxableCapitalGainAmount As Decimal = 0
            For Each lComponentLine As ComponentLine In lDividend.CapitalGainsNonTaxable(True)
                lNonTaxableCapitalGainAmount += lComponentLine.Amount
            Next

            If CreateClassNumberToNonTaxableGainsTableForDividends.ContainsKey(lDividend.AssetClassNumber) = True Then
                Dim NonTaxableGainOrLossToDate As Decimal = CDec(CreateClassNumberToNonTaxableGainsTableForDividends.Item(lDividend.AssetClassNumber))
                CreateClassNumberToNonTaxableGainsTableForDividends.Item(lDividend.AssetClassNumber) = NonTaxableGainOrLossToDate + lNonTaxableCapitalGainAmount
            Else
                CreateClassNumberToNonTaxableGainsTableForDividends.Add(lDividend.AssetClassNumber, lNonTaxableCapitalGainAmount)
            End If
        Next

    End Function

    ''' <summary>
    ''' Per class-and-code dividend total, taken from the taxable and non-taxable amount properties,
    ''' the same figures the grand totals use.
    ''' </summary>
    Private Shared Function CreateClassNumberAndCodeToTotalGainsTableForDividends(ByVal argDividends As ArrayList) As Hashtable

        CreateClassNumberAndCodeToTotalGainsTableForDividends = New Hashtable

        For Each lDividend As Dividend In argDividends
            Dim lAssetClassAndCode As String = lDividend.AssetClassNumber & lDividend.AssetCode
            Dim lCapitalGainAmount As Decimal = lDividend.CapitalGainsNonTaxableAmount(True) + lDividend.CapitalGainsTaxableAmount(True)

            If CreateClassNumberAndCodeToTotalGainsTableForDividends.ContainsKey(lAssetClassAndCode) = True Then
                Dim GainOrLossToDate As Decimal = CDec(CreateClassNumberAndCodeToTotalGainsTableForDividends.Item(lAssetClassAndCode))
                CreateClassNumberAndCodeToTotalGainsTableForDividends.Item(lAssetClassAndCode) = GainOrLossToDate + lCapitalGainAmount
            Else
                CreateClassNumberAndCodeToTotalGainsTableForDividends.Add(lAssetClassAndCode, lCapitalGainAmount)
            End If
        Next

    End Function

    ''' <summary>
    ''' Per class-and-code dividend taxable sum from CapitalGainsTaxableAmount.
    ''' </summary>
    Private Shared Function CreateClassNumberAndCodeToTaxableGainsTableForDividends(ByVal argDividends As ArrayList) As Hashtable

        CreateClassNumberAndCodeToTaxableGainsTableForDividends = New Hashtable

        For Each lDividend As Dividend In argDividends
            Dim lAssetClassAndCode As String = lDividend.AssetClassNumber & lDividend.AssetCode
            Dim lCapitalGainAmount As Decimal = lDividend.CapitalGainsTaxableAmount(True)
            If CreateClassNumberAndCodeToTaxableGainsTableForDividends.ContainsKey(lAssetClassAndCode) = True Then
                Dim GainOrLossToDate As Decimal = CDec(CreateClassNumberAndCodeToTaxableGainsTableForDividends.Item(lAssetClassAndCode))
                CreateClassNumberAndCodeToTaxableGainsTableForDividends.Item(lAssetClassAndCode) = GainOrLossToDate + lCapitalGainAmount
            Else
                CreateClassNumberAndCodeToTaxableGainsTableForDividends.Add(lAssetClassAndCode, lCapitalGainAmount)
            End If

        Next

    End Function

    ''' <summary>
    ''' Per class-and-code dividend non-taxable sum from CapitalGainsNonTaxableAmount.
    ''' </summary>
    Private Shared Function CreateClassNumberAndCodeToNonTaxableGainsTableForDividends(ByVal argDividends As ArrayList) As Hashtable

        CreateClassNumberAndCodeToNonTaxableGainsTableForDividends = New Hashtable

        For Each lDividend As Dividend In argDividends

            Dim lAssetClassAndCode As String = lDividend.AssetClassNumber & lDividend.AssetCode
            Dim lCapitalGainAmount As Decimal = lDividend.CapitalGainsNonTaxableAmount(True)
            If CreateClassNumberAndCodeToNonTaxableGainsTableForDividends.ContainsKey(lAssetClassAndCode) = True Then
                Dim GainOrLossToDate As Decimal = CDec(CreateClassNumberAndCodeToNonTaxableGainsTableForDividends.Item(lAssetClassAndCode))
                CreateClassNumberAndCodeToNonTaxableGainsTableForDividends.Item(lAssetClassAndCode) = GainOrLossToDate + lCapitalGainAmount
            Else
                CreateClassNumberAndCodeToNonTaxableGainsTableForDividends.Add(lAssetClassAndCode, lCapitalGainAmount)
            End If

        Next

    End Function

    ' Created for derivatives data
    Private Shared Function CreateClassNumberToTotalGainsTableForDerivatives(ByVal argDerivatives As ArrayList) As Hashtable

        ' Per-class derivative total, each derivative adding its taxable plus non-taxable capital
        ' gain. Example: derivatives of one class with 40+10 and 25+0 leave 75.
        CreateClassNumberToTotalGainsTableForDerivatives = New Hashtable

        For Each lDerivative As FinancialDerivative In argDerivatives
            Dim lCapitalGainAmount As Decimal = 0
            lCapitalGainAmount += lDerivative.CapitalGainTaxable
            lCapitalGainAmount += lDerivative.CapitalGainNonTaxable

            If CreateClassNumberToTotalGainsTableForDerivatives.ContainsKey(lDerivative.AssetClassNumber) = True Then
                Dim GainOrLossToDate As Decimal = CDec(CreateClassNumberToTotalGainsTableForDerivatives.Item(lDerivative.AssetClassNumber))
                CreateClassNumberToTotalGainsTableForDerivatives.Item(lDerivative.AssetClassNumber) = GainOrLossToDate + lCapitalGainAmount
            Else
                CreateClassNumberToTotalGainsTableForDerivatives.Add(lDerivative.AssetClassNumber, lCapitalGainAmount)
            End If
        Next

    End Function

    ''' <summary>
    ''' Per-class derivative taxable sum.
    ''' </summary>
    Private Shared Function CreateClassNumberToTaxableGainsTableForDerivatives(ByVal argDerivatives As ArrayList) As Hashtable

        CreateClassNumberToTaxableGainsTableForDerivatives = New Hashtable

        For Each lDerivative As FinancialDerivative In argDerivatives
            Dim lCapitalGainAmount As Decimal = 0
            lCapitalGainAmount += lDerivative.CapitalGainTaxable
            If CreateClassNumberToTaxableGainsTableForDerivatives.ContainsKey(lDerivative.AssetClassNumber) = True Then
                Dim GainOrLossToDate As Decimal = CDec(CreateClassNumberToTaxableGainsTableForDerivatives.Item(lDerivative.AssetClassNumber))
                CreateClassNumberToTaxableGainsTableForDerivatives.Item(lDerivative.AssetClassNumber) = GainOrLossToDate + lCapitalGainAmount
            Else
                CreateClassNumberToTaxableGainsTableForDerivatives.Add(lDerivative.AssetClassNumber, lCapitalGainAmount)
            End If
        Next

    End Function

    ''' <summary>
    ''' Per-class derivative non-taxable sum.
    ''' </summary>
    Private Shared Function CreateClassNumberToNonTaxableGainsTableForDerivatives(ByVal argDerivatives As ArrayList) As Hashtable

        CreateClassNumberToNonTaxableGainsTableForDerivatives = New Hashtable

        For Each lDerivative As FinancialDerivative In argDerivatives
            Dim lCapitalGainAmount As Decimal = 0
            lCapitalGainAmount += lDerivative.CapitalGainNonTaxable

            If CreateClassNumberToNonTaxableGainsTableForDerivatives.ContainsKey(lDerivative.AssetClassNumber) = True Then
                Dim GainOrLossToDate As Decimal = CDec(CreateClassNumberToNonTaxableGainsTableForDerivatives.Item(lDerivative.AssetClassNumber))
                CreateClassNumberToNonTaxableGainsTableForDerivatives.Item(lDerivative.AssetClassNumber) = GainOrLossToDate + lCapitalGainAmount
            Else
                CreateClassNumberToNonTaxableGainsTableForDerivatives.Add(lDerivative.AssetClassNumber, lCapitalGainAmount)
            End If
        Next

    End Function

    ''' <summary>
    ''' Keys join the class number and the derivative's Code, matching the lookup key built in the
    ''' derivative row section.
    ''' </summary>
    Private Shared Function CreateClassNumberAndCodeToTotalGainsTableForDerivatives(ByVal argDerivatives As ArrayList) As Hashtable

        CreateClassNumberAndCodeToTotalGainsTableForDerivatives = New Hashtable

        For Each lDerivative As FinancialDerivative In argDerivatives
            Dim lAssetClassAndCode As String = lDerivative.AssetClassNumber & lDerivative.Code
            Dim lCapitalGainAmount As Decimal = lDerivative.CapitalGainTaxable + lDerivative.CapitalGainNonTaxable

            If CreateClassNumberAndCodeToTotalGainsTableForDerivatives.ContainsKey(lAssetClassAndCode) = True Then
                Dim GainOrLossToDate As Decimal = CDec(CreateClassNumberAndCodeToTotalGainsTableForDerivatives.Item(lAssetClassAndCode))
                CreateClassNumberAndCodeToTotalGainsTableForDerivatives.Item(lAssetClassAndCode) = GainOrLossToDate + lCapitalGainAmount
            Else
                CreateClassNumberAndCodeToTotalGainsTableForDerivatives.Add(lAssetClassAndCode, lCapitalGainAmount)
            End If
        Next

    End Function

    ''' <summary>
    ''' Per class-and-code derivative taxable sum.
    ''' </summary>
    Private Shared Function CreateClassNumberAndCodeToTaxableGainsTableForDerivatives(ByVal argDerivatives As ArrayList) As Hashtable

        CreateClassNumberAndCodeToTaxableGainsTableForDerivatives = New Hashtable

        For Each lDerivative As FinancialDerivative In argDerivatives
            Dim lAssetClassAndCode As String = lDerivative.AssetClassNumber & lDerivative.Code
            Dim lCapitalGainAmount As Decimal = lDerivative.CapitalGainTaxable
            If CreateClassNumberAndCodeToTaxableGainsTableForDerivatives.ContainsKey(lAssetClassAndCode) = True Then
                Dim GainOrLossToDate As Decimal = CDec(CreateClassNumberAndCodeToTaxableGainsTableForDerivatives.Item(lAssetClassAndCode))
                CreateClassNumberAndCodeToTaxableGainsTableForDerivatives.Item(lAssetClassAndCode) = GainOrLossToDate + lCapitalGainAmount
            Else
                CreateClassNumberAndCodeToTaxableGainsTableForDerivatives.Add(lAssetClassAndCode, lCapitalGainAmount)
            End If

        Next

    End Function

    ''' <summary>
    ''' Per class-and-code derivative non-taxable sum.
    ''' </summary>
    Private Shared Function CreateClassNumberAndCodeToNonTaxableGainsTableForDerivatives(ByVal argDerivatives As ArrayList) As Hashtable

        CreateClassNumberAndCodeToNonTaxableGainsTableForDerivatives = New Hashtable

        For Each lDerivative As FinancialDerivative In argDerivatives

            Dim lAssetClassAndCode As String = lDerivative.AssetClassNumber & lDerivative.Code
            Dim lCapitalGainAmount As Decimal = lDerivative.CapitalGainNonTaxable
            If CreateClassNumberAndCodeToNonTaxableGainsTableForDerivatives.ContainsKey(lAssetClassAndCode) = True Then
                Dim GainOrLossToDate As Decimal = CDec(CreateClassNumberAndCodeToNonTaxableGainsTableForDerivatives.Item(lAssetClassAndCode))
                CreateClassNumberAndCodeToNonTaxableGainsTableForDerivatives.Item(lAssetClassAndCode) = GainOrLossToDate + lCapitalGainAmount
            Else
                CreateClassNumberAndCodeToNonTaxableGainsTableForDerivatives.Add(lAssetClassAndCode, lCapitalGainAmount)
            End If

        Next

    End Function


End Class
