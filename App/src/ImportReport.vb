''' <summary>
''' Wraps a Crystal Reports layout that is embedded in the assembly as a typed report class, so code
''' can reach its sections and parameter fields through named properties instead of raw indexes. The
''' engine base class loads the layout named by ResourceName, and every other property reads from
''' the definitions that load produces. Section properties index ReportDefinition.Sections and
''' parameter properties index DataDefinition.ParameterFields, on every access, with nothing cached.
''' The names link to the layout only through the fixed positions they use.
''' </summary>
Public Class ImportReport
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    
    ''' <summary>
    ''' Names the embedded layout file. Assigned values are ignored.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            ' The returned text must match the name of the layout file embedded alongside this
            ' class. The setter drops any value, so this constant is the only source of the name.
            Return "ImportReport.rpt"
        End Get
        Set(ByVal Value As String)
            ' Do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' These section properties address sections by position, 0 to 8, in ImportReport.rpt. Adding,
    ''' removing or reordering sections in the layout shifts which section each property returns.
    ''' The attributes keep them out of designer serialization and the property grid.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.BrowsableAttribute(false)> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Each getter reads the live collection at call time, so the returned Section comes
            ' from the layout as loaded rather than from a stored copy.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.BrowsableAttribute(false)> _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.BrowsableAttribute(false)> _
    Public ReadOnly Property GroupHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' The two group header sections sit at positions 2 and 3 and their footers at 5 and 6.
            ' Section3 stands alone at 4, between the headers and the footers.
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.BrowsableAttribute(false)> _
    Public ReadOnly Property GroupHeaderSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.BrowsableAttribute(false)> _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.BrowsableAttribute(false)> _
    Public ReadOnly Property GroupFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.BrowsableAttribute(false)> _
    Public ReadOnly Property GroupFooterSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.BrowsableAttribute(false)> _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(7)
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.BrowsableAttribute(false)> _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Each index is one less than the section's place in the layout: the ninth and last
            ' section mapped here is index 8.
            Return Me.ReportDefinition.Sections(8)
        End Get
    End Property
    
    ''' <summary>
    ''' Parameter fields are also looked up by position, so Header must stay the first parameter in
    ''' the layout.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.BrowsableAttribute(false)> _
    Public ReadOnly Property Parameter_Header() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameter positions come from DataDefinition and are counted separately from section
            ' positions in ReportDefinition. Index 0 here has no tie to Section1's index 0.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property
    
    ''' <summary>
    ''' SubHeader must stay the second parameter in the layout.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.BrowsableAttribute(false)> _
    Public ReadOnly Property Parameter_SubHeader() As CrystalDecisions.Shared.IParameterField
        Get
            ' Index 1 is the second parameter. The getter never checks the field's name, so if the
            ' layout swapped the two parameters, this property would return Header's field.
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property
End Class
