' Enterprise Library trace listener that writes each record to the Windows event log under the
' ManageInvest source, creating that source in ManageInvestLog if it is missing. TraceData formats
' LogEntry data with the configured formatter and passes the text to WriteLine. Write and
' WriteLine both choose the entry type by parsing the text as XML and reading the seventh child of
' the root, which is Severity in the ManageInvestLogEntryXMLFormatter layout. Text that is not
' well-formed XML makes LoadXml throw.
Imports Microsoft.Practices.EnterpriseLibrary.Common.Configuration
Imports Microsoft.Practices.EnterpriseLibrary.Logging.Configuration
Imports Microsoft.Practices.EnterpriseLibrary.Logging.TraceListeners

Imports System.Xml

Imports Microsoft.Practices.EnterpriseLibrary.Logging
Imports System.Diagnostics
Imports System.Xml.XPath

<ConfigurationElementType(GetType(CustomTraceListenerData))> _
Public Class ManageInvestLogTraceListener : Inherits CustomTraceListener
    Private ObjEventLog As New System.Diagnostics.EventLog


    Public Sub New()
        MyBase.New()


    End Sub

    Public Overrides Sub TraceData(ByVal eventCache As TraceEventCache, ByVal source As String, ByVal eventType As TraceEventType, ByVal id As Integer, ByVal data As Object)
        Dim blnLogExists As Boolean
        blnLogExists = EventLog.SourceExists("ManageInvest")

        If blnLogExists = False Then
            ' The existence check runs on every call, before the source name is assigned.
            System.Diagnostics.EventLog.CreateEventSource(New System.Diagnostics.EventSourceCreationData("ManageInvest", "ManageInvestLog"))
        End If
        ObjEventLog.Source = "ManageInvest"
        If TypeOf data Is LogEntry And Formatter IsNot Nothing Then
            WriteLine(Formatter.Format(DirectCast(data, LogEntry)))
        Else
            WriteLine(data.ToString)
        End If
    End Sub

    Public Overrides Sub Write(ByVal message As String)
        ObjEventLog.WriteEntry(message, getEventLogEntryType(message))
    End Sub

    Public Overrides Sub WriteLine(ByVal message As String)
        ObjEventLog.WriteEntry(message, getEventLogEntryType(message))
    End Sub

    Private Function getEventLogEntryType(ByVal strMessage As String) As EventLogEntryType
        Dim objDoc As New Xml.XmlDocument
        Dim objnav As XPathNavigator

        objDoc.LoadXml(strMessage)
        objnav = objDoc.CreateNavigator
        ' The first move reaches the logEntry element and the second reaches its first child,
        ' Type. The six MoveToNext calls then pass Timestamp, Message, Categories, Priority and
        ' EventId to land on Severity. Indentation whitespace is not loaded as nodes by default,
        ' so it does not shift the count.
        objnav.MoveToFirstChild()
        objnav.MoveToFirstChild()
        objnav.MoveToNext()
        objnav.MoveToNext()
        objnav.MoveToNext()
        objnav.MoveToNext()
        objnav.MoveToNext()
        objnav.MoveToNext()
        ' Severity names that also exist in EventLogEntryType, such as Error, Warning or
        ' Information, parse here; Critical maps to Error, other severities to Information, and an
        ' empty value maps to 0.
        If objnav.Value.Equals(String.Empty) = False Then
            If System.Enum.IsDefined(GetType(EventLogEntryType), objnav.Value) Then
                Return System.Enum.Parse(GetType(EventLogEntryType), objnav.Value)
            ElseIf objnav.Value = "Critical" Then
                Return EventLogEntryType.Error
            Else
                Return EventLogEntryType.Information
            End If
        Else
            Return CType(0, EventLogEntryType)
        End If

    End Function
End Class
