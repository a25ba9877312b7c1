''' <summary>
''' Declares a class with no members of its own, so it adds no behaviour.
''' </summary>
Public Class uclStandardHeader

End Class
