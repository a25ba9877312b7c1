''' <summary>
''' Holds dividends under the "DVD" prefix passed to its base, and supplies two IComparer sorters
''' for them: one orders dividends by date, the other by asset code.
''' </summary>
<Serializable()> Public Class DividendCollection
    Inherits ManageInvestCollectionBase

    Sub new()
        MyBase.New("DVD")
    End Sub

End Class
<Serializable()> Public Class DividendByDateComparer
    Implements System.Collections.IComparer

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Return CType(x, Dividend).Date.CompareTo(CType(y, Dividend).Date)
    End Function
End Class
<Serializable()> Public Class DividendByCodeComparer
    Implements System.Collections.IComparer

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        ' An x whose AssetCode is Nothing throws NullReferenceException here.
        Return CType(x, Dividend).AssetCode.CompareTo(CType(y, Dividend).AssetCode)
    End Function
End Class
