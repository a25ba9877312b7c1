' Log entry preset to the Debug category, with priority 1 and Information severity when only a
' message is given.
Imports Microsoft.Practices.EnterpriseLibrary.Logging
Imports System.Diagnostics

<Serializable()> _
Public Class DebugLogEntry
    Inherits LogEntry

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal message As String)
        Me.New(message, priority:=1, ArgsSeverity:=TraceEventType.Information)
    End Sub

    Public Sub New(ByVal message As String, ByVal priority As Integer, ByVal ArgsSeverity As TraceEventType)
        MyBase.New()
        ' Appends to the Categories collection rather than replacing it.
        MyBase.Categories.Add("Debug")
        MyBase.Priority = priority
        MyBase.Severity = ArgsSeverity
        MyBase.Message = message
    End Sub

End Class
