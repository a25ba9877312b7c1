Imports Microsoft.Practices.EnterpriseLibrary.Logging
Imports System.Diagnostics

<Serializable()> _
Public Class SecurityLogEntry
    Inherits LogEntry

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal message As String)
        ' Defaults to priority 5 and Warning severity.
        Me.New(message, priority:=5, ArgsSeverity:=TraceEventType.Warning)
    End Sub

    Public Sub New(ByVal message As String, ByVal priority As Integer, ByVal ArgsSeverity As TraceEventType)
        MyBase.New()
        ' Renaming this category changes which configured listeners receive these entries.
        MyBase.Categories.Add("Security")
        MyBase.Priority = priority
        MyBase.Severity = ArgsSeverity
        MyBase.Message = message
    End Sub

End Class
