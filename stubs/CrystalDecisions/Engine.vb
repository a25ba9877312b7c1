' Stand-in for the report engine's report objects (namespace CrystalDecisions.CrystalReports.Engine).
' There are no report layouts here: a report keeps what the program hands over (its data set, parameter
' values, subreports with their data sets) so that the viewer can show it and Export can write it out.

Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits System.ComponentModel.Component

        Private _resourceName As String
        Private _name As String
        Private _dataSource As DataSet
        Private ReadOnly _parameterFields As New ParameterFields
        Private ReadOnly _subreports As New List(Of ReportDocument)
        Private ReadOnly _reportDefinition As New ReportDefinition
        Private ReadOnly _dataDefinition As DataDefinition
        Private ReadOnly _printOptions As New PrintOptions
        Private ReadOnly _exportOptions As New ExportOptions

        Public Sub New()
            _dataDefinition = New DataDefinition(_parameterFields)
        End Sub

        ''' <summary>The layout the report was made from; the typed report classes name theirs.</summary>
        Public Overridable Property ResourceName As String
            Get
                Return _resourceName
            End Get
            Set(ByVal value As String)
                _resourceName = value
            End Set
        End Property

        Public ReadOnly Property ReportDefinition As ReportDefinition
            Get
                Return _reportDefinition
            End Get
        End Property

        Public ReadOnly Property DataDefinition As DataDefinition
            Get
                Return _dataDefinition
            End Get
        End Property

        Public ReadOnly Property PrintOptions As PrintOptions
            Get
                Return _printOptions
            End Get
        End Property

        Public ReadOnly Property ExportOptions As ExportOptions
            Get
                Return _exportOptions
            End Get
        End Property

        Public ReadOnly Property ParameterFields As ParameterFields
            Get
                Return _parameterFields
            End Get
        End Property

        Public Sub SetDataSource(ByVal dataSet As DataSet)
            _dataSource = dataSet
        End Sub

        ''' <summary>Sets a parameter; a ParameterValues replaces the current values, any other value becomes the one value.</summary>
        Public Sub SetParameterValue(ByVal name As String, ByVal val As Object)
            Dim values As ParameterValues = TryCast(val, ParameterValues)
            If values Is Nothing Then
                values = New ParameterValues
                values.Add(New ParameterDiscreteValue With {.Value = val})
            End If
            _parameterFields(name).CurrentValues = values
        End Sub

        ''' <summary>Sets a parameter of the named subreport.</summary>
        Public Sub SetParameterValue(ByVal name As String, ByVal val As Object, ByVal subreport As String)
            OpenSubreport(subreport).SetParameterValue(name, val)
        End Sub

        ''' <summary>The named subreport; the first request for a name adds it.</summary>
        Public Function OpenSubreport(ByVal subreportName As String) As ReportDocument
            SyncLock _subreports
                For Each r As ReportDocument In _subreports
                    If String.Equals(r._name, subreportName, StringComparison.OrdinalIgnoreCase) Then Return r
                Next
                Dim added As New ReportDocument With {._name = subreportName}
                _subreports.Add(added)
                Return added
            End SyncLock
        End Function

        ''' <summary>Writes the report's parameters and tables, as text, to the file the options name.</summary>
        Public Sub Export(ByVal options As ExportOptions)
            Dim disk As DiskFileDestinationOptions = TryCast(options.ExportDestinationOptions, DiskFileDestinationOptions)
            If disk Is Nothing OrElse String.IsNullOrEmpty(disk.DiskFileName) Then
                Throw New InvalidOperationException("No destination file has been set for the export.")
            End If
            System.IO.File.WriteAllText(disk.DiskFileName, ReportContent.AsText(Me, Nothing), System.Text.Encoding.UTF8)
        End Sub

        ''' <summary>Lets go of what the report was handed: its data set and its subreports.</summary>
        Public Sub Close()
            _dataSource = Nothing
            SyncLock _subreports
                _subreports.Clear()
            End SyncLock
        End Sub

        Friend ReadOnly Property Title As String
            Get
                If _name IsNot Nothing Then Return _name
                If ResourceName IsNot Nothing Then Return System.IO.Path.GetFileNameWithoutExtension(ResourceName)
                Return Me.GetType().Name
            End Get
        End Property

        Friend ReadOnly Property DataSource As DataSet
            Get
                Return _dataSource
            End Get
        End Property

        Friend ReadOnly Property Subreports As List(Of ReportDocument)
            Get
                Return _subreports
            End Get
        End Property
    End Class

    Public Class ReportClass
        Inherits ReportDocument
    End Class

    Public Class SectionFormat
        Public Property EnableNewPageAfter As Boolean
    End Class

    Public Class Section
        Public ReadOnly Property SectionFormat As New SectionFormat
    End Class

    ''' <summary>The sections of a report by position; without a layout, a position asked for is added.</summary>
    Public Class Sections
        Private ReadOnly _items As New List(Of Section)

        Default Public ReadOnly Property Item(ByVal index As Integer) As Section
            Get
                SyncLock _items
                    While _items.Count <= index
                        _items.Add(New Section)
                    End While
                    Return _items(index)
                End SyncLock
            End Get
        End Property
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property Sections As New Sections
    End Class

    Public Class DataDefinition
        Private ReadOnly _parameterFields As ParameterFields

        Friend Sub New(ByVal fields As ParameterFields)
            _parameterFields = fields
        End Sub

        Public ReadOnly Property ParameterFields As ParameterFields
            Get
                Return _parameterFields
            End Get
        End Property
    End Class

    Public Class PrintOptions
        Public Property PaperSize As PaperSize
    End Class

End Namespace
