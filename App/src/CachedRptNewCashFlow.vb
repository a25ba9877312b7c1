' Wraps the RptNewCashFlow report as a designer component that a cached report source can use.
' CreateReport builds a fresh report on every call, and the remaining members give fixed caching
' answers. Every setter discards its value, so the report is always cacheable, never shares
' database logon details, and expires after the shared default timeout.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource

<ToolboxBitmapAttribute(GetType(ExportOptions), "report.bmp")> _
Public Class CachedRptNewCashFlow
    Inherits Component
    Implements ICachedReport

    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rpt As RptNewCashFlow = New RptNewCashFlow()
        ' Passing on the Site lets the new report reach the same container and services as this
        ' component.
        rpt.Site = Site
        Return rpt
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        'The key is Nothing, so the ReportSource will imply a key from the ReportDocument.
        Dim key As String
        key = Nothing
        Return key
    End Function

    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
        End Set
    End Property

End Class
