'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"), _
 Global.System.Serializable(), _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.ComponentModel.ToolboxItem(True), _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"), _
 Global.System.Xml.Serialization.XmlRootAttribute("InvestorHolding"), _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")> _
Public Class InvestorHolding
    Inherits Global.System.Data.DataSet

    ''' <summary>
    ''' Cached reference to the single typed table, set by InitClass and rebound by InitVars. Only
    ''' the HoldingTable property reads it. After Reset in ReadXmlSerializable, and until InitVars
    ''' runs again, it can point at a table that Tables no longer holds.
    ''' </summary>
    Private tableHoldingTable As HoldingTableDataTable

    ''' <summary>
    ''' Backs the SchemaSerializationMode override. IncludeSchema means serialization writes the
    ''' schema along with the data.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema

    ''' <summary>
    ''' Builds a ready-to-use instance whose HoldingTable is empty but has all 45 String columns.
    ''' GetTypedDataSetSchema and GetTypedTableSchema also use this constructor for the throwaway
    ''' instances they read the namespace and schema from.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        ' InitClass runs between BeginInit and EndInit, so the table and its columns are built as
        ' one initialization step.
        MyBase.New()
        ' BeginInit marks the data set as initializing until the EndInit call at the end of this
        ' constructor.
        Me.BeginInit()
        Me.InitClass()
        ' SchemaChanged is attached on every construction path. Without it, removing HoldingTable
        ' from Tables would leave the HoldingTable property returning a table that no longer
        ' belongs to this data set.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        ' EndInit is the last step, so the table and both CollectionChanged handlers are already
        ' in place when it runs.
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Deserialization constructor, reached through ISerializable when a serializer rebuilds the
    ''' object from SerializationInfo. It handles three cases: binary form, XML with an inline
    ''' schema, and XML without one. Each case ends with the SchemaChanged handler attached, so the
    ''' cached table field keeps following removals.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' Passing False keeps the base constructor from building the schema itself. This
        ' constructor restores it below, either from the tables the base restores for binary data
        ' or from the stored schema text.
        MyBase.New(info, context, False)
        ' The form is read from the serialized data itself, not from this instance's settings, so
        ' one class can read both binary and XML payloads.
        If (Me.IsBinarySerialized(info, context) = True) Then
            ' In binary form the tables arrive already built with their columns. So only the table
            ' field is rebound here, and the table's own InitVars is skipped.
            Me.InitVars(False)
            ' One delegate serves both Tables and Relations, so SchemaChanged runs for changes to
            ' either collection. It acts only on removals.
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            ' Returns early so that the XML schema path below is never applied to binary data.
            Return
        End If
        ' The schema travels as XML text under the key "XmlSchema". GetValue throws if that key is
        ' absent.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        ' With IncludeSchema the schema is read into a scratch DataSet first. The typed table is
        ' then built from it and the data merged in, so the table in Tables is a
        ' HoldingTableDataTable rather than a plain DataTable.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' A plain DataSet, so ReadXmlSchema creates ordinary DataTable objects in it. They
            ' serve only as the source for the typed table's settings and for the Merge below, and
            ' are dropped when the constructor ends.
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ' The schema string is wrapped in a StringReader and an XmlTextReader so that
            ' ReadXmlSchema can parse it as an XML document.
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            ' A stream without a table named HoldingTable gives an instance with no table.
            ' InitVars then sets the table field to Nothing, and HoldingTable returns Nothing.
            If (Not (ds.Tables("HoldingTable")) Is Nothing) Then
                ' This constructor copies only table-level settings, not columns; the columns are
                ' created by the Merge below.
                MyBase.Tables.Add(New HoldingTableDataTable(ds.Tables("HoldingTable")))
            End If
            ' The data set settings are copied from the stream before the Merge, so this instance
            ' carries the incoming name, namespace, locale, case sensitivity and constraint
            ' setting.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge must follow the Add above so the rows land in the HoldingTableDataTable,
            ' matched by table name, instead of in a new plain table. MissingSchemaAction.Add
            ' creates the columns the typed table lacks, and preserveChanges False lets incoming
            ' values replace current ones.
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            ' InitVars must run after the Merge. Before it the table has no columns, and every
            ' column field would be bound to Nothing.
            Me.InitVars()
        Else
            ' Without IncludeSchema the stored text is read straight into this instance, with no
            ' scratch DataSet, no Merge and no InitVars call in this branch.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is read only once the schema is in place, so there are tables to fill.
        Me.GetSerializationData(info, context)
        ' Attached as in the public constructor, so removing a table from a deserialized instance
        ' also clears the cached table field.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        ' The binary path has already returned, so on each path the handlers are attached exactly
        ' once.
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    ''' <summary>
    ''' Browsable(False) hides the table from the property grid. Content visibility makes the
    ''' designer serialize the table's contents rather than assign a new table to this read-only
    ''' property.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.Browsable(False), _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property HoldingTable() As HoldingTableDataTable
        Get
            ' Nothing after the table has been removed, or when a deserialized stream did not
            ' contain it.
            Return Me.tableHoldingTable
        End Get
    End Property

    ''' <summary>
    ''' Unlike Tables and Relations, this property is shown in the property grid and written by the
    ''' designer, so a mode chosen at design time carries into the generated code.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.BrowsableAttribute(True), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)> _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            ' The override keeps the mode in this class's own field, which Clone copies by hand.
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As Global.System.Data.SchemaSerializationMode)
            ' Only the field changes and nothing is rebuilt. The new mode matters the next time
            ' the data set is serialized or cloned.
            Me._schemaSerializationMode = value
        End Set
    End Property

    ''' <summary>
    ''' Declared Shadows, not Overrides, so code that holds the object as a plain DataSet calls the
    ''' base Tables directly. Both routes reach the same collection.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            ' Returns the same collection as the base class; it is redeclared only to hide it from
            ' design-time serialization.
            Return MyBase.Tables
        End Get
    End Property

    ''' <summary>
    ''' Shadows in the same way as Tables. InitClass adds no relations, so this collection starts
    ''' empty.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            ' Returns the same collection as the base class; it is redeclared only to hide it from
            ' design-time serialization.
            Return MyBase.Relations
        End Get
    End Property

    ''' <summary>
    ''' Overridden base hook. It repeats the public constructor's BeginInit, InitClass and EndInit
    ''' sequence but attaches no SchemaChanged handler. Because InitClass adds a table named
    ''' HoldingTable, calling this on an instance that already holds one would make Tables.Add throw
    ''' DuplicateNameException.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Produces a schema-only copy. The base DataSet.Clone copies structure, not rows, so the
    ''' clone's HoldingTable starts with the same columns and no data.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' The base clone copies the schema into a new InvestorHolding. InitVars then points the
        ' clone's cached field at the clone's own table, so HoldingTable on the clone does not
        ' return a table held elsewhere.
        Dim cln As InvestorHolding = CType(MyBase.Clone, InvestorHolding)
        cln.InitVars()
        ' The mode lives in this class's own field, so the base clone does not carry it. Without
        ' this line a clone of an ExcludeSchema instance would keep the IncludeSchema value that
        ' InitClass sets on construction.
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Returning False keeps design-time serialization from writing the Tables collection;
        ' InitClass recreates the table on every construction.
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        ' Returning False keeps design-time serialization from writing Relations; InitClass
        ' defines none.
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        ' Runs when the data set is read through XmlSerializer. Both branches end with InitVars,
        ' so the cached fields point at the tables that were just read.
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset drops every table, including the one InitClass created. The incoming table can
            ' then be added under the name HoldingTable without a DuplicateNameException. Until
            ' InitVars below runs, the table field still refers to the dropped table.
            Me.Reset()
            ' Also a plain DataSet, as in the deserialization constructor. Reading into it rather
            ' than into this instance lets the typed table be added first and then filled by
            ' Merge.
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ' The whole document, schema and data together, is read into a scratch DataSet first.
            ds.ReadXml(reader)
            ' A document without a HoldingTable leaves this instance with no tables after Reset,
            ' and InitVars below sets the field to Nothing.
            If (Not (ds.Tables("HoldingTable")) Is Nothing) Then
                MyBase.Tables.Add(New HoldingTableDataTable(ds.Tables("HoldingTable")))
            End If
            ' These settings come from the document just read. They overwrite the name and
            ' namespace that InitClass set when this instance was constructed.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge follows the Add for the same reason as in the deserialization constructor:
            ' rows go into the typed table, matched by name, and columns the typed table lacks are
            ' added.
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            ' Without an inline schema the document is read into this instance's existing schema.
            Me.ReadXml(reader)
            ' Rebinds the table and column fields to whatever tables ReadXml left in place.
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Returns this data set's schema as a parsed XmlSchema object. GetTypedDataSetSchema and
    ''' GetTypedTableSchema both use it.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        ' The schema is written to memory and parsed back, turning the data set's own schema
        ' output into an XmlSchema object that can be compared and added to an XmlSchemaSet.
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        ' Passing Nothing as the encoding makes XmlTextWriter write UTF-8.
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' The stream is rewound before reading. The writer leaves the position at the end, where
        ' the reader would find no document.
        stream.Position = 0
        ' Passing Nothing as the validation handler makes XmlSchema.Read throw on schema errors
        ' instead of reporting them through a callback.
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars()
        ' The usual form, which rebinds the table field and then the table's own column fields.
        Me.InitVars(True)
    End Sub

    ''' <summary>
    ''' Callers of the parameterless form are Clone, the XML deserialization path, both branches of
    ''' ReadXmlSerializable and SchemaChanged. Only the binary deserialization path passes False.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' The lookup is by the name "HoldingTable". A missing table gives Nothing, and a table of
        ' that name that is not a HoldingTableDataTable makes the CType throw
        ' InvalidCastException.
        Me.tableHoldingTable = CType(MyBase.Tables("HoldingTable"), HoldingTableDataTable)
        ' With initTable False only the table field is rebound and the table's column fields are
        ' left as they are. That fits the binary path, where the table already holds its columns.
        If (initTable = True) Then
            ' The table's own InitVars runs only when a table was found. With no HoldingTable the
            ' call is skipped, and the field stays Nothing.
            If (Not (Me.tableHoldingTable) Is Nothing) Then
                Me.tableHoldingTable.InitVars()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the schema from scratch. It sets the data set's identity and then creates and adds
    ''' the one table. It is called from the public constructor and from InitializeDerivedDataSet,
    ''' and by no deserialization path.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitClass()
        ' The name and namespace set here are what XML reading and writing use. The namespace is
        ' also the fixed attribute value in GetTypedTableSchema and the xs:any namespace in
        ' GetTypedDataSetSchema.
        Me.DataSetName = "InvestorHolding"
        ' An empty Prefix writes the data set's elements with no namespace prefix.
        Me.Prefix = ""
        ' This string also becomes the target namespace of the schema GetSchemaSerializable
        ' returns. The XmlSchemaSet lookups in GetTypedDataSetSchema and GetTypedTableSchema
        ' search by that namespace.
        Me.Namespace = "http://tempuri.org/InvestorHolding.xsd"
        ' Constraint checking is on for a new instance; the deserializing paths overwrite it with
        ' the stream's setting.
        Me.EnforceConstraints = True
        ' Set through the overridable property, so the value is stored in the
        ' _schemaSerializationMode field.
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        ' This is the only place the table is created with its columns. Every other path rebinds
        ' to a table that already exists.
        Me.tableHoldingTable = New HoldingTableDataTable()
        ' Adding the table makes this data set its owner, and a DataTable can belong to only one
        ' DataSet at a time.
        MyBase.Tables.Add(Me.tableHoldingTable)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeHoldingTable() As Boolean
        ' Found through the ShouldSerialize naming pattern for the HoldingTable property. False
        ' keeps the table out of design-time serialization.
        Return False
    End Function

    ''' <summary>
    ''' Handler for CollectionChanged on both Tables and Relations. Add and Refresh actions pass
    ''' through without effect.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals trigger a rebind. After Tables.Remove of HoldingTable, InitVars finds no
        ' table by that name and HoldingTable returns Nothing.
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            ' Rebinds the table field and, when the table still exists, its column fields.
            ' Removing a relation also reaches this line and simply rebinds to the same table.
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Named by the XmlSchemaProviderAttribute on this class. XmlSerializer calls it to get the
    ''' schema type of InvestorHolding and, as a side effect, to make sure the data set's full
    ''' schema is in xs.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        ' Builds a whole InvestorHolding on every call, only to read its namespace and its schema.
        ' The type returned is a sequence holding one xs:any element from that namespace.
        Dim ds As InvestorHolding = New InvestorHolding()
        ' The complex type describes the data set as one wildcard element. The detailed structure
        ' lives in the schema that is added to xs below, not in this type.
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        ' The wildcard admits only elements from the data set's namespace, which InitClass set.
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        ' Each call yields a freshly parsed XmlSchema object, so a schema already in xs is never
        ' the same object. That is why equality is decided on the written bytes rather than on
        ' identity.
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' Only when xs already holds schemas in this target namespace can one of them be this
        ' schema. When it holds none, the schema is added directly below.
        If xs.Contains(dsSchema.TargetNamespace) Then
            ' Both streams are created before the Try, so the Finally can close them whichever way
            ' the loop ends.
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                ' s1 holds this data set's own schema. It is written once and compared against
                ' every candidate in the namespace.
                dsSchema.Write(s1)
                ' Schemas(namespace) returns only the schemas whose target namespace matches, so
                ' schemas for other namespaces are never written or compared.
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                    ' s2 is reused for every candidate schema. Setting its length to zero drops
                    ' the previous candidate's bytes and moves the position back to the start, so
                    ' each candidate is written into an empty stream.
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Equal length is checked first, so schemas of different size are passed over
                    ' without reading a byte. A 1200-byte and a 1199-byte schema never reach the
                    ' byte loop.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0

                        ' Compares the two serialized schemas byte by byte and stops at the first
                        ' pair that differs. Example: both streams are 1200 bytes long and byte 38
                        ' differs. The loop exits with s1.Position at 38, below 1200, so this
                        ' candidate is not taken as a match and the next schema in the namespace
                        ' is tried.
                        Do While ((s1.Position <> s1.Length) _
                                    AndAlso (s1.ReadByte = s2.ReadByte))


                        Loop
                        ' Reaching the end of s1 is taken as a match. Returning here leaves xs
                        ' unchanged, so this schema is not added a second time under its
                        ' namespace.
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If

                Loop
            Finally
                ' Both streams are closed on every exit from the Try, including the early Return
                ' of a matching schema.
                If (Not (s1) Is Nothing) Then
                    s1.Close()
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close()
                End If
            End Try
        End If
        ' Reached when no candidate matched or when the namespace was absent from xs.
        xs.Add(dsSchema)
        ' The same wildcard type is returned whether or not the schema was added, so the caller
        ' cannot tell which path was taken.
        Return type
    End Function

    ''' <summary>
    ''' Signature shared by the four typed row events of HoldingTableDataTable.
    ''' </summary>
    Public Delegate Sub HoldingTableRowChangeEventHandler(ByVal sender As Object, ByVal e As HoldingTableRowChangeEvent)

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"), _
     Global.System.Serializable(), _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")> _
    Public Class HoldingTableDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        ''' <summary>
        ''' One field per column, bound by name in InitVars. The typed row properties read every
        ''' value through these fields.
        ''' </summary>
        Private columnAssetName As Global.System.Data.DataColumn

        ''' <summary>
        ''' Like AssetName's field, each column field is Nothing until InitClass or InitVars runs,
        ''' and InitVars assigns it anew rather than updating it.
        ''' </summary>
        Private columnAssetCode As Global.System.Data.DataColumn

        Private columnAssetClassNumber As Global.System.Data.DataColumn

        Private columnAssetClassName As Global.System.Data.DataColumn

        Private columnDescriptor As Global.System.Data.DataColumn

        Private columnInvestorName As Global.System.Data.DataColumn

        Private columnInvestorID As Global.System.Data.DataColumn

        Private columnInvestorDisplay As Global.System.Data.DataColumn

        Private columnInvestorDescriptor As Global.System.Data.DataColumn

        Private columnAssetQty As Global.System.Data.DataColumn

        Private columnBlockQty As Global.System.Data.DataColumn

        Private columnClassQty As Global.System.Data.DataColumn

        ''' <summary>
        ''' Spelled with a lowercase q, unlike AssetQty, BlockQty and ClassQty. The column name, the
        ''' field, the property and the InitVars lookup all use this spelling, so a rename has to
        ''' change them together.
        ''' </summary>
        Private columnFullqty As Global.System.Data.DataColumn

        Private columnAssetCostAvg As Global.System.Data.DataColumn

        Private columnBlockCostAvg As Global.System.Data.DataColumn

        Private columnClassCostAvg As Global.System.Data.DataColumn

        Private columnFullCostAvg As Global.System.Data.DataColumn

        Private columnAssetMarketAvg As Global.System.Data.DataColumn

        Private columnBlockMarketAvg As Global.System.Data.DataColumn

        Private columnClassMarketAvg As Global.System.Data.DataColumn

        Private columnFullMarketAvg As Global.System.Data.DataColumn

        Private columnAssetCost As Global.System.Data.DataColumn

        Private columnBlockCost As Global.System.Data.DataColumn

        Private columnClassCost As Global.System.Data.DataColumn

        Private columnFullCost As Global.System.Data.DataColumn

        Private columnAssetMarket As Global.System.Data.DataColumn

        Private columnBlockMarket As Global.System.Data.DataColumn

        Private columnClassMarket As Global.System.Data.DataColumn

        Private columnFullMarket As Global.System.Data.DataColumn

        Private columnAssetPctInvestorTotal As Global.System.Data.DataColumn

        Private columnBlockPctInvestorTotal As Global.System.Data.DataColumn

        Private columnClassPctInvestorTotal As Global.System.Data.DataColumn

        Private columnFullPctInvestorTotal As Global.System.Data.DataColumn

        Private columnAssetPctOwnership As Global.System.Data.DataColumn

        Private columnBlockPctOwnership As Global.System.Data.DataColumn

        Private columnClassPctOwnership As Global.System.Data.DataColumn

        Private columnFullPctOwnership As Global.System.Data.DataColumn

        Private columnAssetInvestorCost As Global.System.Data.DataColumn

        Private columnBlockInvestorCost As Global.System.Data.DataColumn

        Private columnClassInvestorCost As Global.System.Data.DataColumn

        Private columnFullInvestorCost As Global.System.Data.DataColumn

        Private columnAssetInvestorMarket As Global.System.Data.DataColumn

        Private columnBlockInvestorMarket As Global.System.Data.DataColumn

        Private columnClassInvestorMarket As Global.System.Data.DataColumn

        Private columnFullInvestorMarket As Global.System.Data.DataColumn

        ''' <summary>
        ''' Creates the table with all 45 columns. InvestorHolding.InitClass and CreateInstance use
        ''' this form.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            ' InvestorHolding finds the table by this name in InitVars, so the name and that
            ' lookup must change together.
            Me.TableName = "HoldingTable"
            Me.BeginInit()
            ' Column creation runs inside BeginInit and EndInit, so the whole column set is added
            ' as one initialization step.
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies table-level settings from a plain DataTable read from XML. Only the
        ''' InvestorHolding deserialization constructor and ReadXmlSerializable call it, and in both
        ''' the source table belongs to a scratch DataSet.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
            ' The source was found under the name HoldingTable, so this copy carries that name and
            ' the lookup in InvestorHolding.InitVars finds it.
            Me.TableName = table.TableName
            ' Each setting is copied only when it differs from the source table's data set, so a
            ' value that matches stays inherited from whichever data set this table joins. The
            ' source table must belong to a DataSet, since table.DataSet is read here.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by culture name through ToString, for example "en-US" against
            ' "de-DE".
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Neither columns nor rows are copied. In InvestorHolding they come afterwards from
            ' Merge.
            Me.Prefix = table.Prefix
            ' MinimumCapacity is the number of rows the table sets aside storage for, so copying
            ' it keeps the source's sizing.
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        ''' <summary>
        ''' The base restores the columns from the serialized data, and InitVars binds the column
        ''' fields to them by name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' Ordinal 0 when built by InitClass. The row's AssetName, IsAssetNameNull and
        ''' SetAssetNameNull go through this property, so if InitVars found no such column all three
        ''' fail.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AssetNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetName
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 1. The same DataColumn object is returned until InitVars rebinds the field after
        ''' a clone, a read or a deserialization.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AssetCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetCode
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 2. Despite the name, this is a String column, so in a sort "10" comes before
        ''' "9".
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AssetClassNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetClassNumber
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 3. It can be used directly with the row indexer, as
        ''' row(table.AssetClassNameColumn), which is how the typed AssetClassName property reads
        ''' it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AssetClassNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetClassName
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 4. InvestorName follows it at ordinal 5.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property DescriptorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescriptor
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 5. The typed row properties read and write this column only through this
        ''' property, never by name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property InvestorNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInvestorName
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 6. As a String column it keeps text exactly as given, so leading zeros in a
        ''' value such as "007" are preserved.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property InvestorIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInvestorID
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 7, which makes it the eighth argument of AddHoldingTableRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property InvestorDisplayColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInvestorDisplay
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 8, the last column before the figure columns that start with AssetQty.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property InvestorDescriptorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInvestorDescriptor
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 9, first of the four Qty columns, which sit at ordinals 9 to 12 in the order
        ''' Asset, Block, Class, Full.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AssetQtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetQty
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 10. InitClass sets no primary key, so this column, like the others, cannot be
        ''' used with Rows.Find.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property BlockQtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBlockQty
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 11. Values compare as text only, so "5" and "5.0" count as different values
        ''' here.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property ClassQtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClassQty
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 12, the last of the Qty group. The property keeps the lowercase q of the column
        ''' name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property FullqtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFullqty
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 13, opening the CostAvg group at ordinals 13 to 16.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AssetCostAvgColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetCostAvg
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 14. The getter is a plain field read with no lookup by name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property BlockCostAvgColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBlockCostAvg
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 15, the Class member of the CostAvg group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property ClassCostAvgColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClassCostAvg
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 16, closing the CostAvg group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property FullCostAvgColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFullCostAvg
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 17, opening the MarketAvg group at ordinals 17 to 20.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AssetMarketAvgColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetMarketAvg
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 18, the Block member of the MarketAvg group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property BlockMarketAvgColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBlockMarketAvg
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 19, the Class member of the MarketAvg group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property ClassMarketAvgColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClassMarketAvg
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 20, closing the MarketAvg group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property FullMarketAvgColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFullMarketAvg
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 21, opening the Cost group at ordinals 21 to 24.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AssetCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetCost
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 22. As with every column here, it has no default value, so a new row holds
        ''' DBNull in it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property BlockCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBlockCost
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 23, the Class member of the Cost group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property ClassCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClassCost
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 24, closing the Cost group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property FullCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFullCost
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 25, opening the Market group at ordinals 25 to 28.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AssetMarketColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetMarket
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 26, the Block member of the Market group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property BlockMarketColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBlockMarket
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 27, the Class member of the Market group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property ClassMarketColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClassMarket
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 28, closing the Market group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property FullMarketColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFullMarket
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 29, opening the PctInvestorTotal group at ordinals 29 to 32. Percentages are
        ''' stored as text, like every other figure.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AssetPctInvestorTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetPctInvestorTotal
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 30, the Block member of the PctInvestorTotal group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property BlockPctInvestorTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBlockPctInvestorTotal
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 31, the Class member of the PctInvestorTotal group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property ClassPctInvestorTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClassPctInvestorTotal
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 32, closing the PctInvestorTotal group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property FullPctInvestorTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFullPctInvestorTotal
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 33, opening the PctOwnership group at ordinals 33 to 36.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AssetPctOwnershipColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetPctOwnership
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 34, the Block member of the PctOwnership group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property BlockPctOwnershipColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBlockPctOwnership
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 35, the Class member of the PctOwnership group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property ClassPctOwnershipColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClassPctOwnership
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 36, closing the PctOwnership group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property FullPctOwnershipColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFullPctOwnership
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 37, opening the InvestorCost group at ordinals 37 to 40.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AssetInvestorCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetInvestorCost
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 38, the Block member of the InvestorCost group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property BlockInvestorCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBlockInvestorCost
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 39, the Class member of the InvestorCost group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property ClassInvestorCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClassInvestorCost
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 40, closing the InvestorCost group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property FullInvestorCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFullInvestorCost
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 41, opening the last group, InvestorMarket, at ordinals 41 to 44.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AssetInvestorMarketColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetInvestorMarket
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 42, the Block member of the InvestorMarket group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property BlockInvestorMarketColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBlockInvestorMarket
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 43, the Class member of the InvestorMarket group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property ClassInvestorMarketColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClassInvestorMarket
            End Get
        End Property

        ''' <summary>
        ''' Ordinal 44, the last column, matching the last argument of AddHoldingTableRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property FullInvestorMarketColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFullInvestorMarket
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Rows.Count includes rows marked Deleted until their changes are accepted. With
                ' 10 rows of which 2 are deleted, Count stays 10 until AcceptChanges.
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As HoldingTableRow
            Get
                ' The cast holds because every row here is built by NewRowFromBuilder. An index
                ' outside 0 to Count - 1 throws.
                Return CType(Me.Rows(index), HoldingTableRow)
            End Get
        End Property

        ''' <summary>
        ''' The Changing and Deleting events fire before the base class applies the change; Changed
        ''' and Deleted fire after it.
        ''' </summary>
        Public Event HoldingTableRowChanging As HoldingTableRowChangeEventHandler

        ''' <summary>
        ''' Raised from OnRowChanged after the base RowChanged event, with the row already cast to
        ''' HoldingTableRow.
        ''' </summary>
        Public Event HoldingTableRowChanged As HoldingTableRowChangeEventHandler

        ''' <summary>
        ''' Paired with HoldingTableRowDeleted: for each Delete this one is raised first.
        ''' </summary>
        Public Event HoldingTableRowDeleting As HoldingTableRowChangeEventHandler

        ''' <summary>
        ''' Raised from OnRowDeleted, after the base RowDeleted event.
        ''' </summary>
        Public Event HoldingTableRowDeleted As HoldingTableRowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub AddHoldingTableRow(ByVal row As HoldingTableRow)
            ' The row must come from NewHoldingTableRow on this table and not be attached yet.
            ' Rows.Add throws for a row that belongs to another table or is already in this one.
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function AddHoldingTableRow(ByVal AssetName As String, ByVal AssetCode As String, ByVal AssetClassNumber As String, ByVal AssetClassName As String, ByVal Descriptor As String, ByVal InvestorName As String, ByVal InvestorID As String, ByVal InvestorDisplay As String, ByVal InvestorDescriptor As String, ByVal AssetQty As String, ByVal BlockQty As String, ByVal ClassQty As String, ByVal Fullqty As String, ByVal AssetCostAvg As String, ByVal BlockCostAvg As String, ByVal ClassCostAvg As String, ByVal FullCostAvg As String, ByVal AssetMarketAvg As String, ByVal BlockMarketAvg As String, ByVal ClassMarketAvg As String, ByVal FullMarketAvg As String, ByVal AssetCost As String, ByVal BlockCost As String, ByVal ClassCost As String, ByVal FullCost As String, ByVal AssetMarket As String, ByVal BlockMarket As String, ByVal ClassMarket As String, ByVal FullMarket As String, ByVal AssetPctInvestorTotal As String, ByVal BlockPctInvestorTotal As String, ByVal ClassPctInvestorTotal As String, ByVal FullPctInvestorTotal As String, ByVal AssetPctOwnership As String, ByVal BlockPctOwnership As String, ByVal ClassPctOwnership As String, ByVal FullPctOwnership As String, ByVal AssetInvestorCost As String, ByVal BlockInvestorCost As String, ByVal ClassInvestorCost As String, ByVal FullInvestorCost As String, ByVal AssetInvestorMarket As String, ByVal BlockInvestorMarket As String, ByVal ClassInvestorMarket As String, ByVal FullInvestorMarket As String) As HoldingTableRow
            ' Values are assigned by position, so the argument order must match the column order
            ' in InitClass. Index 0 is AssetName, 9 is AssetQty and 44 is FullInvestorMarket, for
            ' 45 values in all.
            Dim rowHoldingTableRow As HoldingTableRow = CType(Me.NewRow, HoldingTableRow)
            ' A Nothing argument makes the row take the column's default. No default is set for
            ' these columns, so that is DBNull.
            Dim columnValuesArray() As Object = New Object() {AssetName, AssetCode, AssetClassNumber, AssetClassName, Descriptor, InvestorName, InvestorID, InvestorDisplay, InvestorDescriptor, AssetQty, BlockQty, ClassQty, Fullqty, AssetCostAvg, BlockCostAvg, ClassCostAvg, FullCostAvg, AssetMarketAvg, BlockMarketAvg, ClassMarketAvg, FullMarketAvg, AssetCost, BlockCost, ClassCost, FullCost, AssetMarket, BlockMarket, ClassMarket, FullMarket, AssetPctInvestorTotal, BlockPctInvestorTotal, ClassPctInvestorTotal, FullPctInvestorTotal, AssetPctOwnership, BlockPctOwnership, ClassPctOwnership, FullPctOwnership, AssetInvestorCost, BlockInvestorCost, ClassInvestorCost, FullInvestorCost, AssetInvestorMarket, BlockInvestorMarket, ClassInvestorMarket, FullInvestorMarket}
            ' The values are filled in while the row is still detached; Rows.Add then attaches it
            ' in the Added state.
            rowHoldingTableRow.ItemArray = columnValuesArray
            ' Rows.Add raises HoldingTableRowChanging and then HoldingTableRowChanged with action
            ' Add, through the overrides below.
            Me.Rows.Add(rowHoldingTableRow)
            ' The returned row is the attached one, so later property sets on it change the table
            ' directly and raise its change events.
            Return rowHoldingTableRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            ' Yields DataRow objects, each a HoldingTableRow, including rows marked Deleted.
            Return Me.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' The base DataTable.Clone copies structure only, so the clone has the same columns and no
        ''' rows.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' Rebinds the clone's column fields to the clone's own columns, so typed access on the
            ' clone never goes through this table's DataColumn objects.
            Dim cln As HoldingTableDataTable = CType(MyBase.Clone, HoldingTableDataTable)
            cln.InitVars()
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' The base class calls this when it makes copies such as Clone, so they come back as
            ' HoldingTableDataTable rather than plain DataTable.
            Return New HoldingTableDataTable()
        End Function

        ''' <summary>
        ''' Rebinds each column field by name. Callers are Clone, the serialization constructor and
        ''' InvestorHolding.InitVars. It creates no columns, so a column missing from the table
        ''' stays missing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            ' Columns are looked up by name. An absent column leaves its field Nothing, and the
            ' row property that reads through that field then fails.
            Me.columnAssetName = MyBase.Columns("AssetName")
            Me.columnAssetCode = MyBase.Columns("AssetCode")
            Me.columnAssetClassNumber = MyBase.Columns("AssetClassNumber")
            Me.columnAssetClassName = MyBase.Columns("AssetClassName")
            Me.columnDescriptor = MyBase.Columns("Descriptor")
            Me.columnInvestorName = MyBase.Columns("InvestorName")
            Me.columnInvestorID = MyBase.Columns("InvestorID")
            Me.columnInvestorDisplay = MyBase.Columns("InvestorDisplay")
            Me.columnInvestorDescriptor = MyBase.Columns("InvestorDescriptor")
            Me.columnAssetQty = MyBase.Columns("AssetQty")
            Me.columnBlockQty = MyBase.Columns("BlockQty")
            Me.columnClassQty = MyBase.Columns("ClassQty")
            ' Looked up with the lowercase q, matching the name InitClass gives the column.
            Me.columnFullqty = MyBase.Columns("Fullqty")
            Me.columnAssetCostAvg = MyBase.Columns("AssetCostAvg")
            Me.columnBlockCostAvg = MyBase.Columns("BlockCostAvg")
            Me.columnClassCostAvg = MyBase.Columns("ClassCostAvg")
            Me.columnFullCostAvg = MyBase.Columns("FullCostAvg")
            Me.columnAssetMarketAvg = MyBase.Columns("AssetMarketAvg")
            Me.columnBlockMarketAvg = MyBase.Columns("BlockMarketAvg")
            Me.columnClassMarketAvg = MyBase.Columns("ClassMarketAvg")
            Me.columnFullMarketAvg = MyBase.Columns("FullMarketAvg")
            Me.columnAssetCost = MyBase.Columns("AssetCost")
            Me.columnBlockCost = MyBase.Columns("BlockCost")
            Me.columnClassCost = MyBase.Columns("ClassCost")
            Me.columnFullCost = MyBase.Columns("FullCost")
            Me.columnAssetMarket = MyBase.Columns("AssetMarket")
            Me.columnBlockMarket = MyBase.Columns("BlockMarket")
            Me.columnClassMarket = MyBase.Columns("ClassMarket")
            Me.columnFullMarket = MyBase.Columns("FullMarket")
            Me.columnAssetPctInvestorTotal = MyBase.Columns("AssetPctInvestorTotal")
            Me.columnBlockPctInvestorTotal = MyBase.Columns("BlockPctInvestorTotal")
            Me.columnClassPctInvestorTotal = MyBase.Columns("ClassPctInvestorTotal")
            Me.columnFullPctInvestorTotal = MyBase.Columns("FullPctInvestorTotal")
            Me.columnAssetPctOwnership = MyBase.Columns("AssetPctOwnership")
            Me.columnBlockPctOwnership = MyBase.Columns("BlockPctOwnership")
            Me.columnClassPctOwnership = MyBase.Columns("ClassPctOwnership")
            Me.columnFullPctOwnership = MyBase.Columns("FullPctOwnership")
            Me.columnAssetInvestorCost = MyBase.Columns("AssetInvestorCost")
            Me.columnBlockInvestorCost = MyBase.Columns("BlockInvestorCost")
            Me.columnClassInvestorCost = MyBase.Columns("ClassInvestorCost")
            Me.columnFullInvestorCost = MyBase.Columns("FullInvestorCost")
            Me.columnAssetInvestorMarket = MyBase.Columns("AssetInvestorMarket")
            Me.columnBlockInvestorMarket = MyBase.Columns("BlockInvestorMarket")
            Me.columnClassInvestorMarket = MyBase.Columns("ClassInvestorMarket")
            Me.columnFullInvestorMarket = MyBase.Columns("FullInvestorMarket")
        End Sub

        ''' <summary>
        ''' Creates the 45 columns in the order that ItemArray and AddHoldingTableRow rely on. Only
        ''' the public constructor calls it, so tables built by the Friend constructor get their
        ''' columns from Merge instead.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            ' Every column is String, including quantities, costs and percentages, so values are
            ' stored and compared as text. Sorting on AssetQty puts "100" before "20", and "9.5"
            ' after "10". MappingType.Element writes each value as a child element in XML.
            Me.columnAssetName = New Global.System.Data.DataColumn("AssetName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            ' Adding each column right after creating it fixes its ordinal: AssetName gets 0,
            ' AssetCode 1, and so on up to FullInvestorMarket at 44.
            MyBase.Columns.Add(Me.columnAssetName)
            Me.columnAssetCode = New Global.System.Data.DataColumn("AssetCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetCode)
            Me.columnAssetClassNumber = New Global.System.Data.DataColumn("AssetClassNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetClassNumber)
            Me.columnAssetClassName = New Global.System.Data.DataColumn("AssetClassName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetClassName)
            Me.columnDescriptor = New Global.System.Data.DataColumn("Descriptor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescriptor)
            Me.columnInvestorName = New Global.System.Data.DataColumn("InvestorName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInvestorName)
            Me.columnInvestorID = New Global.System.Data.DataColumn("InvestorID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInvestorID)
            Me.columnInvestorDisplay = New Global.System.Data.DataColumn("InvestorDisplay", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInvestorDisplay)
            Me.columnInvestorDescriptor = New Global.System.Data.DataColumn("InvestorDescriptor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInvestorDescriptor)
            ' From here on the columns come in groups of four (Asset, Block, Class and Full) for
            ' each of nine figures, 36 columns in all. AddHoldingTableRow takes its arguments in
            ' the same order.
            Me.columnAssetQty = New Global.System.Data.DataColumn("AssetQty", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            ' AssetQty takes ordinal 9 here, matching its tenth place in AddHoldingTableRow's
            ' arguments.
            MyBase.Columns.Add(Me.columnAssetQty)
            Me.columnBlockQty = New Global.System.Data.DataColumn("BlockQty", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBlockQty)
            Me.columnClassQty = New Global.System.Data.DataColumn("ClassQty", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClassQty)
            Me.columnFullqty = New Global.System.Data.DataColumn("Fullqty", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFullqty)
            Me.columnAssetCostAvg = New Global.System.Data.DataColumn("AssetCostAvg", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetCostAvg)
            Me.columnBlockCostAvg = New Global.System.Data.DataColumn("BlockCostAvg", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBlockCostAvg)
            Me.columnClassCostAvg = New Global.System.Data.DataColumn("ClassCostAvg", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClassCostAvg)
            Me.columnFullCostAvg = New Global.System.Data.DataColumn("FullCostAvg", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFullCostAvg)
            Me.columnAssetMarketAvg = New Global.System.Data.DataColumn("AssetMarketAvg", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetMarketAvg)
            Me.columnBlockMarketAvg = New Global.System.Data.DataColumn("BlockMarketAvg", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBlockMarketAvg)
            Me.columnClassMarketAvg = New Global.System.Data.DataColumn("ClassMarketAvg", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClassMarketAvg)
            Me.columnFullMarketAvg = New Global.System.Data.DataColumn("FullMarketAvg", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFullMarketAvg)
            Me.columnAssetCost = New Global.System.Data.DataColumn("AssetCost", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetCost)
            Me.columnBlockCost = New Global.System.Data.DataColumn("BlockCost", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBlockCost)
            Me.columnClassCost = New Global.System.Data.DataColumn("ClassCost", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClassCost)
            Me.columnFullCost = New Global.System.Data.DataColumn("FullCost", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFullCost)
            Me.columnAssetMarket = New Global.System.Data.DataColumn("AssetMarket", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetMarket)
            Me.columnBlockMarket = New Global.System.Data.DataColumn("BlockMarket", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBlockMarket)
            Me.columnClassMarket = New Global.System.Data.DataColumn("ClassMarket", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClassMarket)
            Me.columnFullMarket = New Global.System.Data.DataColumn("FullMarket", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFullMarket)
            Me.columnAssetPctInvestorTotal = New Global.System.Data.DataColumn("AssetPctInvestorTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetPctInvestorTotal)
            Me.columnBlockPctInvestorTotal = New Global.System.Data.DataColumn("BlockPctInvestorTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBlockPctInvestorTotal)
            Me.columnClassPctInvestorTotal = New Global.System.Data.DataColumn("ClassPctInvestorTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClassPctInvestorTotal)
            Me.columnFullPctInvestorTotal = New Global.System.Data.DataColumn("FullPctInvestorTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFullPctInvestorTotal)
            Me.columnAssetPctOwnership = New Global.System.Data.DataColumn("AssetPctOwnership", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetPctOwnership)
            Me.columnBlockPctOwnership = New Global.System.Data.DataColumn("BlockPctOwnership", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBlockPctOwnership)
            Me.columnClassPctOwnership = New Global.System.Data.DataColumn("ClassPctOwnership", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClassPctOwnership)
            Me.columnFullPctOwnership = New Global.System.Data.DataColumn("FullPctOwnership", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFullPctOwnership)
            Me.columnAssetInvestorCost = New Global.System.Data.DataColumn("AssetInvestorCost", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetInvestorCost)
            Me.columnBlockInvestorCost = New Global.System.Data.DataColumn("BlockInvestorCost", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBlockInvestorCost)
            Me.columnClassInvestorCost = New Global.System.Data.DataColumn("ClassInvestorCost", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClassInvestorCost)
            Me.columnFullInvestorCost = New Global.System.Data.DataColumn("FullInvestorCost", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFullInvestorCost)
            Me.columnAssetInvestorMarket = New Global.System.Data.DataColumn("AssetInvestorMarket", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetInvestorMarket)
            Me.columnBlockInvestorMarket = New Global.System.Data.DataColumn("BlockInvestorMarket", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBlockInvestorMarket)
            Me.columnClassInvestorMarket = New Global.System.Data.DataColumn("ClassInvestorMarket", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClassInvestorMarket)
            Me.columnFullInvestorMarket = New Global.System.Data.DataColumn("FullInvestorMarket", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFullInvestorMarket)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function NewHoldingTableRow() As HoldingTableRow
            ' The new row is detached, and all its values are DBNull until they are set. It joins
            ' the table only through AddHoldingTableRow or Rows.Add.
            Return CType(Me.NewRow, HoldingTableRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' This override is what makes every row of the table a HoldingTableRow, which the
            ' casts in Item, NewHoldingTableRow and the event raisers rely on.
            Return New HoldingTableRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Gives the base class the row type to use when it builds arrays of rows.
            Return GetType(HoldingTableRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base handler runs first, so DataTable.RowChanged subscribers hear of the change
            ' before HoldingTableRowChanged subscribers do.
            MyBase.OnRowChanged(e)
            ' The typed event gets the same row and action as the base event, wrapped in a new
            ' HoldingTableRowChangeEvent.
            RaiseEvent HoldingTableRowChanged(Me, New HoldingTableRowChangeEvent(CType(e.Row, HoldingTableRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base RowChanging event fires first, then the typed one. Both run before the
            ' change is applied, and an exception from either handler propagates out of the
            ' operation.
            MyBase.OnRowChanging(e)
            RaiseEvent HoldingTableRowChanging(Me, New HoldingTableRowChangeEvent(CType(e.Row, HoldingTableRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Fires after the row is marked Deleted, when its current values can no longer be read
            ' through the typed properties.
            MyBase.OnRowDeleted(e)
            RaiseEvent HoldingTableRowDeleted(Me, New HoldingTableRowChangeEvent(CType(e.Row, HoldingTableRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Fires before the row is marked Deleted, while its values can still be read.
            MyBase.OnRowDeleting(e)
            RaiseEvent HoldingTableRowDeleting(Me, New HoldingTableRowChangeEvent(CType(e.Row, HoldingTableRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemoveHoldingTableRow(ByVal row As HoldingTableRow)
            ' Remove detaches the row outright instead of marking it Deleted, so no pending delete
            ' is left for RejectChanges or an update to act on.
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Named by the XmlSchemaProviderAttribute on this class. XmlSerializer calls it when the
        ''' table is serialized on its own. The type it returns expects an optional inline schema
        ''' followed by one diffgram element, and it registers the data set's full schema in xs.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            ' Built only to read its namespace and schema.
            Dim ds As InvestorHolding = New InvestorHolding()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            ' The first slot admits an inline schema from the XML Schema namespace, zero or more
            ' times, validated laxly.
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            ' MinOccurs 0 makes the inline schema optional.
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue is how XmlSchemaParticle represents an unbounded maximum.
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            ' The second slot takes the diffgram element, identified by its namespace.
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' Exactly one diffgram element is required, since MaxOccurs keeps its default of 1.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            ' The fixed namespace and tableTypeName attributes tie the type to this data set's
            ' namespace and to the HoldingTableDataTable class.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            ' The fixed value is the class name as literal text, so it does not follow a rename of
            ' the class.
            attribute2.FixedValue = "HoldingTableDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' A throwaway InvestorHolding supplies the full data set schema, which is what may be
            ' registered in xs.
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' The same byte comparison as in GetTypedDataSetSchema decides whether this data set's
            ' schema is already in xs.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                        ' Each candidate is written into an emptied stream, as in
                        ' GetTypedDataSetSchema.
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
                    End If
                End Try
            End If
            ' Reached when xs holds no schema in the namespace, or when none of those schemas
            ' matched byte for byte.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class HoldingTableRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' The owning table, cast once in the constructor. The row properties reach their columns
        ''' through its column fields instead of looking columns up by name.
        ''' </summary>
        Private tableHoldingTable As HoldingTableDataTable

        ''' <summary>
        ''' Friend, so rows are created only through the table's NewRowFromBuilder, which NewRow and
        ''' NewHoldingTableRow reach.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' The builder ties the row to its table, and Me.Table then returns that table for the
            ' cast below.
            MyBase.New(rb)
            ' The owning table is cached once, at construction. Every property reads its column
            ' through that table's column fields.
            Me.tableHoldingTable = CType(Me.Table, HoldingTableDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AssetName() As String
            Get
                Try
                    ' Reading a DBNull value fails this cast and is rethrown as
                    ' StrongTypingException; call IsAssetNameNull first for a value that may be
                    ' unset. A String column holds only strings or DBNull, so DBNull is the one
                    ' case that fails here.
                    Return CType(Me(Me.tableHoldingTable.AssetNameColumn), String)
                Catch e As Global.System.InvalidCastException
                    ' The original InvalidCastException is kept as the inner exception, and the
                    ' message names the column and table as fixed text.
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetName' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Writes into the current version of the row; while the row is attached this
                ' raises the table's change events.
                Me(Me.tableHoldingTable.AssetNameColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Each set outside BeginEdit raises the table's Changing and Changed events once, with
        ''' action Change.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AssetCode() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.AssetCodeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetCode' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.AssetCodeColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' The value is text even though the name ends in Number. "07" and "7" are stored and
        ''' returned as two different strings.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AssetClassNumber() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.AssetClassNumberColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetClassNumber' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.AssetClassNumberColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' The getter reads the current version of the row. For a row marked Deleted the read
        ''' throws DeletedRowInaccessibleException, which the Catch below does not turn into
        ''' StrongTypingException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AssetClassName() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.AssetClassNameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetClassName' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.AssetClassNameColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' On a detached row from NewHoldingTableRow this getter throws StrongTypingException until
        ''' a value is set, since every column starts as DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Descriptor() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.DescriptorColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Descriptor' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.DescriptorColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Setting an empty string stores an empty string, and IsInvestorNameNull then returns
        ''' False.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property InvestorName() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.InvestorNameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InvestorName' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.InvestorNameColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' The getter reads through the table's column field, so after the table's InitVars rebinds
        ''' that field, the row reads the newly bound column.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property InvestorID() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.InvestorIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InvestorID' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.InvestorIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' As with the other getters, only InvalidCastException is translated; any other exception
        ''' from the indexer propagates as it is.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property InvestorDisplay() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.InvestorDisplayColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InvestorDisplay' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.InvestorDisplayColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(8) holds the same value when the table was built by InitClass.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property InvestorDescriptor() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.InvestorDescriptorColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InvestorDescriptor' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.InvestorDescriptorColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(9). Text such as "1,234.50" is stored and returned unchanged, with no parsing
        ''' or rounding.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AssetQty() As String
            Get
                Try
                    ' The figures from here on are returned as the text stored in the row, and the
                    ' same DBNull rule applies to each of them.
                    Return CType(Me(Me.tableHoldingTable.AssetQtyColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetQty' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.AssetQtyColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(10). The setter accepts any string, because the column does not check for a
        ''' number.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property BlockQty() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.BlockQtyColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BlockQty' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.BlockQtyColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(11). Assigning several figures in a row raises Changing and Changed for each;
        ''' BeginEdit and EndEdit on the row group them into one change.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ClassQty() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.ClassQtyColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClassQty' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.ClassQtyColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(12). The property name keeps the lowercase q of the column.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Fullqty() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.FullqtyColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fullqty' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.FullqtyColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(13). The value is text, so "9.5" sorts after "10.25" in a sort on this column.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AssetCostAvg() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.AssetCostAvgColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetCostAvg' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.AssetCostAvgColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(14), read through BlockCostAvgColumn on the owning table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property BlockCostAvg() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.BlockCostAvgColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BlockCostAvg' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.BlockCostAvgColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(15). Any conversion to a number is left to the caller.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ClassCostAvg() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.ClassCostAvgColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClassCostAvg' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.ClassCostAvgColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(16), the last of the CostAvg group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property FullCostAvg() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.FullCostAvgColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FullCostAvg' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.FullCostAvgColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(17), the first of the MarketAvg group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AssetMarketAvg() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.AssetMarketAvgColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetMarketAvg' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.AssetMarketAvgColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(18). Call IsBlockMarketAvgNull first when the value may be unset.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property BlockMarketAvg() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.BlockMarketAvgColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BlockMarketAvg' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.BlockMarketAvgColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(19). SetClassMarketAvgNull is the way back to DBNull, since this setter takes
        ''' a String.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ClassMarketAvg() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.ClassMarketAvgColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClassMarketAvg' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.ClassMarketAvgColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(20), the last of the MarketAvg group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property FullMarketAvg() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.FullMarketAvgColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FullMarketAvg' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.FullMarketAvgColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(21), the first of the Cost group. The getter returns the stored text exactly
        ''' as written.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AssetCost() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.AssetCostColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetCost' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.AssetCostColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(22). Setting it raises the table's row events while the row is attached.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property BlockCost() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.BlockCostColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BlockCost' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.BlockCostColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(23). On a detached row the set changes only the row, and no table events fire.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ClassCost() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.ClassCostColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClassCost' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.ClassCostColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(24), the last of the Cost group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property FullCost() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.FullCostColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FullCost' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.FullCostColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(25), the first of the Market group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AssetMarket() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.AssetMarketColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetMarket' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.AssetMarketColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(26). The text is returned as stored, with no culture-specific formatting
        ''' applied.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property BlockMarket() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.BlockMarketColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BlockMarket' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.BlockMarketColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(27). An unset value throws StrongTypingException on read.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ClassMarket() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.ClassMarketColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClassMarket' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.ClassMarketColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(28), the last of the Market group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property FullMarket() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.FullMarketColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FullMarket' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.FullMarketColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(29). A percentage is kept as text, so "5%" and "0.05" are both accepted as
        ''' they are.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AssetPctInvestorTotal() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.AssetPctInvestorTotalColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetPctInvestorTotal' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.AssetPctInvestorTotalColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(30), the Block member of the PctInvestorTotal group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property BlockPctInvestorTotal() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.BlockPctInvestorTotalColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BlockPctInvestorTotal' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.BlockPctInvestorTotalColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(31). The getter throws StrongTypingException while the value is DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ClassPctInvestorTotal() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.ClassPctInvestorTotalColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClassPctInvestorTotal' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.ClassPctInvestorTotalColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(32), the last of the PctInvestorTotal group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property FullPctInvestorTotal() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.FullPctInvestorTotalColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FullPctInvestorTotal' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.FullPctInvestorTotalColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(33), the first of the PctOwnership group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AssetPctOwnership() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.AssetPctOwnershipColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetPctOwnership' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.AssetPctOwnershipColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(34). Like every figure here it is stored without a numeric check.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property BlockPctOwnership() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.BlockPctOwnershipColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BlockPctOwnership' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.BlockPctOwnershipColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(35). Reading a Deleted row throws before the cast is reached.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ClassPctOwnership() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.ClassPctOwnershipColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClassPctOwnership' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.ClassPctOwnershipColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(36), the last of the PctOwnership group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property FullPctOwnership() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.FullPctOwnershipColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FullPctOwnership' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.FullPctOwnershipColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(37), the first of the InvestorCost group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AssetInvestorCost() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.AssetInvestorCostColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetInvestorCost' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.AssetInvestorCostColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(38). Writing raises Changing before the value is applied and Changed after it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property BlockInvestorCost() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.BlockInvestorCostColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BlockInvestorCost' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.BlockInvestorCostColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(39). Guard the read with IsClassInvestorCostNull when the value may be DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ClassInvestorCost() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.ClassInvestorCostColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClassInvestorCost' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.ClassInvestorCostColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(40), the last of the InvestorCost group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property FullInvestorCost() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.FullInvestorCostColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FullInvestorCost' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.FullInvestorCostColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(41), the first of the InvestorMarket group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AssetInvestorMarket() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.AssetInvestorMarketColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetInvestorMarket' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.AssetInvestorMarketColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(42). The value is returned as stored text.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property BlockInvestorMarket() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.BlockInvestorMarketColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BlockInvestorMarket' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.BlockInvestorMarketColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(43). SetClassInvestorMarketNull clears it back to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ClassInvestorMarket() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.ClassInvestorMarketColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClassInvestorMarket' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.ClassInvestorMarketColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' ItemArray(44), the last column of the row and the last argument of AddHoldingTableRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property FullInvestorMarket() As String
            Get
                Try
                    Return CType(Me(Me.tableHoldingTable.FullInvestorMarketColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FullInvestorMarket' in table 'HoldingTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoldingTable.FullInvestorMarketColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsAssetNameNull() As Boolean
            ' True only for DBNull. An empty string counts as a value and returns False.
            Return Me.IsNull(Me.tableHoldingTable.AssetNameColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetAssetNameNull()
            ' The SetXNull methods are the way to put a column back to DBNull, which the typed
            ' setters cannot do with a String argument.
            Me(Me.tableHoldingTable.AssetNameColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the AssetCode getter, which throws while this returns True.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsAssetCodeNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.AssetCodeColumn)
        End Function

        ''' <summary>
        ''' Clearing a value raises the same Changing and Changed events as a set through the
        ''' property.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetAssetCodeNull()
            Me(Me.tableHoldingTable.AssetCodeColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' True for DBNull only. A value of "0" or an empty string returns False.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsAssetClassNumberNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.AssetClassNumberColumn)
        End Function

        ''' <summary>
        ''' After this call the AssetClassNumber getter throws StrongTypingException until a new
        ''' value is set.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetAssetClassNumberNull()
            Me(Me.tableHoldingTable.AssetClassNumberColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reads the current version of the row, the same version the getter reads.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsAssetClassNameNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.AssetClassNameColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetAssetClassNameNull()
            Me(Me.tableHoldingTable.AssetClassNameColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the Descriptor getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsDescriptorNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.DescriptorColumn)
        End Function

        ''' <summary>
        ''' On a detached row this changes only the row, and no table events are raised.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetDescriptorNull()
            Me(Me.tableHoldingTable.DescriptorColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Returns True for a new row until InvestorName is assigned.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsInvestorNameNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.InvestorNameColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetInvestorNameNull()
            Me(Me.tableHoldingTable.InvestorNameColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the InvestorID getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsInvestorIDNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.InvestorIDColumn)
        End Function

        ''' <summary>
        ''' The DBNull stored here is what the column holds by default, because InitClass sets no
        ''' default value.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetInvestorIDNull()
            Me(Me.tableHoldingTable.InvestorIDColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the InvestorDisplay getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsInvestorDisplayNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.InvestorDisplayColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetInvestorDisplayNull()
            Me(Me.tableHoldingTable.InvestorDisplayColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the InvestorDescriptor getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsInvestorDescriptorNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.InvestorDescriptorColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetInvestorDescriptorNull()
            Me(Me.tableHoldingTable.InvestorDescriptorColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Use before reading AssetQty. A DBNull value makes the getter throw.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsAssetQtyNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.AssetQtyColumn)
        End Function

        ''' <summary>
        ''' Clears AssetQty to DBNull, which is written as a missing element in XML output.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetAssetQtyNull()
            Me(Me.tableHoldingTable.AssetQtyColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the BlockQty getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsBlockQtyNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.BlockQtyColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetBlockQtyNull()
            Me(Me.tableHoldingTable.BlockQtyColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the ClassQty getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsClassQtyNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.ClassQtyColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetClassQtyNull()
            Me(Me.tableHoldingTable.ClassQtyColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the Fullqty getter; the name keeps the lowercase q.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsFullqtyNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.FullqtyColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetFullqtyNull()
            Me(Me.tableHoldingTable.FullqtyColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the AssetCostAvg getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsAssetCostAvgNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.AssetCostAvgColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetAssetCostAvgNull()
            Me(Me.tableHoldingTable.AssetCostAvgColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the BlockCostAvg getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsBlockCostAvgNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.BlockCostAvgColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetBlockCostAvgNull()
            Me(Me.tableHoldingTable.BlockCostAvgColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the ClassCostAvg getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsClassCostAvgNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.ClassCostAvgColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetClassCostAvgNull()
            Me(Me.tableHoldingTable.ClassCostAvgColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the FullCostAvg getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsFullCostAvgNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.FullCostAvgColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetFullCostAvgNull()
            Me(Me.tableHoldingTable.FullCostAvgColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the AssetMarketAvg getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsAssetMarketAvgNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.AssetMarketAvgColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetAssetMarketAvgNull()
            Me(Me.tableHoldingTable.AssetMarketAvgColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the BlockMarketAvg getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsBlockMarketAvgNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.BlockMarketAvgColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetBlockMarketAvgNull()
            Me(Me.tableHoldingTable.BlockMarketAvgColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the ClassMarketAvg getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsClassMarketAvgNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.ClassMarketAvgColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetClassMarketAvgNull()
            Me(Me.tableHoldingTable.ClassMarketAvgColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the FullMarketAvg getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsFullMarketAvgNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.FullMarketAvgColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetFullMarketAvgNull()
            Me(Me.tableHoldingTable.FullMarketAvgColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the AssetCost getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsAssetCostNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.AssetCostColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetAssetCostNull()
            Me(Me.tableHoldingTable.AssetCostColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the BlockCost getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsBlockCostNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.BlockCostColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetBlockCostNull()
            Me(Me.tableHoldingTable.BlockCostColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the ClassCost getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsClassCostNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.ClassCostColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetClassCostNull()
            Me(Me.tableHoldingTable.ClassCostColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the FullCost getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsFullCostNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.FullCostColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetFullCostNull()
            Me(Me.tableHoldingTable.FullCostColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the AssetMarket getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsAssetMarketNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.AssetMarketColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetAssetMarketNull()
            Me(Me.tableHoldingTable.AssetMarketColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the BlockMarket getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsBlockMarketNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.BlockMarketColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetBlockMarketNull()
            Me(Me.tableHoldingTable.BlockMarketColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the ClassMarket getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsClassMarketNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.ClassMarketColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetClassMarketNull()
            Me(Me.tableHoldingTable.ClassMarketColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the FullMarket getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsFullMarketNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.FullMarketColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetFullMarketNull()
            Me(Me.tableHoldingTable.FullMarketColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the AssetPctInvestorTotal getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsAssetPctInvestorTotalNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.AssetPctInvestorTotalColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetAssetPctInvestorTotalNull()
            Me(Me.tableHoldingTable.AssetPctInvestorTotalColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the BlockPctInvestorTotal getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsBlockPctInvestorTotalNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.BlockPctInvestorTotalColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetBlockPctInvestorTotalNull()
            Me(Me.tableHoldingTable.BlockPctInvestorTotalColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the ClassPctInvestorTotal getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsClassPctInvestorTotalNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.ClassPctInvestorTotalColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetClassPctInvestorTotalNull()
            Me(Me.tableHoldingTable.ClassPctInvestorTotalColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the FullPctInvestorTotal getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsFullPctInvestorTotalNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.FullPctInvestorTotalColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetFullPctInvestorTotalNull()
            Me(Me.tableHoldingTable.FullPctInvestorTotalColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the AssetPctOwnership getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsAssetPctOwnershipNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.AssetPctOwnershipColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetAssetPctOwnershipNull()
            Me(Me.tableHoldingTable.AssetPctOwnershipColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the BlockPctOwnership getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsBlockPctOwnershipNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.BlockPctOwnershipColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetBlockPctOwnershipNull()
            Me(Me.tableHoldingTable.BlockPctOwnershipColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the ClassPctOwnership getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsClassPctOwnershipNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.ClassPctOwnershipColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetClassPctOwnershipNull()
            Me(Me.tableHoldingTable.ClassPctOwnershipColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the FullPctOwnership getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsFullPctOwnershipNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.FullPctOwnershipColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetFullPctOwnershipNull()
            Me(Me.tableHoldingTable.FullPctOwnershipColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the AssetInvestorCost getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsAssetInvestorCostNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.AssetInvestorCostColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetAssetInvestorCostNull()
            Me(Me.tableHoldingTable.AssetInvestorCostColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the BlockInvestorCost getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsBlockInvestorCostNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.BlockInvestorCostColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetBlockInvestorCostNull()
            Me(Me.tableHoldingTable.BlockInvestorCostColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the ClassInvestorCost getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsClassInvestorCostNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.ClassInvestorCostColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetClassInvestorCostNull()
            Me(Me.tableHoldingTable.ClassInvestorCostColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the FullInvestorCost getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsFullInvestorCostNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.FullInvestorCostColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetFullInvestorCostNull()
            Me(Me.tableHoldingTable.FullInvestorCostColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the AssetInvestorMarket getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsAssetInvestorMarketNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.AssetInvestorMarketColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetAssetInvestorMarketNull()
            Me(Me.tableHoldingTable.AssetInvestorMarketColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the BlockInvestorMarket getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsBlockInvestorMarketNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.BlockInvestorMarketColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetBlockInvestorMarketNull()
            Me(Me.tableHoldingTable.BlockInvestorMarketColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the ClassInvestorMarket getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsClassInvestorMarketNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.ClassInvestorMarketColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetClassInvestorMarketNull()
            Me(Me.tableHoldingTable.ClassInvestorMarketColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guard for the FullInvestorMarket getter, the last column of the row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsFullInvestorMarketNull() As Boolean
            Return Me.IsNull(Me.tableHoldingTable.FullInvestorMarketColumn)
        End Function

        ''' <summary>
        ''' Clears the last column. Like the other SetXNull methods, it raises the row events while
        ''' the row is attached.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetFullInvestorMarketNull()
            Me(Me.tableHoldingTable.FullInvestorMarketColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class HoldingTableRowChangeEvent
        Inherits Global.System.EventArgs

        ''' <summary>
        ''' The row the event is about, as the table passed it.
        ''' </summary>
        Private eventRow As HoldingTableRow

        ''' <summary>
        ''' The base action copied unchanged. AcceptChanges on a row arrives as Commit, and
        ''' RejectChanges as Rollback.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction

        ''' <summary>
        ''' Public, so code outside the table can also build these arguments from its own row and
        ''' action.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As HoldingTableRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            ' Holds the row as passed, not a copy, so handlers see and change the live row.
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        ''' <summary>
        ''' Gives handlers the typed row, so they can use its properties without casting e.Row
        ''' themselves.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As HoldingTableRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                ' The DataRowAction from the base event, such as Add, Change or Delete.
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
