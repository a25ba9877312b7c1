' Holds one table, CashFlow, with seven string columns (name, amount1, amount2, type, typeNo,
' typeTotal1, typeTotal2), and gives typed access to its rows and typed row events. DstNewCashflow
' builds or rebuilds that table, and after construction, deserialization, XML reading, cloning or
' table removal it runs InitVars. InitVars points the cached tableCashFlow field, and the table's
' cached column fields, at the objects that now sit in the Tables and Columns collections.
' CashFlowDataTable creates CashFlowRow objects through NewRowFromBuilder. Each row reads and
' writes its cells through the column fields cached on its table, so those fields must be bound
' before any typed property is used. Base row change and delete notifications are wrapped in
' CashFlowRowChangeEvent objects and raised again as typed events.
Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"), _
 Global.System.Serializable(), _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.ComponentModel.ToolboxItem(True), _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"), _
 Global.System.Xml.Serialization.XmlRootAttribute("DstNewCashflow"), _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")> _
Public Class DstNewCashflow
    Inherits Global.System.Data.DataSet

    ''' <summary>
    ''' Typed reference to the table named CashFlow in Tables. InitVars rebinds it whenever the
    ''' collection may hold a different instance, and it is Nothing when no table has that name.
    ''' </summary>
    Private tableCashFlow As CashFlowDataTable

    ''' <summary>
    ''' Backing value for the overridden SchemaSerializationMode. It starts as IncludeSchema,
    ''' InitClass assigns the same value again, and Clone copies it to the new instance.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema

    ''' <summary>
    ''' Builds the standard schema inside a BeginInit/EndInit pair. It then attaches SchemaChanged
    ''' to both Tables and Relations, so that removing a table or a relation re-binds the cached
    ''' table field.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Rebuilds the dataset from serialized state. Passing False as the third base argument keeps
    ''' the base constructor from building the schema, so this constructor chooses how the schema is
    ''' restored.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        ' For binary-serialized data the base constructor has already restored the tables, so only
        ' the dataset field is bound here. The False argument skips the table's InitVars, because
        ' the table's own serialization constructor runs InitVars itself. Return skips the XML
        ' path below.
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' In the XML path the schema arrives as a string stored under the "XmlSchema" key.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        ' With IncludeSchema the schema is read into a throwaway plain DataSet. The CashFlow table
        ' is recreated as the typed class, dataset-level settings are copied, and Merge with
        ' MissingSchemaAction.Add brings in columns and any other tables. InitVars then binds the
        ' fields to the merged result.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("CashFlow")) Is Nothing) Then
                ' The copy constructor copies only table-level settings and creates no columns;
                ' the columns are added by the Merge below.
                MyBase.Tables.Add(New CashFlowDataTable(ds.Tables("CashFlow")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            ' With any other mode, the schema string is read straight into this dataset.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only after the schema is in place, because rows need their columns to
        ' exist.
        Me.GetSerializationData(info, context)
        ' The schema handlers are attached last, after the schema and the data have been restored.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    ''' <summary>
    ''' Returns the cached table. It is Nothing only when InitVars last found no table named
    ''' CashFlow.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.Browsable(False), _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property CashFlow() As CashFlowDataTable
        Get
            Return Me.tableCashFlow
        End Get
    End Property

    ''' <summary>
    ''' Overrides the base mode with a value kept in a private field, so Clone must copy that field
    ''' explicitly.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.BrowsableAttribute(True), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)> _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As Global.System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the base collection unchanged. Only the designer-serialization visibility differs
    ''' from the base member.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    ''' <summary>
    ''' Rebuilds the standard name, namespace and CashFlow table through InitClass, inside a
    ''' BeginInit/EndInit pair.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base Clone copies the schema into a new instance. The copy's cached fields still have to
    ''' be bound to the copy's own tables, and the private mode field is not carried over by the
    ''' base, so both are set here.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DstNewCashflow = CType(MyBase.Clone, DstNewCashflow)
        cln.InitVars()
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    ''' <summary>
    ''' Returning False keeps the Tables collection from being persisted as a property value; the
    ''' table is described by the schema instead.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Returning False keeps the Relations collection from being persisted as a property value.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Reads the dataset from XML. With IncludeSchema, Reset first clears the current tables. The
    ''' XML is then read into a plain DataSet and passes through the same steps as the
    ''' deserialization constructor: rebuild the typed table, copy the settings, merge, then rebind.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset()
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("CashFlow")) Is Nothing) Then
                MyBase.Tables.Add(New CashFlowDataTable(ds.Tables("CashFlow")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            ' Otherwise the XML is read straight into this dataset, and InitVars rebinds the
            ' fields to whatever tables now exist.
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Writes the current schema into a memory stream and parses it back as an XmlSchema object for
    ''' XML-serialization callers.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewinds the stream so the reader starts at the first byte written, not at the end.
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function

    ''' <summary>
    ''' Convenience overload that binds the dataset field and the table's column fields.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    ''' <summary>
    ''' Looks up the table by name and casts it. The result is Nothing when no table is named
    ''' CashFlow, and the CType throws InvalidCastException when a table of that name is not a
    ''' CashFlowDataTable. When initTable is False, the table's column fields are left as they are.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableCashFlow = CType(MyBase.Tables("CashFlow"), CashFlowDataTable)
        If (initTable = True) Then
            If (Not (Me.tableCashFlow) Is Nothing) Then
                Me.tableCashFlow.InitVars()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the dataset name, an empty prefix and the namespace used in XML output, turns on
    ''' constraint checking, then creates the CashFlow table with its columns and registers it. It
    ''' runs from the parameterless constructor and from InitializeDerivedDataSet.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitClass()
        Me.DataSetName = "DstNewCashflow"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DstNewCashflow.xsd"
        Me.EnforceConstraints = True
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableCashFlow = New CashFlowDataTable()
        MyBase.Tables.Add(Me.tableCashFlow)
    End Sub

    ''' <summary>
    ''' Returning False keeps the CashFlow property out of designer serialization.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeCashFlow() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Reacts only to removals. After CashFlow is removed, InitVars sets tableCashFlow to Nothing.
    ''' Additions are ignored, so a table added later under that name is not picked up until
    ''' InitVars runs again.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Named by XmlSchemaProviderAttribute. It builds a throwaway instance, adds that instance's
    ''' full schema to the set, and returns a complex type holding one any-element in the dataset
    ''' namespace, so the dataset element accepts the dataset's own XML.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As DstNewCashflow = New DstNewCashflow()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function

    ''' <summary>
    ''' Signature shared by the four typed row events of CashFlowDataTable.
    ''' </summary>
    Public Delegate Sub CashFlowRowChangeEventHandler(ByVal sender As Object, ByVal e As CashFlowRowChangeEvent)

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"), _
     Global.System.Serializable(), _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")> _
    Public Class CashFlowDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        ''' <summary>
        ''' One cached field per column. InitClass fills them for a new table; InitVars fills them
        ''' by name lookup for tables built by cloning, copying or deserialization. A lookup leaves
        ''' a field Nothing when that column is missing.
        ''' </summary>
        Private columnname As Global.System.Data.DataColumn

        Private columnamount1 As Global.System.Data.DataColumn

        Private columnamount2 As Global.System.Data.DataColumn

        Private columntype As Global.System.Data.DataColumn

        Private columntypeNo As Global.System.Data.DataColumn

        Private columntypeTotal1 As Global.System.Data.DataColumn

        Private columntypeTotal2 As Global.System.Data.DataColumn

        ''' <summary>
        ''' Sets the table name first, then builds the seven columns inside a BeginInit/EndInit
        ''' pair.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "CashFlow"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies TableName, Prefix and MinimumCapacity. CaseSensitive, Locale and Namespace are
        ''' copied only when they differ from the source table's dataset, so values the source
        ''' merely inherited stay inherited. For example, a case-sensitive table inside a
        ''' case-insensitive dataset copies CaseSensitive = True. The source must belong to a
        ''' DataSet, because table.DataSet is read. No columns are created here.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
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

        ''' <summary>
        ''' The base constructor restores the columns and rows, then InitVars binds the column
        ''' fields by name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnname
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property amount1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnamount1
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property amount2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnamount2
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property typeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntype
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property typeNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntypeNo
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property typeTotal1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columntypeTotal1
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property typeTotal2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columntypeTotal2
            End Get
        End Property

        ''' <summary>
        ''' Counts every entry in Rows, including rows marked Deleted that have not yet been
        ''' accepted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The index must be from 0 to Count - 1; any other value makes the Rows indexer throw. The
        ''' cast holds because NewRowFromBuilder makes each row of this table a CashFlowRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As CashFlowRow
            Get
                Return CType(Me.Rows(index), CashFlowRow)
            End Get
        End Property

        ''' <summary>
        ''' Each of the four events is raised by its matching On… override after the base DataTable
        ''' handler has run.
        ''' </summary>
        Public Event CashFlowRowChanging As CashFlowRowChangeEventHandler

        Public Event CashFlowRowChanged As CashFlowRowChangeEventHandler

        Public Event CashFlowRowDeleting As CashFlowRowChangeEventHandler

        Public Event CashFlowRowDeleted As CashFlowRowChangeEventHandler

        ''' <summary>
        ''' The row must come from NewCashFlowRow on this table and must not already belong to a
        ''' table; otherwise Rows.Add throws.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub AddCashFlowRow(ByVal row As CashFlowRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Sets all seven cells by position through ItemArray, so the argument order must match the
        ''' column order in InitClass. For example, AddCashFlowRow("Rent", "100", "90", …) puts
        ''' "100" in amount1 and "90" in amount2. The row is added and then returned.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function AddCashFlowRow(ByVal name As String, ByVal amount1 As String, ByVal amount2 As String, ByVal type As String, ByVal typeNo As String, ByVal typeTotal1 As String, ByVal typeTotal2 As String) As CashFlowRow
            Dim rowCashFlowRow As CashFlowRow = CType(Me.NewRow, CashFlowRow)
            rowCashFlowRow.ItemArray = New Object() {name, amount1, amount2, type, typeNo, typeTotal1, typeTotal2}
            Me.Rows.Add(rowCashFlowRow)
            Return rowCashFlowRow
        End Function

        ''' <summary>
        ''' Enumerates Rows as Object items. Each item is a CashFlowRow, so For Each can cast to
        ''' that type.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' The base Clone copies the schema into an instance from CreateInstance. InitVars then
        ''' rebinds the copy's column fields to the copy's own columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As CashFlowDataTable = CType(MyBase.Clone, CashFlowDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Lets base Clone and Copy produce this typed class rather than a plain DataTable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New CashFlowDataTable()
        End Function

        ''' <summary>
        ''' Binds each field by column name; the names must match those used in InitClass.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            Me.columnname = MyBase.Columns("name")
            Me.columnamount1 = MyBase.Columns("amount1")
            Me.columnamount2 = MyBase.Columns("amount2")
            Me.columntype = MyBase.Columns("type")
            Me.columntypeNo = MyBase.Columns("typeNo")
            Me.columntypeTotal1 = MyBase.Columns("typeTotal1")
            Me.columntypeTotal2 = MyBase.Columns("typeTotal2")
        End Sub

        ''' <summary>
        ''' Creates seven String columns with no expression, each written as an XML element. The
        ''' order of the Columns.Add calls fixes the ItemArray order that AddCashFlowRow relies on.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            Me.columnname = New Global.System.Data.DataColumn("name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnname)
            Me.columnamount1 = New Global.System.Data.DataColumn("amount1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnamount1)
            Me.columnamount2 = New Global.System.Data.DataColumn("amount2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnamount2)
            Me.columntype = New Global.System.Data.DataColumn("type", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntype)
            Me.columntypeNo = New Global.System.Data.DataColumn("typeNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntypeNo)
            Me.columntypeTotal1 = New Global.System.Data.DataColumn("typeTotal1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntypeTotal1)
            Me.columntypeTotal2 = New Global.System.Data.DataColumn("typeTotal2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntypeTotal2)
        End Sub

        ''' <summary>
        ''' Returns a detached row that joins the table only after it is passed to AddCashFlowRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function NewCashFlowRow() As CashFlowRow
            Return CType(Me.NewRow, CashFlowRow)
        End Function

        ''' <summary>
        ''' The hook that makes each row of this table a CashFlowRow; the casts in Item,
        ''' NewCashFlowRow and the event overrides depend on it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New CashFlowRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(CashFlowRow)
        End Function

        ''' <summary>
        ''' The base handler runs first, so plain RowChanged subscribers see the change before
        ''' CashFlowRowChanged is raised with the typed row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent CashFlowRowChanged(Me, New CashFlowRowChangeEvent(CType(e.Row, CashFlowRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before a change is committed, after plain RowChanging subscribers have run.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent CashFlowRowChanging(Me, New CashFlowRowChangeEvent(CType(e.Row, CashFlowRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised after a deletion, after plain RowDeleted subscribers have run.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent CashFlowRowDeleted(Me, New CashFlowRowChangeEvent(CType(e.Row, CashFlowRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before a deletion, after plain RowDeleting subscribers have run.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent CashFlowRowDeleting(Me, New CashFlowRowChangeEvent(CType(e.Row, CashFlowRow), e.Action))
        End Sub

        ''' <summary>
        ''' Rows.Remove deletes the row and accepts that change, so the row is detached rather than
        ''' left in a Deleted state.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemoveCashFlowRow(ByVal row As CashFlowRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Describes the table element for XML serialization: any schema element (zero or more,
        ''' lax), then one required diffgram element (lax). It also adds fixed attributes giving the
        ''' dataset namespace and the table type name. The full dataset schema from a throwaway
        ''' instance is added to the set.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DstNewCashflow = New DstNewCashflow()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            ' MinOccurs 0 with MaxOccurs Decimal.MaxValue lets the first any-element be absent or
            ' repeat without a fixed limit.
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' The diffgram element must appear at least once.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "CashFlowDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class CashFlowRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' The owning table, cached once so each accessor can reach its column object without
        ''' casting Table again.
        ''' </summary>
        Private tableCashFlow As CashFlowDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast requires the row to be built by a CashFlowDataTable, which
            ' NewRowFromBuilder ensures.
            Me.tableCashFlow = CType(Me.Table, CashFlowDataTable)
        End Sub

        ''' <summary>
        ''' An unset cell holds DBNull, and converting DBNull to String throws InvalidCastException.
        ''' That exception is rethrown as StrongTypingException with the original kept as the inner
        ''' exception, so callers should check IsnameNull first.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property name() As String
            Get
                Try
                    Return CType(Me(Me.tableCashFlow.nameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'name' in table 'CashFlow' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableCashFlow.nameColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Amounts are stored and returned as text; a value such as "100" is not parsed here, so
        ''' numeric handling is left to callers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property amount1() As String
            Get
                Try
                    Return CType(Me(Me.tableCashFlow.amount1Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'amount1' in table 'CashFlow' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableCashFlow.amount1Column) = value
            End Set
        End Property

        ''' <summary>
        ''' Follows the same DBNull rule as amount1; an unset cell throws StrongTypingException on
        ''' read.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property amount2() As String
            Get
                Try
                    Return CType(Me(Me.tableCashFlow.amount2Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'amount2' in table 'CashFlow' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableCashFlow.amount2Column) = value
            End Set
        End Property

        ''' <summary>
        ''' Reads and writes the type cell through the cached column. An unset cell throws
        ''' StrongTypingException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property type() As String
            Get
                Try
                    Return CType(Me(Me.tableCashFlow.typeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'type' in table 'CashFlow' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableCashFlow.typeColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Held as a string like the other columns; no numeric check is made on write.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property typeNo() As String
            Get
                Try
                    Return CType(Me(Me.tableCashFlow.typeNoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'typeNo' in table 'CashFlow' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableCashFlow.typeNoColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Holds its value as text; reading an unset cell throws StrongTypingException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property typeTotal1() As String
            Get
                Try
                    Return CType(Me(Me.tableCashFlow.typeTotal1Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'typeTotal1' in table 'CashFlow' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableCashFlow.typeTotal1Column) = value
            End Set
        End Property

        ''' <summary>
        ''' Holds its value as text, with the same DBNull check on read as the other columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property typeTotal2() As String
            Get
                Try
                    Return CType(Me(Me.tableCashFlow.typeTotal2Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'typeTotal2' in table 'CashFlow' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableCashFlow.typeTotal2Column) = value
            End Set
        End Property

        ''' <summary>
        ''' Checking this first avoids the StrongTypingException that the name getter throws for an
        ''' unset cell.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsnameNull() As Boolean
            Return Me.IsNull(Me.tableCashFlow.nameColumn)
        End Function

        ''' <summary>
        ''' Writes DBNull.Value through the row indexer, which raises the table's change events like
        ''' any other write.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetnameNull()
            Me(Me.tableCashFlow.nameColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Each Is…Null / Set…Null pair below follows this pattern for its own column, so a reader
        ''' can test a cell before reading it through its typed getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isamount1Null() As Boolean
            Return Me.IsNull(Me.tableCashFlow.amount1Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setamount1Null()
            Me(Me.tableCashFlow.amount1Column) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isamount2Null() As Boolean
            Return Me.IsNull(Me.tableCashFlow.amount2Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setamount2Null()
            Me(Me.tableCashFlow.amount2Column) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IstypeNull() As Boolean
            Return Me.IsNull(Me.tableCashFlow.typeColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SettypeNull()
            Me(Me.tableCashFlow.typeColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IstypeNoNull() As Boolean
            Return Me.IsNull(Me.tableCashFlow.typeNoColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SettypeNoNull()
            Me(Me.tableCashFlow.typeNoColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IstypeTotal1Null() As Boolean
            Return Me.IsNull(Me.tableCashFlow.typeTotal1Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SettypeTotal1Null()
            Me(Me.tableCashFlow.typeTotal1Column) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IstypeTotal2Null() As Boolean
            Return Me.IsNull(Me.tableCashFlow.typeTotal2Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SettypeTotal2Null()
            Me(Me.tableCashFlow.typeTotal2Column) = Global.System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class CashFlowRowChangeEvent
        Inherits Global.System.EventArgs

        ''' <summary>
        ''' The row and the action are captured at construction and only exposed read-only
        ''' afterwards.
        ''' </summary>
        Private eventRow As CashFlowRow

        Private eventAction As Global.System.Data.DataRowAction

        ''' <summary>
        ''' Created by the On… overrides of CashFlowDataTable, which pass the cast row and the base
        ''' event's action.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As CashFlowRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As CashFlowRow
            Get
                Return Me.eventRow
            End Get
        End Property

        ''' <summary>
        ''' Gives the DataRowAction reported by the base event, such as Add, Change or Delete.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
