' Stand-in for the report engine's Windows Forms viewer (CrystalDecisions.Windows.Forms.CrystalReportViewer).
' It lays out no pages: it shows plainly what the program handed to the report, one tab with the parameters
' and one grid per table of the report's data source and of its subreports' data sources.

Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits UserControl

        Private _reportSource As Object
        Private _parameterFieldInfo As ParameterFields
        Private ReadOnly _tabs As New TabControl With {.Dock = DockStyle.Fill}

        Public Sub New()
            Controls.Add(_tabs)
        End Sub

        Public Property ReportSource As Object
            Get
                Return _reportSource
            End Get
            Set(ByVal value As Object)
                _reportSource = value
                ShowReport()
            End Set
        End Property

        ''' <summary>Parameter values handed to the viewer; they replace the report's values of the same name.</summary>
        Public Property ParameterFieldInfo As ParameterFields
            Get
                Return _parameterFieldInfo
            End Get
            Set(ByVal value As ParameterFields)
                _parameterFieldInfo = value
                ShowReport()
            End Set
        End Property

        Private Sub ShowReport()
            _tabs.TabPages.Clear()
            Dim report As ReportDocument = TryCast(_reportSource, ReportDocument)
            If report Is Nothing Then Return

            Dim parameters As New DataTable("Parameters")
            parameters.Columns.Add("Parameter", GetType(String))
            parameters.Columns.Add("Value", GetType(String))
            For Each p As KeyValuePair(Of String, String) In ReportContent.Parameters(report, _parameterFieldInfo)
                parameters.Rows.Add(p.Key, p.Value)
            Next
            AddPage(report.Title & " - Parameters", parameters)
            For Each t As KeyValuePair(Of String, DataTable) In ReportContent.Tables(report)
                AddPage(t.Key, t.Value)
            Next
        End Sub

        Private Sub AddPage(ByVal caption As String, ByVal table As DataTable)
            Dim grid As New DataGridView With {
                .Dock = DockStyle.Fill,
                .ReadOnly = True,
                .AllowUserToAddRows = False,
                .AllowUserToDeleteRows = False,
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells,
                .DataSource = table}
            Dim page As New TabPage(caption & " (" & table.Rows.Count & ")")
            page.Controls.Add(grid)
            _tabs.TabPages.Add(page)
        End Sub

    End Class

End Namespace
