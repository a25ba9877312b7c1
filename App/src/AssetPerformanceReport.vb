Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Typed wrapper over the asset performance report layout; the panel gives it the data set and parameter values.
''' </summary>
Public Class AssetPerformanceReport
    Inherits ReportClass

    ''' <summary>
    ''' Always names this one layout file; assignments are ignored.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "AssetPerformanceReport.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

End Class
