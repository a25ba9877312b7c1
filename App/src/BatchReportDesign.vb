' Wraps an embedded report layout as a typed report class, so callers can reach its sections and
' parameter fields by name instead of by raw index. Every accessor reads straight through to the
' layout loaded by the ReportClass base. None of them stores state, checks bounds or caches
' anything. The index behind each name is fixed in this class, so the order of sections and
' parameters inside the layout file has to match it exactly. Adding, removing or reordering items
' in the layout without updating these indexes makes each name return a neighbouring item.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

''' <summary>
''' Inheriting ReportClass gives this class its ReportDefinition and DataDefinition collections.
''' Every property below only indexes into those collections, so all behaviour comes from the
''' embedded layout.
''' </summary>
Public Class BatchReportDesign
    Inherits ReportClass

    ''' <summary>
    ''' The base class reads this name to find the embedded layout it loads. The setter is empty, so
    ''' any assignment is silently dropped and the getter keeps returning the constant below.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            ' This must match the embedded resource name of the layout file. If the layout is
            ' renamed or moved, this string has to change with it, or the base class has no layout
            ' to load.
            Return "BatchReportDesign.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    ''' <summary>
    ''' Browsable(False) keeps the property out of the designer property grid. The Hidden
    ''' serialization setting stops the designer from writing it to code. The same pair is repeated
    ''' on every accessor below.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Sections are read by position, not by name, so index 0 is whatever section comes
            ' first in the layout. Nothing here checks that the layout has at least this many
            ' sections.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' The index follows layout order. If a section is inserted before position 1 in the
            ' designer, this property returns a different band with no error at compile time.
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' This is position 2, the last of the three leading sections. The detail bands start
            ' at the next index.
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' From this index up to 16, the number in each property name does not follow its
            ' index. DetailSection1 is index 3, but DetailSection9 is index 4 and DetailSection2
            ' is index 10, so rely on the index, not the suffix.
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection9() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' DetailSection9 sits at index 4, directly after DetailSection1, even though its
            ' suffix suggests a later position.
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection8() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' DetailSection8 maps to index 5. The suffixes from here through DetailSection4 count
            ' downward while the indexes count upward.
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection7() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' DetailSection7 is index 6. For a name-to-index lookup, take the number in the
            ' Sections call, not the name.
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection6() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' DetailSection6 returns index 7 of the layout's section list.
            Return Me.ReportDefinition.Sections(7)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' DetailSection5 returns index 8 and continues the descending run of suffixes.
            Return Me.ReportDefinition.Sections(8)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' DetailSection4 at index 9 ends the descending run. The next two properties go back
            ' to suffixes 2 and 3.
            Return Me.ReportDefinition.Sections(9)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' DetailSection2 is index 10, seven positions after DetailSection1, even though their
            ' suffixes are adjacent.
            Return Me.ReportDefinition.Sections(10)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' DetailSection3 returns index 11.
            Return Me.ReportDefinition.Sections(11)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection11() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' DetailSection11 returns index 12. The last five detail bands come in the suffix
            ' order 11, 13, 12, 14, 10.
            Return Me.ReportDefinition.Sections(12)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection13() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' DetailSection13 is index 13. Here the suffix happens to equal the index, but its
            ' neighbours do not follow that pattern.
            Return Me.ReportDefinition.Sections(13)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection12() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' DetailSection12 returns index 14, one position after DetailSection13.
            Return Me.ReportDefinition.Sections(14)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection14() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' DetailSection14 returns index 15.
            Return Me.ReportDefinition.Sections(15)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection10() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' DetailSection10 is index 16, the last detail band. The two trailing sections start
            ' at index 17.
            Return Me.ReportDefinition.Sections(16)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Section4 is index 17, not 3, because all fourteen detail bands sit between it and
            ' Section3.
            Return Me.ReportDefinition.Sections(17)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Section5 at index 18 is the last section this class exposes. A layout with fewer
            ' than 19 sections breaks this accessor.
            Return Me.ReportDefinition.Sections(18)
        End Get
    End Property

    ''' <summary>
    ''' The parameter accessors start here. They read DataDefinition.ParameterFields by position,
    ''' from 0 to 89, in the same order as the parameter list in the layout.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Header() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameter position 0 is exposed as Header. Callers usually set a value on the
            ' returned field before the report runs, and that value goes to whatever parameter
            ' holds this slot.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_SubHeader() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 1 is SubHeader. Together with position 0, it forms the only pair without a
            ' report-name prefix.
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    ''' <summary>
    ''' Positions 2 through 15 hold fourteen Bln parameters, one for each named report area. They
    ''' come before all the per-report groups that start at 16.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_BlnAssetSummary() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameter_BlnAssetSummary is position 2. Its per-report group, Asset_Summary, sits
            ' much further on, at 27 to 30, so the flag and its group are not adjacent.
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_BlnAssetYield() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameter_BlnAssetYield is position 3. Its Asset_Yield group is at positions 31 to
            ' 34.
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_BlnAssetPerformance() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameter_BlnAssetPerformance is position 4. Its Asset_Performance group is at 23 to
            ' 26.
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_BlnMarketValue() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameter_BlnMarketValue is position 5. Its Market_Value group is near the end, at
            ' 72 to 74.
            Return Me.DataDefinition.ParameterFields(5)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_BlnAssetMovement() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameter_BlnAssetMovement is position 6. Its Asset_Movement group is at 19 to 22.
            Return Me.DataDefinition.ParameterFields(6)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_BlnAssetDepreciation() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameter_BlnAssetDepreciation is position 7. Its Asset_Depreciation group is the
            ' first prefixed group, at 16 to 18.
            Return Me.DataDefinition.ParameterFields(7)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_BlnProfitAndLoss() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameter_BlnProfitAndLoss is position 8. Its group, Profit_and_Loss, is the final
            ' block, at 75 to 89.
            Return Me.DataDefinition.ParameterFields(8)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_BlnBalanceSheet() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameter_BlnBalanceSheet is position 9. Its Balance_Sheet group is at 35 to 49.
            Return Me.DataDefinition.ParameterFields(9)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_BlnCashFlow() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameter_BlnCashFlow is position 10. Its Cash_Flow group is at 53 to 60.
            Return Me.DataDefinition.ParameterFields(10)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_BlnDividend() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameter_BlnDividend is position 11. Its Dividends group is at 64 to 66.
            Return Me.DataDefinition.ParameterFields(11)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_BlnDistribution() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameter_BlnDistribution is position 12. Its Distributions group is at 61 to 63.
            Return Me.DataDefinition.ParameterFields(12)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_BlnCapGain() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameter_BlnCapGain is position 13. Its Capital_Gains group is at 50 to 52.
            Return Me.DataDefinition.ParameterFields(13)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_BlnInvestor() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameter_BlnInvestor is position 14. Its Investor_Position group is at 67 to 71.
            Return Me.DataDefinition.ParameterFields(14)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_BlnNotes() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameter_BlnNotes is position 15, the last of the fourteen flags. It has no
            ' prefixed group of its own. Instead, several groups carry their own BlnNotesIncluded
            ' field.
            Return Me.DataDefinition.ParameterFields(15)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Asset_Depreciation_Report_Header() As CrystalDecisions.Shared.IParameterField
        Get
            ' The prefixed groups begin here, each one a contiguous run of indexes.
            ' Asset_Depreciation_Report takes 16 to 18 and is one of the groups without a
            ' BlnNotesIncluded field.
            Return Me.DataDefinition.ParameterFields(16)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Asset_Depreciation_Report_SubHeader() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 17 is the Asset_Depreciation_Report SubHeader. Every prefixed group keeps
            ' its Header and SubHeader at its first two positions.
            Return Me.DataDefinition.ParameterFields(17)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Asset_Depreciation_Report_BlnSubReport() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 18 ends the three-field Asset_Depreciation_Report group, so the next group
            ' starts at 19.
            Return Me.DataDefinition.ParameterFields(18)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Asset_Movement_Report_Header() As CrystalDecisions.Shared.IParameterField
        Get
            ' Asset_Movement_Report takes positions 19 to 22: Header, SubHeader, BlnSubReport and
            ' BlnNotesIncluded.
            Return Me.DataDefinition.ParameterFields(19)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Asset_Movement_Report_SubHeader() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 20 is the Asset_Movement_Report SubHeader.
            Return Me.DataDefinition.ParameterFields(20)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Asset_Movement_Report_BlnSubReport() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 21 is the Asset_Movement_Report BlnSubReport field. Every prefixed group
            ' has one, but its position inside the group varies.
            Return Me.DataDefinition.ParameterFields(21)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Asset_Movement_Report_BlnNotesIncluded() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 22 adds a BlnNotesIncluded field. Only seven groups have one: the four
            ' Asset groups from Movement to Yield, Balance_Sheet, Cash_Flow and Profit_and_Loss.
            Return Me.DataDefinition.ParameterFields(22)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Asset_Performance_Report_Header() As CrystalDecisions.Shared.IParameterField
        Get
            ' Asset_Performance_Report uses the same four-field pattern as Asset_Movement_Report,
            ' at positions 23 to 26.
            Return Me.DataDefinition.ParameterFields(23)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Asset_Performance_Report_SubHeader() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 24 is the Asset_Performance_Report SubHeader.
            Return Me.DataDefinition.ParameterFields(24)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Asset_Performance_Report_BlnSubReport() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 25 is the Asset_Performance_Report BlnSubReport field.
            Return Me.DataDefinition.ParameterFields(25)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Asset_Performance_Report_BlnNotesIncluded() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 26 is the Asset_Performance_Report BlnNotesIncluded field and closes its
            ' group.
            Return Me.DataDefinition.ParameterFields(26)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Asset_Summary_Report_Header() As CrystalDecisions.Shared.IParameterField
        Get
            ' Asset_Summary_Report takes positions 27 to 30, in the same four-field order.
            Return Me.DataDefinition.ParameterFields(27)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Asset_Summary_Report_SubHeader() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 28 is the Asset_Summary_Report SubHeader.
            Return Me.DataDefinition.ParameterFields(28)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Asset_Summary_Report_BlnSubReport() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 29 is the Asset_Summary_Report BlnSubReport field.
            Return Me.DataDefinition.ParameterFields(29)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Asset_Summary_Report_BlnNotesIncluded() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 30 is the Asset_Summary_Report BlnNotesIncluded field.
            Return Me.DataDefinition.ParameterFields(30)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Asset_Yield_Report_Header() As CrystalDecisions.Shared.IParameterField
        Get
            ' Asset_Yield_Report takes positions 31 to 34, the last of the four-field Asset
            ' groups.
            Return Me.DataDefinition.ParameterFields(31)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Asset_Yield_Report_SubHeader() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 32 is the Asset_Yield_Report SubHeader.
            Return Me.DataDefinition.ParameterFields(32)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Asset_Yield_Report_BlnSubReport() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 33 is the Asset_Yield_Report BlnSubReport field.
            Return Me.DataDefinition.ParameterFields(33)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Asset_Yield_Report_BlnNotesIncluded() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 34 is the Asset_Yield_Report BlnNotesIncluded field, directly before the
            ' Balance_Sheet block.
            Return Me.DataDefinition.ParameterFields(34)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Balance_Sheet_Header() As CrystalDecisions.Shared.IParameterField
        Get
            ' Balance_Sheet takes fifteen positions, 35 to 49. Example: if the layout gained a
            ' parameter before this point, index 35 would hold what is now position 34,
            ' Asset_Yield_Report BlnNotesIncluded, and this property would return that field
            ' instead of the Balance_Sheet Header.
            Return Me.DataDefinition.ParameterFields(35)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Balance_Sheet_SubHeader() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 36 is the Balance_Sheet SubHeader.
            Return Me.DataDefinition.ParameterFields(36)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Balance_Sheet_ConsolidatedHeader() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 37 is the Balance_Sheet ConsolidatedHeader. Consolidated and Entity fields
            ' are mixed together here rather than kept in two separate runs.
            Return Me.DataDefinition.ParameterFields(37)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Balance_Sheet_EntityHeader() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 38 is the Balance_Sheet EntityHeader.
            Return Me.DataDefinition.ParameterFields(38)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Balance_Sheet_EntityPastHeader() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 39 is EntityPastHeader and comes before EntityCurrentHeader at 40. In the
            ' Profit_and_Loss group, Current comes before Past, so do not copy the order from one
            ' group to the other.
            Return Me.DataDefinition.ParameterFields(39)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Balance_Sheet_EntityCurrentHeader() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 40 is the Balance_Sheet EntityCurrentHeader.
            Return Me.DataDefinition.ParameterFields(40)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Balance_Sheet_Comments() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 41, Comments, is a field only the Balance_Sheet group has.
            Return Me.DataDefinition.ParameterFields(41)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Balance_Sheet_EntityCurrency() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 42 is EntityCurrency. The four currency fields of this group are split
            ' across positions 42 and 45 to 47.
            Return Me.DataDefinition.ParameterFields(42)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Balance_Sheet_ConsolidatedPastHeader() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 43 is the Balance_Sheet ConsolidatedPastHeader.
            Return Me.DataDefinition.ParameterFields(43)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Balance_Sheet_ConsolidatedCurrentHeader() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 44 is the Balance_Sheet ConsolidatedCurrentHeader.
            Return Me.DataDefinition.ParameterFields(44)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Balance_Sheet_ConsolidatedCurrency() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 45 is the Balance_Sheet ConsolidatedCurrency.
            Return Me.DataDefinition.ParameterFields(45)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Balance_Sheet_EntityPastCurrency() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 46 is the Balance_Sheet EntityPastCurrency.
            Return Me.DataDefinition.ParameterFields(46)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Balance_Sheet_ConsolidatedPastCurrency() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 47 is the Balance_Sheet ConsolidatedPastCurrency.
            Return Me.DataDefinition.ParameterFields(47)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Balance_Sheet_BlnSubReport() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 48 is the Balance_Sheet BlnSubReport field. In this group it comes near the
            ' end rather than third.
            Return Me.DataDefinition.ParameterFields(48)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Balance_Sheet_BlnNotesIncluded() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 49 is the Balance_Sheet BlnNotesIncluded field and closes the fifteen-field
            ' group.
            Return Me.DataDefinition.ParameterFields(49)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Capital_Gains_Report_Header() As CrystalDecisions.Shared.IParameterField
        Get
            ' Capital_Gains_Report is a three-field group at positions 50 to 52, with no
            ' BlnNotesIncluded.
            Return Me.DataDefinition.ParameterFields(50)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Capital_Gains_Report_SubHeader() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 51 is the Capital_Gains_Report SubHeader.
            Return Me.DataDefinition.ParameterFields(51)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Capital_Gains_Report_BlnSubReport() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 52 is the Capital_Gains_Report BlnSubReport field.
            Return Me.DataDefinition.ParameterFields(52)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Cash_Flow_Report_Header() As CrystalDecisions.Shared.IParameterField
        Get
            ' Cash_Flow_Report takes eight positions, 53 to 60. Here BlnSubReport comes fourth,
            ' after EntityName.
            Return Me.DataDefinition.ParameterFields(53)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Cash_Flow_Report_SubHeader() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 54 is the Cash_Flow_Report SubHeader.
            Return Me.DataDefinition.ParameterFields(54)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Cash_Flow_Report_EntityName() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 55, EntityName, appears only in the Cash_Flow_Report group.
            Return Me.DataDefinition.ParameterFields(55)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Cash_Flow_Report_BlnSubReport() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 56 is the Cash_Flow_Report BlnSubReport field.
            Return Me.DataDefinition.ParameterFields(56)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Cash_Flow_Report_ConsolidatedHeader() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 57 is the Cash_Flow_Report ConsolidatedHeader.
            Return Me.DataDefinition.ParameterFields(57)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Cash_Flow_Report_ConsolidatedCurrPeriod() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 58 is the Cash_Flow_Report ConsolidatedCurrPeriod field.
            Return Me.DataDefinition.ParameterFields(58)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Cash_Flow_Report_ConsolidatedPastPeriod() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 59 is the Cash_Flow_Report ConsolidatedPastPeriod field.
            Return Me.DataDefinition.ParameterFields(59)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Cash_Flow_Report_BlnNotesIncluded() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 60 is the Cash_Flow_Report BlnNotesIncluded field.
            Return Me.DataDefinition.ParameterFields(60)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Distributions_Report_Header() As CrystalDecisions.Shared.IParameterField
        Get
            ' Distributions_Report is a three-field group at positions 61 to 63.
            Return Me.DataDefinition.ParameterFields(61)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Distributions_Report_SubHeader() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 62 is the Distributions_Report SubHeader.
            Return Me.DataDefinition.ParameterFields(62)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Distributions_Report_BlnSubReport() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 63 is the Distributions_Report BlnSubReport field.
            Return Me.DataDefinition.ParameterFields(63)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Dividends_Report_Header() As CrystalDecisions.Shared.IParameterField
        Get
            ' Dividends_Report is a three-field group at positions 64 to 66.
            Return Me.DataDefinition.ParameterFields(64)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Dividends_Report_SubHeader() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 65 is the Dividends_Report SubHeader.
            Return Me.DataDefinition.ParameterFields(65)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Dividends_Report_BlnSubReport() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 66 is the Dividends_Report BlnSubReport field.
            Return Me.DataDefinition.ParameterFields(66)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Investor_Position_Report_Header() As CrystalDecisions.Shared.IParameterField
        Get
            ' Investor_Position_Report takes five positions, 67 to 71, with two Total fields
            ' before its BlnSubReport.
            Return Me.DataDefinition.ParameterFields(67)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Investor_Position_Report_SubHeader() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 68 is the Investor_Position_Report SubHeader.
            Return Me.DataDefinition.ParameterFields(68)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Investor_Position_Report_Total() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 69 is the Investor_Position_Report Total field.
            Return Me.DataDefinition.ParameterFields(69)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Investor_Position_Report_TotalMemberPosition() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 70 is the Investor_Position_Report TotalMemberPosition field.
            Return Me.DataDefinition.ParameterFields(70)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Investor_Position_Report_BlnSubReport() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 71 is the Investor_Position_Report BlnSubReport field.
            Return Me.DataDefinition.ParameterFields(71)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Market_Value_Report_Header() As CrystalDecisions.Shared.IParameterField
        Get
            ' Market_Value_Report is a three-field group at positions 72 to 74.
            Return Me.DataDefinition.ParameterFields(72)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Market_Value_Report_SubHeader() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 73 is the Market_Value_Report SubHeader.
            Return Me.DataDefinition.ParameterFields(73)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Market_Value_Report_BlnSubReport() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 74 is the Market_Value_Report BlnSubReport field.
            Return Me.DataDefinition.ParameterFields(74)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Profit_and_Loss_Report_Header() As CrystalDecisions.Shared.IParameterField
        Get
            ' Profit_and_Loss_Report is the final group, fifteen positions from 75 to 89. It
            ' resembles Balance_Sheet, but its fields come in a different order.
            Return Me.DataDefinition.ParameterFields(75)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Profit_and_Loss_Report_SubHeader() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 76 is the Profit_and_Loss_Report SubHeader.
            Return Me.DataDefinition.ParameterFields(76)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Profit_and_Loss_Report_ConsolidatedHeader() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 77 is the Profit_and_Loss_Report ConsolidatedHeader.
            Return Me.DataDefinition.ParameterFields(77)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Profit_and_Loss_Report_EntityHeader() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 78 is the Profit_and_Loss_Report EntityHeader.
            Return Me.DataDefinition.ParameterFields(78)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Profit_and_Loss_Report_ConsolidatedCurrentHeader() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 79 is ConsolidatedCurrentHeader, ahead of ConsolidatedPastHeader at 80.
            ' This is the reverse of the Balance_Sheet order.
            Return Me.DataDefinition.ParameterFields(79)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Profit_and_Loss_Report_ConsolidatedPastHeader() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 80 is the Profit_and_Loss_Report ConsolidatedPastHeader.
            Return Me.DataDefinition.ParameterFields(80)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Profit_and_Loss_Report_EntityCurrentHeader() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 81 is the Profit_and_Loss_Report EntityCurrentHeader.
            Return Me.DataDefinition.ParameterFields(81)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Profit_and_Loss_Report_EntityPastHeader() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 82 is the Profit_and_Loss_Report EntityPastHeader.
            Return Me.DataDefinition.ParameterFields(82)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Profit_and_Loss_Report_Details() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 83, Details, takes the slot that Comments holds in the Balance_Sheet group.
            Return Me.DataDefinition.ParameterFields(83)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Profit_and_Loss_Report_EntityCurrency() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 84 is the Profit_and_Loss_Report EntityCurrency.
            Return Me.DataDefinition.ParameterFields(84)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Profit_and_Loss_Report_BlnSubReport() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 85 is the Profit_and_Loss_Report BlnSubReport field, placed among the
            ' currency fields.
            Return Me.DataDefinition.ParameterFields(85)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Profit_and_Loss_Report_ConsolidatedCurrency() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 86 is the Profit_and_Loss_Report ConsolidatedCurrency.
            Return Me.DataDefinition.ParameterFields(86)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Profit_and_Loss_Report_EntityPastCurrency() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 87 is the Profit_and_Loss_Report EntityPastCurrency.
            Return Me.DataDefinition.ParameterFields(87)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Profit_and_Loss_Report_ConsolidatedPastCurrency() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 88 is the Profit_and_Loss_Report ConsolidatedPastCurrency.
            Return Me.DataDefinition.ParameterFields(88)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Profit_and_Loss_Report_BlnNotesIncluded() As CrystalDecisions.Shared.IParameterField
        Get
            ' Position 89 is the highest parameter index used. The layout must define at least 90
            ' parameter fields for every accessor here to resolve.
            Return Me.DataDefinition.ParameterFields(89)
        End Get
    End Property

End Class
