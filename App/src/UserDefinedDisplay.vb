''' <summary>
''' One user-defined field of an asset on the asset forms: the field's label and the value entered
''' for it. All layout is in the designer part.
''' </summary>
Public Class UserDefinedDisplay

End Class
