''' <summary>
''' Empty class whose instances carry only what Object provides.
''' </summary>
Public Class OwnershipTableLine

End Class
