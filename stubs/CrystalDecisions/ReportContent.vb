' Part of the report engine stand-in (CrystalDecisions.*): what a report shows, gathered once for the viewer
' and for Export: its parameters and every table of its data source and of its subreports' data sources.

Imports System.Text
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Namespace CrystalDecisions

    Friend Module ReportContent

        ''' <summary>Name and value text of each parameter; a field in extra replaces the report's value of that name.</summary>
        Friend Function Parameters(ByVal report As ReportDocument, ByVal extra As ParameterFields) As List(Of KeyValuePair(Of String, String))
            Dim result As New List(Of KeyValuePair(Of String, String))
            For Each f As ParameterField In report.ParameterFields
                If extra Is Nothing OrElse Not extra.Contains(f.ParameterFieldName) Then
                    result.Add(New KeyValuePair(Of String, String)(f.ParameterFieldName, f.ValueText()))
                End If
            Next
            If extra IsNot Nothing Then
                For Each f As ParameterField In extra
                    result.Add(New KeyValuePair(Of String, String)(f.ParameterFieldName, f.ValueText()))
                Next
            End If
            For Each s As ReportDocument In report.Subreports
                For Each f As ParameterField In s.ParameterFields
                    result.Add(New KeyValuePair(Of String, String)(s.Title & ": " & f.ParameterFieldName, f.ValueText()))
                Next
            Next
            Return result
        End Function

        ''' <summary>Each table of the report's data source, then of each subreport's, with a caption.</summary>
        Friend Function Tables(ByVal report As ReportDocument) As List(Of KeyValuePair(Of String, DataTable))
            Dim result As New List(Of KeyValuePair(Of String, DataTable))
            If report.DataSource IsNot Nothing Then
                For Each t As DataTable In report.DataSource.Tables
                    result.Add(New KeyValuePair(Of String, DataTable)(t.TableName, t))
                Next
            End If
            For Each s As ReportDocument In report.Subreports
                If s.DataSource IsNot Nothing Then
                    For Each t As DataTable In s.DataSource.Tables
                        result.Add(New KeyValuePair(Of String, DataTable)(s.Title & ": " & t.TableName, t))
                    Next
                End If
            Next
            Return result
        End Function

        ''' <summary>The report as text: title, parameters, then each table as comma-separated lines.</summary>
        Friend Function AsText(ByVal report As ReportDocument, ByVal extra As ParameterFields) As String
            Dim sb As New StringBuilder
            sb.AppendLine(report.Title)
            sb.AppendLine()
            sb.AppendLine("[Parameters]")
            For Each p As KeyValuePair(Of String, String) In Parameters(report, extra)
                sb.AppendLine(Csv(p.Key) & "," & Csv(p.Value))
            Next
            For Each t As KeyValuePair(Of String, DataTable) In Tables(report)
                sb.AppendLine()
                sb.AppendLine("[" & t.Key & "]")
                Dim cells As New List(Of String)
                For Each c As DataColumn In t.Value.Columns
                    cells.Add(Csv(c.ColumnName))
                Next
                sb.AppendLine(String.Join(",", cells))
                For Each r As DataRow In t.Value.Rows
                    If r.RowState = DataRowState.Deleted Then Continue For
                    cells.Clear()
                    For Each c As DataColumn In t.Value.Columns
                        cells.Add(Csv(If(r.IsNull(c), "", r(c).ToString())))
                    Next
                    sb.AppendLine(String.Join(",", cells))
                Next
            Next
            Return sb.ToString()
        End Function

        Private Function Csv(ByVal text As String) As String
            If text Is Nothing Then Return ""
            If text.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then
                Return """" & text.Replace("""", """""") & """"
            End If
            Return text
        End Function

    End Module

End Namespace
