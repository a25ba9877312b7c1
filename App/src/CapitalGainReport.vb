Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Typed wrapper over the capital gains report layout; the panel gives it the data set and parameter values.
''' </summary>
Public Class CapitalGainReport
    Inherits ReportClass

    ''' <summary>
    ''' Always names this one layout file; assignments are ignored.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "CapitalGainReport.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

End Class
