Imports System.Runtime.Serialization
Imports System.Xml

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Serializable(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.ComponentModel.ToolboxItem(True), _
 System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"), _
 System.Xml.Serialization.XmlRootAttribute("TableContentsSet"), _
 System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
Public Class TableContentsSet
    Inherits DataSet

    Private tableTableOfContents As TableOfContentsDataTable

    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema

    <DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    <DebuggerNonUserCode()> _
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context, False)
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As DataSet = New DataSet()
            ds.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("TableOfContents")) Is Nothing) Then
                MyBase.Tables.Add(New TableOfContentsDataTable(ds.Tables("TableOfContents")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    <System.ComponentModel.Browsable(False), _
     DebuggerNonUserCode(), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property TableOfContents() As TableOfContentsDataTable
        Get
            Return Me.tableTableOfContents
        End Get
    End Property

    <System.ComponentModel.BrowsableAttribute(True), _
     DebuggerNonUserCode(), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Visible)> _
    Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    <DebuggerNonUserCode(), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <DebuggerNonUserCode(), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    <DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    <DebuggerNonUserCode()> _
    Public Overrides Function Clone() As DataSet
        Dim cln As TableContentsSet = CType(MyBase.Clone, TableContentsSet)
        cln.InitVars()
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    <DebuggerNonUserCode()> _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    <DebuggerNonUserCode()> _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    <DebuggerNonUserCode()> _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset()
            Dim ds As DataSet = New DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("TableOfContents")) Is Nothing) Then
                MyBase.Tables.Add(New TableOfContentsDataTable(ds.Tables("TableOfContents")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    <DebuggerNonUserCode()> _
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
        Me.WriteXmlSchema(New XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New XmlTextReader(stream), Nothing)
    End Function

    <DebuggerNonUserCode()> _
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    <DebuggerNonUserCode()> _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableTableOfContents = CType(MyBase.Tables("TableOfContents"), TableOfContentsDataTable)
        If (initTable = True) Then
            If (Not (Me.tableTableOfContents) Is Nothing) Then
                Me.tableTableOfContents.InitVars()
            End If
        End If
    End Sub

    <DebuggerNonUserCode()> _
    Private Sub InitClass()
        Me.DataSetName = "TableContentsSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/TableContentsSet.xsd"
        Me.EnforceConstraints = True
        Me.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTableOfContents = New TableOfContentsDataTable()
        MyBase.Tables.Add(Me.tableTableOfContents)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function ShouldSerializeTableOfContents() As Boolean
        Return False
    End Function

    <DebuggerNonUserCode()> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    <DebuggerNonUserCode()> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As TableContentsSet = New TableContentsSet()
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function

    Public Delegate Sub TableOfContentsRowChangeEventHandler(ByVal sender As Object, ByVal e As TableOfContentsRowChangeEvent)

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"), _
     Serializable(), _
     System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")> _
    Public Class TableOfContentsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        Private columnReportHeading As DataColumn

        Private columnPageNumber As DataColumn

        <DebuggerNonUserCode()> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "TableOfContents"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <DebuggerNonUserCode()> _
        Friend Sub New(ByVal table As DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        <DebuggerNonUserCode()> _
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <DebuggerNonUserCode()> _
        Public ReadOnly Property ReportHeadingColumn() As DataColumn
            Get
                Return Me.columnReportHeading
            End Get
        End Property

        <DebuggerNonUserCode()> _
        Public ReadOnly Property PageNumberColumn() As DataColumn
            Get
                Return Me.columnPageNumber
            End Get
        End Property

        <System.ComponentModel.Browsable(False), _
         DebuggerNonUserCode()> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <DebuggerNonUserCode()> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As TableOfContentsRow
            Get
                Return CType(Me.Rows(index), TableOfContentsRow)
            End Get
        End Property

        Public Event TableOfContentsRowChanging As TableOfContentsRowChangeEventHandler

        Public Event TableOfContentsRowChanged As TableOfContentsRowChangeEventHandler

        Public Event TableOfContentsRowDeleting As TableOfContentsRowChangeEventHandler

        Public Event TableOfContentsRowDeleted As TableOfContentsRowChangeEventHandler

        <DebuggerNonUserCode()> _
        Public Overloads Sub AddTableOfContentsRow(ByVal row As TableOfContentsRow)
            Me.Rows.Add(row)
        End Sub

        <DebuggerNonUserCode()> _
        Public Overloads Function AddTableOfContentsRow(ByVal ReportHeading As String, ByVal PageNumber As Integer) As TableOfContentsRow
            Dim rowTableOfContentsRow As TableOfContentsRow = CType(Me.NewRow, TableOfContentsRow)
            rowTableOfContentsRow.ItemArray = New Object() {ReportHeading, PageNumber}
            Me.Rows.Add(rowTableOfContentsRow)
            Return rowTableOfContentsRow
        End Function

        <DebuggerNonUserCode()> _
        Public Overridable Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        <DebuggerNonUserCode()> _
        Public Overrides Function Clone() As DataTable
            Dim cln As TableOfContentsDataTable = CType(MyBase.Clone, TableOfContentsDataTable)
            cln.InitVars()
            Return cln
        End Function

        <DebuggerNonUserCode()> _
        Protected Overrides Function CreateInstance() As DataTable
            Return New TableOfContentsDataTable()
        End Function

        <DebuggerNonUserCode()> _
        Friend Sub InitVars()
            Me.columnReportHeading = MyBase.Columns("ReportHeading")
            Me.columnPageNumber = MyBase.Columns("PageNumber")
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub InitClass()
            Me.columnReportHeading = New DataColumn("ReportHeading", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReportHeading)
            Me.columnPageNumber = New DataColumn("PageNumber", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPageNumber)
        End Sub

        <DebuggerNonUserCode()> _
        Public Function NewTableOfContentsRow() As TableOfContentsRow
            Return CType(Me.NewRow, TableOfContentsRow)
        End Function

        <DebuggerNonUserCode()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New TableOfContentsRow(builder)
        End Function

        <DebuggerNonUserCode()> _
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(TableOfContentsRow)
        End Function

        <DebuggerNonUserCode()> _
        Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TableOfContentsRowChangedEvent) Is Nothing) Then
                RaiseEvent TableOfContentsRowChanged(Me, New TableOfContentsRowChangeEvent(CType(e.Row, TableOfContentsRow), e.Action))
            End If
        End Sub

        <DebuggerNonUserCode()> _
        Protected Overrides Sub OnRowChanging(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TableOfContentsRowChangingEvent) Is Nothing) Then
                RaiseEvent TableOfContentsRowChanging(Me, New TableOfContentsRowChangeEvent(CType(e.Row, TableOfContentsRow), e.Action))
            End If
        End Sub

        <DebuggerNonUserCode()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TableOfContentsRowDeletedEvent) Is Nothing) Then
                RaiseEvent TableOfContentsRowDeleted(Me, New TableOfContentsRowChangeEvent(CType(e.Row, TableOfContentsRow), e.Action))
            End If
        End Sub

        <DebuggerNonUserCode()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TableOfContentsRowDeletingEvent) Is Nothing) Then
                RaiseEvent TableOfContentsRowDeleting(Me, New TableOfContentsRowChangeEvent(CType(e.Row, TableOfContentsRow), e.Action))
            End If
        End Sub

        <DebuggerNonUserCode()> _
        Public Sub RemoveTableOfContentsRow(ByVal row As TableOfContentsRow)
            Me.Rows.Remove(row)
        End Sub

        <DebuggerNonUserCode()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
            Dim ds As TableContentsSet = New TableContentsSet()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "TableOfContentsDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class TableOfContentsRow
        Inherits DataRow

        Private tableTableOfContents As TableOfContentsDataTable

        <DebuggerNonUserCode()> _
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableTableOfContents = CType(Me.Table, TableOfContentsDataTable)
        End Sub

        <DebuggerNonUserCode()> _
        Public Property ReportHeading() As String
            Get
                Try
                    Return CType(Me(Me.tableTableOfContents.ReportHeadingColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'ReportHeading' in table 'TableOfContents' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTableOfContents.ReportHeadingColumn) = value
            End Set
        End Property

        <DebuggerNonUserCode()> _
        Public Property PageNumber() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTableOfContents.PageNumberColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'PageNumber' in table 'TableOfContents' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTableOfContents.PageNumberColumn) = value
            End Set
        End Property

        <DebuggerNonUserCode()> _
        Public Function IsReportHeadingNull() As Boolean
            Return Me.IsNull(Me.tableTableOfContents.ReportHeadingColumn)
        End Function

        <DebuggerNonUserCode()> _
        Public Sub SetReportHeadingNull()
            Me(Me.tableTableOfContents.ReportHeadingColumn) = System.Convert.DBNull
        End Sub

        <DebuggerNonUserCode()> _
        Public Function IsPageNumberNull() As Boolean
            Return Me.IsNull(Me.tableTableOfContents.PageNumberColumn)
        End Function

        <DebuggerNonUserCode()> _
        Public Sub SetPageNumberNull()
            Me(Me.tableTableOfContents.PageNumberColumn) = System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class TableOfContentsRowChangeEvent
        Inherits EventArgs

        Private eventRow As TableOfContentsRow

        Private eventAction As DataRowAction

        <DebuggerNonUserCode()> _
        Public Sub New(ByVal row As TableOfContentsRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <DebuggerNonUserCode()> _
        Public ReadOnly Property Row() As TableOfContentsRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <DebuggerNonUserCode()> _
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
