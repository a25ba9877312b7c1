' Lets the Crystal Reports engine create DepreciationReport instances through ICachedReport. Every
' property returns a fixed value and ignores assignments: caching is on, database logon info is
' not shared and the timeout is CachedReportConstants.DEFAULT_TIMEOUT.
Option Explicit On


Imports System.ComponentModel

Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.CrystalReports.Engine.ReportDocument

<ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class CachedDepreciationReport
    Inherits Component
    Implements ICachedReport


#Region "Base ICachedReport implementation"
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
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
        End Set
    End Property

    ''' <summary>
    ''' Each call returns a new report that carries this component's Site.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim report As DepreciationReport = New DepreciationReport()
        report.Site = Me.Site
        Return report
    End Function

    ''' <summary>
    ''' Returns Nothing, so no custom cache key is given for any request.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing
        Return key
    End Function
#End Region

End Class
