' Enterprise Library log formatter that turns a LogEntry into an indented XML document. The
' logEntry root holds fixed child elements followed by one element per extended property. The
' trace listener in this program finds Severity by its position among these children, so the order
' of the elements written here has to stay as it is.
Imports Microsoft.Practices.EnterpriseLibrary.Common.Configuration
Imports Microsoft.Practices.EnterpriseLibrary.Logging.Configuration
Imports Microsoft.Practices.EnterpriseLibrary.Logging.Formatters
Imports Microsoft.Practices.EnterpriseLibrary.Logging

Imports System.Collections.Specialized

Imports System.IO


Imports System.Xml

<ConfigurationElementType(GetType(CustomFormatterData))> _
Public Class ManageInvestLogEntryXMLFormatter
    Inherits LogFormatter

    ''' <summary>
    ''' Attributes passed from configuration are not used.
    ''' </summary>
    Public Sub New(ByVal attributes As NameValueCollection)

    End Sub

    Public Overrides Function Format(ByVal log As LogEntry) As String
        Dim returnvalue As String = Nothing
        Using stringWriter As New StringWriter()
            Dim writer As New XmlTextWriter(stringWriter)
            writer.Formatting = Formatting.Indented
            writer.Indentation = 2
            ' Passing True marks the XML declaration as standalone="yes".
            writer.WriteStartDocument(True)
            writer.WriteStartElement("logEntry")
            ' Records the runtime class, so a subclass such as DebugLogEntry appears under its
            ' full type name.
            writer.WriteElementString("Type", log.GetType().ToString())
            writer.WriteElementString("Timestamp", log.TimeStampString)
            writer.WriteElementString("Message", log.Message)
            writer.WriteStartElement("Categories")
            For Each category As String In log.CategoriesStrings
                writer.WriteElementString("Category", category)
            Next
            writer.WriteEndElement()
            writer.WriteElementString("Priority", log.Priority.ToString())
            writer.WriteElementString("EventId", log.EventId.ToString())
            writer.WriteElementString("Severity", log.Severity.ToString())
            writer.WriteElementString("Title", log.Title)
            writer.WriteElementString("Machine", log.MachineName)
            writer.WriteElementString("AppDomain", log.AppDomainName)
            writer.WriteElementString("ProcessId", log.ProcessId)
            writer.WriteElementString("ProcessName", log.ProcessName)
            writer.WriteElementString("Win32ThreadId", log.Win32ThreadId)
            writer.WriteElementString("ThreadName", log.ManagedThreadName)

            For Each key As String In log.ExtendedProperties.Keys
                ' Each key becomes an element name, so a key that is not a valid XML name makes
                ' the writer throw, and so does a Nothing value on ToString.
                Call writer.WriteElementString(key, log.ExtendedProperties.Item(key).ToString)
            Next

            writer.WriteEndElement()
            writer.WriteEndDocument()
            returnvalue = stringWriter.ToString()
        End Using
        Return returnvalue
    End Function
End Class
