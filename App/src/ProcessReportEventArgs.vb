Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

''' <summary>
''' A finished report and the parameter values to show it with, as the report panels raise them in ReportShow.
''' </summary>
Public Class ProcessReportEventArgs
    Inherits EventArgs

    Private ReadOnly RptReport As ReportClass
    Private ReadOnly RptFields As ParameterFields

    Public Sub New(ByVal ArgReport As ReportClass, ByVal ArgFields As ParameterFields)
        MyBase.New()
        RptReport = ArgReport
        RptFields = ArgFields
    End Sub

End Class
