' Stand-in for J#'s java.lang (vjslib): the exception base class the program catches.
Namespace java.lang

    ''' <summary>Base of the exceptions the java.* stand-ins throw.</summary>
    Public Class Exception
        Inherits System.Exception

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal cause As System.Exception)
            MyBase.New(message, cause)
        End Sub
    End Class

End Namespace
