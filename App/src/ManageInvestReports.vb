' Wraps an embedded Crystal Reports definition in a typed class and supplies a cache-aware factory
' for it. AssetYieldReport names the .rpt resource that ReportClass loads, then exposes that
' report's sections and parameter fields by their position in the definition.
' CachedAssetYieldReport implements ICachedReport, so a caching report source can ask it for fixed
' cache settings and call CreateReport to get a fresh AssetYieldReport sited in the same container
' as the component. The two classes share no state beyond that Site hand-off.
Option Strict On
Option Explicit On 

Imports System
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports System.ComponentModel
Imports System.Drawing

''' <summary>
''' Typed wrapper around the report stored as an embedded resource; the members below are shortcuts
''' into its loaded ReportDefinition and DataDefinition.
''' </summary>
Public Class AssetYieldReport
    Inherits ReportClass
    
    ''' <summary>
    ''' The setter discards any value, so the report always loads from the same resource name.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "AssetYieldReport.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' Sections are fetched by index, so this and the following section properties depend on the
    ''' section order in the .rpt file; reordering or removing sections there makes them return the
    ''' wrong section or fail on an out-of-range index.
    ''' </summary>
    <Browsable(False), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As Section
        Get
            ' Browsable(False) and hidden serialization keep these read-only shortcuts out of the
            ' property grid and out of designer-written code.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property
    
    <Browsable(False), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property
    
    <Browsable(False), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection1() As Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property
    
    <Browsable(False), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection2() As Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property
    
    <Browsable(False), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property
    
    <Browsable(False), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection2() As Section
        Get
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property
    
    <Browsable(False), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection1() As Section
        Get
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property
    
    <Browsable(False), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As Section
        Get
            Return Me.ReportDefinition.Sections(7)
        End Get
    End Property
    
    <Browsable(False), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property ReportFooterSection1() As Section
        Get
            Return Me.ReportDefinition.Sections(8)
        End Get
    End Property
    
    <Browsable(False), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property ReportFooterSection2() As Section
        Get
            Return Me.ReportDefinition.Sections(9)
        End Get
    End Property
    
    <Browsable(False), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As Section
        Get
            Return Me.ReportDefinition.Sections(10)
        End Get
    End Property
    
    ''' <summary>
    ''' Parameter fields are also positional, indexes 0 through 3; the property name only holds if
    ''' the report declares its parameters in this order.
    ''' </summary>
    <Browsable(False), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Header() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property
    
    <Browsable(False), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_SubHeader() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property
    
    <Browsable(False), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_BlnSubReport() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property
    
    <Browsable(False), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_BlnNotesIncluded() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property
End Class


''' <summary>
''' Component that a caching report source uses to build and cache AssetYieldReport instances.
''' </summary>
<ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class CachedAssetYieldReport
    Inherits Component
    Implements ICachedReport
    
    ''' <summary>
    ''' Caching is always enabled for this report; assigning the property has no effect.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean _
            Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return true
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' Returns False, so database logon info is not shared between cached report instances; the
    ''' setter is ignored.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean _
            Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return false
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' The timeout is fixed to the library's default constant and cannot be overridden through the
    ''' setter.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As TimeSpan _
            Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    Public Overridable Function CreateReport() As ReportDocument _
            Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rptDoc As AssetYieldReport
        ' A new report object is built on each call, so callers never share one document through
        ' this method.
        rptDoc = New AssetYieldReport()
        ' Copying Site places the report in the same container as this component, giving it the
        ' same design-time and service context.
        rptDoc.Site = Me.Site
        Return rptDoc
    End Function
    
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String _
            Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String
        ' No customized key is built; every request gets Nothing back here.
        key = Nothing
        Return key
    End Function
End Class
