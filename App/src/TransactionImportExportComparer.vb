''' <summary>
''' Orders TransactionImportExport items by completion date-time, earliest first; any argument of
''' another type makes the cast throw.
''' </summary>
<Serializable()> _
Public Class TransactionImportExportComparer
    Implements IComparer
    Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Return CType(x, TransactionImportExport).DtTransCompDate.CompareTo(CType(y, TransactionImportExport).DtTransCompDate)
    End Function
End Class
