''' <summary>
''' Gives two orderings of SaleRecord objects: one by asset code, then sale date, then ID; the other
''' by sale date, then asset code, then ID. The ID tie-break means two records compare equal only
''' when all three keys match.
''' </summary>
<Serializable()> Public Class SaleRecordComparerByAssetCode
    Implements IComparer

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        'sort by assetCode
        Dim intComparision As Integer = CType(x, SaleRecord).AssetCode.CompareTo(CType(y, SaleRecord).AssetCode)
        Dim DateComparison As Integer, dte As Date
        ' Only equal codes fall through to the date, so all sales of one code stay together in
        ' date order.
        If intComparision = 0 Then
            dte = CType(x, SaleRecord).SaleDate
            DateComparison = dte.CompareTo(CType(y, SaleRecord).SaleDate)
            If DateComparison = 0 Then
                ' Breaks ties between sales of the same code on the same day, so the sort order
                ' does not depend on where the items started in the list.
                Return CType(x, SaleRecord).ID.CompareTo(CType(y, SaleRecord).ID)
            Else
                Return DateComparison
            End If
        Else
            Return intComparision
        End If
    End Function

End Class

''' <summary>
''' Same keys as the comparer above but date first, giving a chronological list with codes ascending
''' within each day.
''' </summary>
<Serializable()> Public Class SaleRecordComparerBySaleDate
    Implements IComparer


    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        'sort by Date
        Dim intComparision As Integer = CType(x, SaleRecord).SaleDate.CompareTo(CType(y, SaleRecord).SaleDate)

        Dim stringComparison As Integer
        If intComparision = 0 Then
            stringComparison = CType(x, SaleRecord).AssetCode.CompareTo(CType(y, SaleRecord).AssetCode)
            If stringComparison = 0 Then
                Return CType(x, SaleRecord).ID.CompareTo(CType(y, SaleRecord).ID)
            Else
                Return stringComparison
            End If
        Else
            Return intComparision
        End If
    End Function

End Class
