''' <summary>
''' Exception that carries only a message, passed straight to Exception.
''' </summary>
<Serializable()> _
Public Class IllegalLineItemTypeException
    Inherits Exception

    Public Sub New(ByVal argMessage As String)

        MyBase.New(argMessage)

    End Sub
End Class
