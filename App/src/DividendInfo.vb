''' <summary>
''' Builds the rows of a dividend distribution report for one entity. GetDividendDistributionDataSet
''' filters the entity's dividends by distribution type, by date range and by an optional asset
''' class or asset filter, then sorts them. Three helpers then work over that same filtered list:
''' CompileDividendTable totals each income component across all dividends, GetTopKeys picks the
''' five largest of those totals as report columns, and AssetClassSubTotals totals each component
''' within each asset class. Every row repeats the column headers, grand totals and class subtotals,
''' with remaining income under Other and a final Total column.
''' </summary>
Public Class DividendInfo

    Public Shared Function GetDividendDistributionDataSet(ByVal argEntity As Entity, ByVal argReportProgress As FrmReportProgress, ByVal argStartDate As Date, ByVal argEndDate As Date, ByVal argFilterBy As String, ByVal argFilterValue As String, ByVal argSortBy As String, ByVal argReportDividendDistributionType As DividendDistributionType) As DividendSet
        Dim lstDividends As New ArrayList
        For Each objDividend As Dividend In argEntity.DividendCollection.Items
            If objDividend.DividendDistributionType = argReportDividendDistributionType Then
                If objDividend.Date >= argStartDate AndAlso objDividend.Date <= argEndDate Then
                    ' Only "No Filter", "Asset Class" and "Asset" are recognised, and they are
                    ' compared case-sensitively; any other filter text drops every dividend and
                    ' gives an empty table. The date test above is inclusive at both ends.
                    If argFilterBy.Equals("No Filter") OrElse (argFilterBy.Equals("Asset Class") AndAlso objDividend.AssetClassNumber.Equals(argFilterValue)) OrElse (argFilterBy.Equals("Asset") AndAlso objDividend.AssetCode.Equals(argFilterValue)) Then
                        lstDividends.Add(objDividend)
                    End If
                End If
            End If
        Next
        ' The test ignores case: any sort name containing CODE orders by asset code, and
        ' everything else orders by date.
        If argSortBy.ToUpper.Contains("CODE") Then
            lstDividends.Sort(New DividendByCodeComparer)
        Else
            lstDividends.Sort(New DividendByDateComparer)
        End If

        ' This grand total of all component and tax credit amounts goes into every row's Total
        ' column. Zero amounts are included here, although CompileDividendTable skips them.
        Dim decTotalDividendIncome As Decimal = 0
        For Each tempDividend As Dividend In lstDividends
            For Each tempComponent As ComponentLine In tempDividend.ComponentLines
                decTotalDividendIncome += tempComponent.Amount
            Next
            If Not tempDividend.TaxCreditLines Is Nothing Then
                For Each tempComponent As TaxCreditLine In tempDividend.TaxCreditLines
                    decTotalDividendIncome += tempComponent.Amount
                Next
            End If
        Next
        Dim htIncomeComponents As Hashtable = CompileDividendTable(lstDividends)
        Dim htAssetClassSubTotals As Hashtable = AssetClassSubTotals(lstDividends)
        ' Up to five components get their own columns, and whatever they leave out is shown under
        ' Other in Column6.
        Dim iIncomeColumns As Integer = 5 'Number of Income Components top in report
        Dim arlTopComponentNames As ArrayList = GetTopKeys(htIncomeComponents, iIncomeColumns)

        Dim decSumIncome As Decimal = 0
        For Each tempDividend As Dividend In lstDividends
            decSumIncome += tempDividend.TotalIncome
        Next
        Dim dstIncomeReport As New DividendSet
        Dim dblSumOtherSubtotal As Decimal = 0
        Dim lstCountedAssetClasses As New ArrayList
        For Each tempDividend As Dividend In lstDividends
            ' One row is added per filtered dividend. The date format, class name and header
            ' casing come from the current entity's culture and asset class list, not from
            ' argEntity.
            Dim tempRow As DataRow = dstIncomeReport.Tables(0).NewRow
            tempRow("Date") = tempDividend.Date.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
            tempRow("AssetCode") = tempDividend.AssetCode
            tempRow("AssetID") = ""
            tempRow("AssetDisplay") = ""
            tempRow("GroupNumber") = tempDividend.AssetClassNumber
            tempRow("GroupDisplay") = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(tempDividend.AssetClassNumber).Name
            ' Every class number here is found, because the subtotal table was built from the same
            ' list. The sum of all its values is the class's total income, which feeds the Total
            ' and Other subtotals.
            Dim htTempColumns As Hashtable = htAssetClassSubTotals(tempDividend.AssetClassNumber)
            Dim decSumSubTotal As Decimal = 0
            For Each dblAmount As Decimal In htTempColumns.Values
                decSumSubTotal += dblAmount
            Next
            Dim decSumFirstFive As Decimal = 0
            Dim decSumFirstFiveSubtotal As Decimal = 0
            ' Columns fill from right to left: i = 1 writes Column5 and i = 5 writes Column1, so
            ' the largest component sits next to Other. With only three components, Column5 to
            ' Column3 are filled, and Column2 and Column1 get blank strings.
            For i As Integer = 1 To iIncomeColumns
                If arlTopComponentNames.Count >= i Then
                    Dim strCurName As String = arlTopComponentNames.Item(i - 1)
                    Dim decSumColumnValue As Decimal = tempDividend(strCurName)
                    ' A top component that never occurs in this dividend's asset class gives
                    ' Nothing from the table, which converts to 0.
                    Dim dblColumnSubTotal As Decimal = htTempColumns(strCurName)
                    ' The upper-cased key is turned back into title case, so FRANKED AMOUNT is
                    ' shown as Franked Amount.
                    tempRow("Column" & iIncomeColumns + 1 - i & "Header") = GlobalValues.CurrentEntity.CultureInfo.TextInfo.ToTitleCase(strCurName.ToLower)
                    tempRow("Column" & iIncomeColumns + 1 - i & "Value") = Utilities.FormatAsLocalCurrency(decSumColumnValue, 2)
                    tempRow("Column" & iIncomeColumns + 1 - i & "Total") = Utilities.FormatAsLocalCurrency(CDec(htIncomeComponents(CStr(arlTopComponentNames.Item(i - 1)))), 2)
                    tempRow("Column" & iIncomeColumns + 1 - i & "SubTotal") = Utilities.FormatAsLocalCurrency(dblColumnSubTotal, 2)
                    decSumFirstFive += decSumColumnValue
                    decSumFirstFiveSubtotal += dblColumnSubTotal
                Else
                    tempRow("Column" & iIncomeColumns + 1 - i & "Header") = ""
                    tempRow("Column" & iIncomeColumns + 1 - i & "Value") = ""
                    tempRow("Column" & iIncomeColumns + 1 - i & "Total") = ""
                    tempRow("Column" & iIncomeColumns + 1 - i & "SubTotal") = ""
                End If
            Next
            tempRow("Column6Header") = "Other"
            ' Other is what the five columns leave: a TotalIncome of 100 with column values 40,
            ' 30, 10, 3 and 2 shows Other as 15. The subtotal is worked out the same way from the
            ' class totals.
            tempRow("Column6Value") = Utilities.FormatAsLocalCurrency(tempDividend.TotalIncome - decSumFirstFive, 2)
            tempRow("Column6SubTotal") = Utilities.FormatAsLocalCurrency(decSumSubTotal - decSumFirstFiveSubtotal, 2)

            ' Added once per asset class, since every row of a class carries the same Other
            ' subtotal.
            If Not lstCountedAssetClasses.Contains(tempDividend.AssetClassNumber) Then
                lstCountedAssetClasses.Add(tempDividend.AssetClassNumber)
                dblSumOtherSubtotal += (decSumSubTotal - decSumFirstFiveSubtotal)
            End If

            tempRow("Column7Header") = "Total"
            tempRow("Column7Value") = Utilities.FormatAsLocalCurrency(tempDividend.TotalIncome, 2)
            tempRow("Column7Total") = Utilities.FormatAsLocalCurrency(decTotalDividendIncome, 2)
            tempRow("Column7SubTotal") = Utilities.FormatAsLocalCurrency(decSumSubTotal, 2)
            dstIncomeReport.Tables(0).Rows.Add(tempRow)
        Next
        ' The Other grand total is known only after every class has been counted, so a second pass
        ' over the finished rows fills it in.
        For Each tempTotalRow As DataRow In dstIncomeReport.Tables(0).Rows
            tempTotalRow("Column6Total") = Utilities.FormatAsLocalCurrency(dblSumOtherSubtotal, 2)
            dstIncomeReport.AcceptChanges()
        Next

        Return dstIncomeReport
    End Function
    ''' <summary>
    ''' Totals each upper-cased component name across all dividends, so names that differ only by
    ''' case are merged, and tax credit lines share one table with component lines. Zero amounts are
    ''' skipped, so a name that never carries a value gets no key and cannot become a column.
    ''' </summary>
    Private Shared Function CompileDividendTable(ByVal argRecords As ArrayList) As Hashtable
        Dim htIncomeComponents As New Hashtable
        For Each tempDividend As Dividend In argRecords
            For Each tempComponent As ComponentLine In tempDividend.ComponentLines
                If tempComponent.Amount <> 0 Then
                    If htIncomeComponents.ContainsKey(tempComponent.Name.ToUpper) = False Then
                        htIncomeComponents.Add(tempComponent.Name.ToUpper, tempComponent.Amount)
                    Else
                        htIncomeComponents(tempComponent.Name.ToUpper) = CDec(htIncomeComponents(tempComponent.Name.ToUpper)) + tempComponent.Amount
                    End If
                End If
            Next
            If Not tempDividend.TaxCreditLines Is Nothing Then
                For Each tempComponent As TaxCreditLine In tempDividend.TaxCreditLines
                    If tempComponent.Amount <> 0 Then
                        If htIncomeComponents.ContainsKey(tempComponent.Name.ToUpper) = False Then
                            htIncomeComponents.Add(tempComponent.Name.ToUpper, tempComponent.Amount)
                        Else
                            htIncomeComponents(tempComponent.Name.ToUpper) = CDec(htIncomeComponents(tempComponent.Name.ToUpper)) + tempComponent.Amount
                        End If
                    End If
                Next
            End If
        Next
        Return htIncomeComponents
    End Function
    Private Shared Function GetTopKeys(ByVal argTable As Hashtable, ByVal argCount As Integer) As ArrayList
        Dim arlTopKeys As New ArrayList
        ' When there are no more keys than columns, all of them are returned in the Hashtable's
        ' own order, which is not sorted by value.
        If argTable.Keys.Count <= argCount Then Return New ArrayList(argTable.Keys)

        ' Otherwise each pass picks the highest value not yet chosen. For example, totals A 10, B
        ' 30, C 5, D 20, E 1 and F 8 with a count of 5 give B, D, A, F, C.
        While arlTopKeys.Count < argCount
            Dim dblHighestValue As Decimal = 0
            Dim strHighestKey As String = ""
            For Each strKey As String In argTable.Keys
                If CDec(argTable(strKey)) > dblHighestValue AndAlso arlTopKeys.Contains(strKey) = False Then
                    dblHighestValue = CDec(argTable(strKey))
                    strHighestKey = strKey
                End If
            Next
            arlTopKeys.Add(strHighestKey)
        End While
        Return arlTopKeys
    End Function
    ''' <summary>
    ''' Builds a table keyed by asset class number, whose values are per-class tables that map each
    ''' upper-cased component or tax credit name to its summed amount. Unlike CompileDividendTable,
    ''' zero amounts still create keys here.
    ''' </summary>
    Private Shared Function AssetClassSubTotals(ByVal argDividends As ArrayList) As Hashtable
        Dim htAssetClasses As New Hashtable
        For Each tempDividend As Dividend In argDividends
            If htAssetClasses.ContainsKey(tempDividend.AssetClassNumber) = False Then
                htAssetClasses.Add(tempDividend.AssetClassNumber, New Hashtable)
            End If
            Dim htComponents As Hashtable = htAssetClasses(tempDividend.AssetClassNumber)
            For Each tempComponent As ComponentLine In tempDividend.ComponentLines
                If htComponents.ContainsKey(tempComponent.Name.ToUpper) = True Then
                    htComponents(tempComponent.Name.ToUpper) = CDec(htComponents(tempComponent.Name.ToUpper)) + tempComponent.Amount
                Else
                    htComponents.Add(tempComponent.Name.ToUpper, tempComponent.Amount)
                End If
            Next
            If Not tempDividend.TaxCreditLines Is Nothing Then
                For Each tempComponent As TaxCreditLine In tempDividend.TaxCreditLines
                    If htComponents.ContainsKey(tempComponent.Name.ToUpper) = True Then
                        htComponents(tempComponent.Name.ToUpper) = CDec(htComponents(tempComponent.Name.ToUpper)) + tempComponent.Amount
                    Else
                        htComponents.Add(tempComponent.Name.ToUpper, tempComponent.Amount)
                    End If
                Next
            End If
            htAssetClasses(tempDividend.AssetClassNumber) = htComponents
        Next
        Return htAssetClasses
    End Function
End Class
