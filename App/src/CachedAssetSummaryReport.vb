' Wraps AssetSummaryReport for the Crystal Reports caching framework. Through its ICachedReport
' members it tells the cache that the report may be cached and does not share database logon info.
' It also sets the report to expire after the library's default timeout. The cache calls
' CreateReport whenever it needs a report instance, and GetCustomizedCacheKey leaves key
' calculation to the library.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System
Imports System.Drawing
Imports System.ComponentModel

<ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedAssetSummaryReport
    Inherits Component
    Implements CrystalDecisions.ReportSource.ICachedReport
    
    ''' <summary>
    ''' Every setter in this class ignores its value, so these cache settings are fixed for all
    ''' callers.
    ''' </summary>
    Public Overridable Overloads Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return true
        End Get
        Set
			'Do nothing
        End Set
    End Property
    
    Public Overridable Overloads Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return false
        End Get
        Set
			'Do nothing
        End Set
    End Property
    
    Public Overridable Overloads Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
			'Do nothing
        End Set
    End Property
    
    Public Overridable Function CreateReport() As ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        ' A new report is built on every call and given this component's Site, so it belongs to
        ' the same container as the wrapper.
        Dim report As AssetSummaryReport = New AssetSummaryReport
        report.Site = Me.Site
        Return report
    End Function
    
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String
        'The key is default(Calculated by CR) unless otherwise specified
        key = Nothing
        Return key
    End Function
End Class
