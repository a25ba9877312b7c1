''' <summary>
''' One row of the account reference table: the reference (its key in lblReferenceName.Tag) and the
''' account it points at.
''' </summary>
Public Class AccountReferenceLine

End Class
