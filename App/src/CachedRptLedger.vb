''' <summary>
''' Supplies the ledger report to the Crystal Reports caching interface. CreateReport builds a new
''' RptLedger and gives it this component's Site, so the report joins the same container. The
''' properties give fixed answers: the report is cacheable, database logon information is not
''' shared, and the timeout is the library's default. Their setters discard any value, so assigning
''' them changes nothing. GetCustomizedCacheKey returns Nothing for every request, adding no
''' request-specific key. Every member is Overridable, so a subclass can change any of these
''' answers.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> Public Class CachedRptLedger
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

#Region " Component Designer generated code "

    Public Sub New()
        MyBase.New()
    End Sub

#End Region

#Region "ICachedReport Properties"

    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
        End Set
    End Property

#End Region

#Region "ICachedReport Methods"

    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rptDoc As New RptLedger
        rptDoc.Site = Site
        Return rptDoc
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing
        Return key
    End Function

#End Region

End Class
