Imports Microsoft.Practices.EnterpriseLibrary.Logging
Imports System.Diagnostics

<Serializable()> _
Public Class PerformanceLogEntry
    Inherits LogEntry

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal message As String)
        ' Defaults to priority 3 with Information severity, one above general entries.
        Me.New(message, priority:=3, ArgsSeverity:=TraceEventType.Information)
    End Sub

    Public Sub New(ByVal message As String, ByVal priority As Integer, ByVal ArgsSeverity As TraceEventType)
        MyBase.New()
        ' The logging configuration routes entries by this category name.
        MyBase.Categories.Add("Performance")
        MyBase.Priority = priority
        MyBase.Severity = ArgsSeverity
        MyBase.Message = message
    End Sub

End Class
