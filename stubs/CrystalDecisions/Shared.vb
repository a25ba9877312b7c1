' Stand-in for the report engine's shared types (namespace CrystalDecisions.Shared): parameter fields and
' values, export options and the enumerations the program sets. Only what the program uses; values are this
' stand-in's own.

Namespace CrystalDecisions.[Shared]

    ''' <summary>A single parameter value.</summary>
    Public Class ParameterDiscreteValue
        Public Property Value As Object
    End Class

    ''' <summary>The current values of one parameter field.</summary>
    Public Class ParameterValues
        Inherits List(Of ParameterDiscreteValue)
    End Class

    ''' <summary>What a report's typed wrapper hands out for one of its parameters.</summary>
    Public Interface IParameterField
    End Interface

    Public Class ParameterField
        Implements IParameterField

        Public Property ParameterFieldName As String
        Public Property CurrentValues As New ParameterValues

        ''' <summary>The same name as ParameterFieldName.</summary>
        Public Property Name As String
            Get
                Return ParameterFieldName
            End Get
            Set(ByVal value As String)
                ParameterFieldName = value
            End Set
        End Property

        ''' <summary>The current values as text, several values separated by ", ".</summary>
        Friend Function ValueText() As String
            Dim parts As New List(Of String)
            For Each v As ParameterDiscreteValue In CurrentValues
                parts.Add(If(v Is Nothing OrElse v.Value Is Nothing, "", v.Value.ToString()))
            Next
            Return String.Join(", ", parts)
        End Function
    End Class

    ''' <summary>
    ''' Parameter fields in the order they were added. Looking a name up that is not there adds it: the
    ''' report layouts are not part of this stand-in, so a report takes any parameter it is given.
    ''' </summary>
    Public Class ParameterFields
        Implements IEnumerable(Of ParameterField)

        Private ReadOnly _items As New List(Of ParameterField)

        Public Sub Add(ByVal field As ParameterField)
            _items.Add(field)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As ParameterField
            Get
                Return _items(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As ParameterField
            Get
                For Each f As ParameterField In _items
                    If String.Equals(f.ParameterFieldName, name, StringComparison.OrdinalIgnoreCase) Then Return f
                Next
                Dim added As New ParameterField With {.ParameterFieldName = name}
                _items.Add(added)
                Return added
            End Get
        End Property

        Friend Function Contains(ByVal name As String) As Boolean
            Return _items.Exists(Function(f) String.Equals(f.ParameterFieldName, name, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Function GetEnumerator() As IEnumerator(Of ParameterField) Implements IEnumerable(Of ParameterField).GetEnumerator
            Return _items.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return _items.GetEnumerator()
        End Function
    End Class

    Public Enum ExportFormatType
        PortableDocFormat
    End Enum

    Public Enum ExportDestinationType
        DiskFile
    End Enum

    Public Enum PaperSize
        PaperA4
    End Enum

    Public Class DiskFileDestinationOptions
        Public Property DiskFileName As String
    End Class

    ''' <summary>Format options of a document export; this stand-in writes plain text whatever is chosen.</summary>
    Public Class PdfRtfWordFormatOptions
    End Class

    Public Class ExportOptions
        Public Property ExportDestinationType As ExportDestinationType
        Public Property ExportFormatType As ExportFormatType
        Public Property ExportDestinationOptions As Object
    End Class

    ''' <summary>The request a cached report is asked a cache key for.</summary>
    Public Class RequestContext
    End Class

    ''' <summary>Database logon of a report server; the program declares it and never uses it.</summary>
    Public Class ServerLogon
    End Class

End Namespace
