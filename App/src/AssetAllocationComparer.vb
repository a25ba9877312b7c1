''' <summary>
''' Orders AssetAllocationUnit objects by Name with String.CompareTo; a Nothing Name on x throws.
''' </summary>
<Serializable()> Public Class AssetAllocationComparer
    Implements IComparer

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Return CType(x, AssetAllocationUnit).Name.CompareTo(CType(y, AssetAllocationUnit).Name)
    End Function
End Class
