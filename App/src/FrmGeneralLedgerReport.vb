' Wraps a Crystal Reports definition that is loaded from the embedded resource
' "GeneralLedgerReport.rpt". It exposes that report's seven sections and two parameter fields by
' fixed position. A second component implements the library's cached-report interface: it reports
' fixed caching settings and builds a fresh report object on each CreateReport call. Each typed
' property reads the live ReportDefinition or DataDefinition, so none of them holds state of its
' own.
Option Explicit On 

Imports System
Imports CrystalDecisions.CrystalReports.Engine

Public Class GeneralLedgerReport
    Inherits ReportClass

    ''' <summary>
    ''' The getter always returns the same embedded report name and the setter discards any value,
    ''' so callers cannot point this class at a different layout.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "GeneralLedgerReport.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

#Region " Report Sub-Sections "

    ''' <summary>
    ''' Each section property returns a section purely by its position in the report. The indexes 0
    ''' to 6 must match the order of sections in the .rpt file, so reordering or inserting sections
    ''' in the designer silently changes what each property returns. The attributes hide these
    ''' properties from the property grid and from designer serialization.
    ''' </summary>
    <System.ComponentModel.BrowsableAttribute(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(0)
        End Get
    End Property

    <System.ComponentModel.BrowsableAttribute(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(1)
        End Get
    End Property

    <System.ComponentModel.BrowsableAttribute(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Index 2 places this group header between Section2 and Section3, and its matching
            ' group footer sits at index 4.
            Return ReportDefinition.Sections(2)
        End Get
    End Property

    <System.ComponentModel.BrowsableAttribute(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(3)
        End Get
    End Property

    <System.ComponentModel.BrowsableAttribute(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(4)
        End Get
    End Property

    <System.ComponentModel.BrowsableAttribute(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(5)
        End Get
    End Property

    <System.ComponentModel.BrowsableAttribute(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(6)
        End Get
    End Property

#End Region

    ''' <summary>
    ''' The parameter fields are also read by position, so index 0 must remain the header parameter
    ''' in the report's parameter list.
    ''' </summary>
    <System.ComponentModel.BrowsableAttribute(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Header() As CrystalDecisions.[Shared].IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    <System.ComponentModel.BrowsableAttribute(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_SubHeader() As CrystalDecisions.[Shared].IParameterField
        Get
            ' Index 1 is expected to be the sub-header parameter; adding a parameter ahead of it
            ' in the .rpt would shift it.
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

End Class


''' <summary>
''' Implements the cached-report interface so report-serving code can get new GeneralLedgerReport
''' instances along with fixed caching settings.
''' </summary>
<ToolboxBitmap(GetType(CrystalDecisions.[Shared].ExportOptions), "report.bmp")> _
Public Class CachedGeneralLedgerReport
    Inherits ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    ''' <summary>
    ''' Always reports the report as cacheable, and the empty setter ignores any attempt to change
    ''' this.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set
        End Set
    End Property

    ''' <summary>
    ''' Always returns False; assignments are discarded.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set
        End Set
    End Property

    ''' <summary>
    ''' Uses the library's default timeout constant, and the setter has no effect.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
        End Set
    End Property

    ''' <summary>
    ''' Each call builds a new report and passes on this component's Site, so the report shares
    ''' whatever design-time or hosting context the component has.
    ''' </summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim GeneralLedgerReport As GeneralLedgerReport
        GeneralLedgerReport = New GeneralLedgerReport
        GeneralLedgerReport.Site = Me.Site
        Return GeneralLedgerReport
    End Function

    ''' <summary>
    ''' Returns Nothing for every request without inspecting the request.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.[Shared].RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing
        Return key
    End Function

End Class
