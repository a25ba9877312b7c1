' Log entry preset to the General category, with priority 2 and Information severity when only a
' message is given.
Imports Microsoft.Practices.EnterpriseLibrary.Logging
Imports System.Diagnostics

<Serializable()> _
Public Class GeneralLogEntry
    Inherits LogEntry

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal message As String)
        Me.New(message, priority:=2, ArgsSeverity:=TraceEventType.Information)
    End Sub

    Public Sub New(ByVal message As String, ByVal priority As Integer, ByVal ArgsSeverity As TraceEventType)
        MyBase.New()
        ' Appends to the Categories collection rather than replacing it.
        MyBase.Categories.Add("General")
        MyBase.Priority = priority
        MyBase.Severity = ArgsSeverity
        MyBase.Message = message
    End Sub

End Class
