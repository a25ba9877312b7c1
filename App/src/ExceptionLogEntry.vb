' Log entry preset to the Exception category, with priority 5 and Error severity when only a
' message is given.
Imports Microsoft.Practices.EnterpriseLibrary.Logging
Imports System.Diagnostics

<Serializable()> _
Public Class ExceptionLogEntry
    Inherits LogEntry

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal message As String)
        Me.New(message, priority:=5, ArgsSeverity:=TraceEventType.Error)
    End Sub

    Public Sub New(ByVal message As String, ByVal priority As Integer, ByVal ArgsSeverity As TraceEventType)
        MyBase.New()
        ' Appends to the Categories collection rather than replacing it.
        MyBase.Categories.Add("Exception")
        MyBase.Priority = priority
        MyBase.Severity = ArgsSeverity
        MyBase.Message = message
    End Sub

End Class
