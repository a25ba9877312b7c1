' Stand-in for the logging library of Microsoft.Practices.EnterpriseLibrary (Logging, Common):
' the types and members the program's log classes use (LogEntry and its subclasses,
' ManageInvestLogTraceListener, ManageInvestLogEntryXMLFormatter), written from those callers.
Imports System.Collections.Generic
Imports System.Diagnostics

Namespace Microsoft.Practices.EnterpriseLibrary.Common.Configuration

    ''' <summary>Names the configuration data class that describes the type it marks.</summary>
    <AttributeUsage(AttributeTargets.Class, AllowMultiple:=False)> _
    Public NotInheritable Class ConfigurationElementTypeAttribute
        Inherits Attribute

        Private ReadOnly objConfigurationType As Type

        Public Sub New(ByVal configurationType As Type)
            Me.objConfigurationType = configurationType
        End Sub

        Public ReadOnly Property ConfigurationType() As Type
            Get
                Return Me.objConfigurationType
            End Get
        End Property
    End Class

End Namespace

Namespace Microsoft.Practices.EnterpriseLibrary.Logging

    ''' <summary>One message to log, with its routing categories and the context it was made in.</summary>
    <Serializable()> _
    Public Class LogEntry

        Private ReadOnly colCategories As New List(Of String)
        Private ReadOnly colExtendedProperties As New Dictionary(Of String, Object)
        Private datTimeStamp As DateTime = DateTime.UtcNow

        Public Sub New()
            Me.Priority = -1
            Me.Severity = TraceEventType.Information
            Me.Message = String.Empty
            Me.Title = String.Empty
            Me.MachineName = Environment.MachineName
            Me.AppDomainName = AppDomain.CurrentDomain.FriendlyName
            Dim objProcess As Process = Process.GetCurrentProcess()
            Me.ProcessId = objProcess.Id.ToString()
            Me.ProcessName = objProcess.ProcessName
            Me.Win32ThreadId = Threading.Thread.CurrentThread.ManagedThreadId.ToString()
            Me.ManagedThreadName = Threading.Thread.CurrentThread.Name
        End Sub

        Public Property Message As String
        Public Property Title As String
        Public Property Priority As Integer
        Public Property EventId As Integer
        Public Property Severity As TraceEventType
        Public Property MachineName As String
        Public Property AppDomainName As String
        Public Property ProcessId As String
        Public Property ProcessName As String
        Public Property Win32ThreadId As String
        Public Property ManagedThreadName As String

        Public ReadOnly Property Categories() As ICollection(Of String)
            Get
                Return Me.colCategories
            End Get
        End Property

        Public ReadOnly Property CategoriesStrings() As String()
            Get
                Return Me.colCategories.ToArray()
            End Get
        End Property

        Public ReadOnly Property ExtendedProperties() As IDictionary(Of String, Object)
            Get
                Return Me.colExtendedProperties
            End Get
        End Property

        Public Property TimeStamp() As DateTime
            Get
                Return Me.datTimeStamp
            End Get
            Set(ByVal value As DateTime)
                Me.datTimeStamp = value
            End Set
        End Property

        Public ReadOnly Property TimeStampString() As String
            Get
                Return Me.datTimeStamp.ToString(Globalization.CultureInfo.CurrentCulture)
            End Get
        End Property

    End Class

End Namespace

Namespace Microsoft.Practices.EnterpriseLibrary.Logging.Formatters

    ''' <summary>Turns a log entry into text.</summary>
    Public Interface ILogFormatter
        Function Format(ByVal log As LogEntry) As String
    End Interface

    Public MustInherit Class LogFormatter
        Implements ILogFormatter

        Public MustOverride Function Format(ByVal log As LogEntry) As String Implements ILogFormatter.Format
    End Class

End Namespace

Namespace Microsoft.Practices.EnterpriseLibrary.Logging.TraceListeners

    ''' <summary>Base of a listener written by the application; it writes through its formatter.</summary>
    Public MustInherit Class CustomTraceListener
        Inherits TraceListener

        Public Property Formatter As Formatters.ILogFormatter
    End Class

End Namespace

Namespace Microsoft.Practices.EnterpriseLibrary.Logging.Configuration

    ''' <summary>Configuration data of a listener class written by the application.</summary>
    Public Class CustomTraceListenerData
        Public Property Name As String
        Public Property Type As Type
        Public Property Formatter As String
    End Class

    ''' <summary>Configuration data of a formatter class written by the application.</summary>
    Public Class CustomFormatterData
        Public Property Name As String
        Public Property Type As Type
    End Class

End Namespace
