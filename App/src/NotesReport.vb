' Turns an entity's notes into a NotesToAccountsSet and supplies the Crystal report class that
' renders it, plus a cacheable component wrapper. CreateDataset writes one NotesToAccounts row per
' note and a single Parameter row holding the headings and the sub-report flag. The panel binds
' that set to a NotesReport. CachedNotesReport hands out new NotesReport instances under fixed
' cache settings.
Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine

Public Class NotesInfo
    ''' <summary>
    ''' Fills NotesToAccounts from the entity's notes in collection order, then adds exactly one
    ''' Parameter row. With no notes the note table stays empty but the Parameter row is still
    ''' added; the panel detects this case by counting note rows.
    ''' </summary>
    Public Shared Function CreateDataset(ByVal ArgEntity As Entity, ByVal ArgHeader As String, ByVal ArgSubHeader As String, Optional ByVal ArgBlnSubReport As Boolean = True) As NotesToAccountsSet
        Dim NewSet As New NotesToAccountsSet
        Dim NewRow As DataRow
        Dim CurrentNote As Note
        For Each CurrentNote In ArgEntity.NotesCollection.Items
            Dim NewSubRow As DataRow = NewSet.NotesToAccounts.NewRow
            NewSubRow("Number") = CurrentNote.Number
            NewSubRow("Name") = CurrentNote.ShortName
            NewSubRow("Text") = CurrentNote.Text
            ' Each attachment is followed by a newline, so "a" and "b" give "a\nb\n". An empty
            ' list yields an empty string, and a Nothing list leaves the column unset.
            If Not CurrentNote.Attachments Is Nothing Then
                Dim StrAttachments As String = String.Empty
                Dim StrCurrentAttachment As String
                For Each StrCurrentAttachment In CurrentNote.Attachments
                    StrAttachments += StrCurrentAttachment & ControlChars.NewLine
                Next
                NewSubRow("Attachment") = StrAttachments
            End If
            NewSet.NotesToAccounts.Rows.Add(NewSubRow)
        Next
        NewRow = NewSet.Parameter.NewRow
        NewRow("Header") = ArgHeader
        NewRow("SubHeader") = ArgSubHeader
        NewRow("BlnSubReport") = ArgBlnSubReport
        NewSet.Parameter.Rows.Add(NewRow)
        Return NewSet
    End Function

End Class

''' <summary>
''' Report bound to the embedded "NotesReport.rpt" definition; the ResourceName setter is ignored,
''' so the name cannot be changed.
''' </summary>
Public Class NotesReport
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "NotesReport.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' These section accessors index ReportDefinition.Sections by position, 0 to 5, with
    ''' DetailSection1 at index 3. They are hidden from the property browser and from designer
    ''' serialisation.
    ''' </summary>
    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <Browsable(False) _
    , DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <Browsable(False) _
    , DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    <Browsable(False) _
    , DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property

End Class

''' <summary>
''' Component form of the report for Crystal's caching. It is always cacheable, never shares
''' database logon info and uses the library's default timeout; every setter is ignored.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.[Shared].ExportOptions), "report.bmp")> _
Public Class CachedNotesReport
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.[ReportSource].ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing since the cachability of the report should not 
            ' be changed
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.[ReportSource].ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing since ShareDBLogonInfo should not 
            ' be changed
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.[ReportSource].ICachedReport.CacheTimeOut
        Get
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
            ' Do nothing since CacheTimeOut should not 
            ' be changed
        End Set
    End Property

    ''' <summary>
    ''' Returns a new NotesReport on each call, sharing this component's Site.
    ''' </summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As New NotesReport
        rpt.Site = Me.Site
        Return rpt
    End Function

    ''' <summary>
    ''' Returns Nothing for every request, so no customised cache key is supplied.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing
        Return key
    End Function

End Class
