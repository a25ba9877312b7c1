Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

<Global.System.Drawing.ToolboxBitmapAttribute(GetType(ExportOptions), "report.bmp")> _
    Public Class CachedBatchReportDesign
    Inherits System.ComponentModel.Component
    Implements ICachedReport

#Region "Report Creation Code"

    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport

        Dim oReport As New BatchReportDesign
        oReport.Site = Site
        Return oReport

    End Function

#End Region

    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        'By default the cache is shared by all users
        'Specialize the key for each user if sharing should be allowed on a per user basis.
        Dim key As String = Nothing

        Return key
    End Function

    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As System.TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As System.TimeSpan)
        End Set
    End Property

End Class

Public Class SubReportDataSetFields
    Private DstSubReportDataSet As New DataSet
    Private PRMSubReportFields As New ParameterFields
    Public Property SubreportDataSet() As DataSet
        Get
            Return DstSubReportDataSet
        End Get
        Set(ByVal Value As DataSet)
            DstSubReportDataSet = Value
        End Set
    End Property
    Public Property SubReportFields() As ParameterFields
        Get
            Return PRMSubReportFields
        End Get
        Set(ByVal Value As ParameterFields)
            PRMSubReportFields = Value
        End Set
    End Property

    Sub New(ByVal ArgDataSet As DataSet, ByVal ArgFields As ParameterFields)
        SubreportDataSet = ArgDataSet
        SubReportFields = ArgFields
    End Sub
End Class
'Names of Sub reports in the Batch 
Public Class SubReportNames
    Public Shared AssetSummaryPanel As String = "Asset Summary Report"
    Public Shared AssetChangeInMarketValuePanel As String = "Market Value Report"
    Public Shared AssetPerformancePanel As String = "Asset Performance Report"
    Public Shared AssetMovementPanel As String = "Asset Movement Report"
    Public Shared AssetListingWithYieldsPanel As String = "Asset Yield Report"
    Public Shared AssetDepreciationSchedulesPanel As String = "Asset Depreciation Report"
    Public Shared CashFlowPanel As String = "Cash Flow Report"
    Public Shared BalanceSheetReportPanel As String = "Balance Sheet"
    Public Shared ProfitAndLossReportPanel As String = "Profit and Loss Report"
    Public Shared NotesPanel As String = "Notes Report"
    Public Shared CapitalGainPanel As String = "Capital Gains Report"
    Public Shared DividendPanelDividend As String = "Dividends Report"
    Public Shared DividendPanelDistribution As String = "Distributions Report"
    Public Shared MemberPositionPanel As String = "Investor Position Report"
End Class
