'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DepreciationScheduleSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class DepreciationScheduleSet
    Inherits Global.System.Data.DataSet
    
    Private tablePhysicalAsset As PhysicalAssetDataTable
    
    Private tableDepreciationItem As DepreciationItemDataTable
    
    Private relationPhysicalAsset_DepreciationItem As Global.System.Data.DataRelation
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("PhysicalAsset")) Is Nothing) Then
                MyBase.Tables.Add(New PhysicalAssetDataTable(ds.Tables("PhysicalAsset")))
            End If
            If (Not (ds.Tables("DepreciationItem")) Is Nothing) Then
                MyBase.Tables.Add(New DepreciationItemDataTable(ds.Tables("DepreciationItem")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property PhysicalAsset() As PhysicalAssetDataTable
        Get
            Return Me.tablePhysicalAsset
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DepreciationItem() As DepreciationItemDataTable
        Get
            Return Me.tableDepreciationItem
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DepreciationScheduleSet = CType(MyBase.Clone,DepreciationScheduleSet)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("PhysicalAsset")) Is Nothing) Then
                MyBase.Tables.Add(New PhysicalAssetDataTable(ds.Tables("PhysicalAsset")))
            End If
            If (Not (ds.Tables("DepreciationItem")) Is Nothing) Then
                MyBase.Tables.Add(New DepreciationItemDataTable(ds.Tables("DepreciationItem")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tablePhysicalAsset = CType(MyBase.Tables("PhysicalAsset"),PhysicalAssetDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePhysicalAsset) Is Nothing) Then
                Me.tablePhysicalAsset.InitVars
            End If
        End If
        Me.tableDepreciationItem = CType(MyBase.Tables("DepreciationItem"),DepreciationItemDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDepreciationItem) Is Nothing) Then
                Me.tableDepreciationItem.InitVars
            End If
        End If
        Me.relationPhysicalAsset_DepreciationItem = Me.Relations("PhysicalAsset_DepreciationItem")
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DepreciationScheduleSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DepreciationScheduleSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablePhysicalAsset = New PhysicalAssetDataTable()
        MyBase.Tables.Add(Me.tablePhysicalAsset)
        Me.tableDepreciationItem = New DepreciationItemDataTable()
        MyBase.Tables.Add(Me.tableDepreciationItem)
        Me.relationPhysicalAsset_DepreciationItem = New Global.System.Data.DataRelation("PhysicalAsset_DepreciationItem", New Global.System.Data.DataColumn() {Me.tablePhysicalAsset.idColumn}, New Global.System.Data.DataColumn() {Me.tableDepreciationItem.parentassetidColumn}, false)
        Me.Relations.Add(Me.relationPhysicalAsset_DepreciationItem)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializePhysicalAsset() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDepreciationItem() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As DepreciationScheduleSet = New DepreciationScheduleSet()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    
    Public Delegate Sub PhysicalAssetRowChangeEventHandler(ByVal sender As Object, ByVal e As PhysicalAssetRowChangeEvent)
    
    Public Delegate Sub DepreciationItemRowChangeEventHandler(ByVal sender As Object, ByVal e As DepreciationItemRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class PhysicalAssetDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnid As Global.System.Data.DataColumn
        
        Private columnshortname As Global.System.Data.DataColumn
        
        Private columndateofacq As Global.System.Data.DataColumn
        
        Private columnoriginalcost As Global.System.Data.DataColumn
        
        Private columnwrittendownvalue As Global.System.Data.DataColumn
        
        Private columnaccdep As Global.System.Data.DataColumn
        
        Private columntypestring As Global.System.Data.DataColumn
        
        Private columntypenumber As Global.System.Data.DataColumn
        
        Private columnsubid As Global.System.Data.DataColumn
        
        Private columnsubshortname As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "PhysicalAsset"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property shortnameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnshortname
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property dateofacqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndateofacq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property originalcostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnoriginalcost
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property writtendownvalueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnwrittendownvalue
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property accdepColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnaccdep
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property typestringColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntypestring
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property typenumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntypenumber
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property subidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsubid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property subshortnameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsubshortname
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As PhysicalAssetRow
            Get
                Return CType(Me.Rows(index),PhysicalAssetRow)
            End Get
        End Property
        
        Public Event PhysicalAssetRowChanging As PhysicalAssetRowChangeEventHandler
        
        Public Event PhysicalAssetRowChanged As PhysicalAssetRowChangeEventHandler
        
        Public Event PhysicalAssetRowDeleting As PhysicalAssetRowChangeEventHandler
        
        Public Event PhysicalAssetRowDeleted As PhysicalAssetRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddPhysicalAssetRow(ByVal row As PhysicalAssetRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddPhysicalAssetRow(ByVal id As String, ByVal shortname As String, ByVal dateofacq As String, ByVal originalcost As String, ByVal writtendownvalue As String, ByVal accdep As String, ByVal typestring As String, ByVal typenumber As String, ByVal subid As String, ByVal subshortname As String) As PhysicalAssetRow
            Dim rowPhysicalAssetRow As PhysicalAssetRow = CType(Me.NewRow,PhysicalAssetRow)
            rowPhysicalAssetRow.ItemArray = New Object() {id, shortname, dateofacq, originalcost, writtendownvalue, accdep, typestring, typenumber, subid, subshortname}
            Me.Rows.Add(rowPhysicalAssetRow)
            Return rowPhysicalAssetRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As PhysicalAssetDataTable = CType(MyBase.Clone,PhysicalAssetDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PhysicalAssetDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid = MyBase.Columns("id")
            Me.columnshortname = MyBase.Columns("shortname")
            Me.columndateofacq = MyBase.Columns("dateofacq")
            Me.columnoriginalcost = MyBase.Columns("originalcost")
            Me.columnwrittendownvalue = MyBase.Columns("writtendownvalue")
            Me.columnaccdep = MyBase.Columns("accdep")
            Me.columntypestring = MyBase.Columns("typestring")
            Me.columntypenumber = MyBase.Columns("typenumber")
            Me.columnsubid = MyBase.Columns("subid")
            Me.columnsubshortname = MyBase.Columns("subshortname")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnid = New Global.System.Data.DataColumn("id", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid)
            Me.columnshortname = New Global.System.Data.DataColumn("shortname", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnshortname)
            Me.columndateofacq = New Global.System.Data.DataColumn("dateofacq", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndateofacq)
            Me.columnoriginalcost = New Global.System.Data.DataColumn("originalcost", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnoriginalcost)
            Me.columnwrittendownvalue = New Global.System.Data.DataColumn("writtendownvalue", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnwrittendownvalue)
            Me.columnaccdep = New Global.System.Data.DataColumn("accdep", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaccdep)
            Me.columntypestring = New Global.System.Data.DataColumn("typestring", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntypestring)
            Me.columntypenumber = New Global.System.Data.DataColumn("typenumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntypenumber)
            Me.columnsubid = New Global.System.Data.DataColumn("subid", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsubid)
            Me.columnsubshortname = New Global.System.Data.DataColumn("subshortname", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsubshortname)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewPhysicalAssetRow() As PhysicalAssetRow
            Return CType(Me.NewRow,PhysicalAssetRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PhysicalAssetRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PhysicalAssetRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent PhysicalAssetRowChanged(Me, New PhysicalAssetRowChangeEvent(CType(e.Row,PhysicalAssetRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent PhysicalAssetRowChanging(Me, New PhysicalAssetRowChangeEvent(CType(e.Row,PhysicalAssetRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent PhysicalAssetRowDeleted(Me, New PhysicalAssetRowChangeEvent(CType(e.Row,PhysicalAssetRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent PhysicalAssetRowDeleting(Me, New PhysicalAssetRowChangeEvent(CType(e.Row,PhysicalAssetRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovePhysicalAssetRow(ByVal row As PhysicalAssetRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DepreciationScheduleSet = New DepreciationScheduleSet()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "PhysicalAssetDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class DepreciationItemDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnid As Global.System.Data.DataColumn
        
        Private columndescription As Global.System.Data.DataColumn
        
        Private columndateofacq As Global.System.Data.DataColumn
        
        Private columncost As Global.System.Data.DataColumn
        
        Private columneffectivelife As Global.System.Data.DataColumn
        
        Private columndepmethod As Global.System.Data.DataColumn
        
        Private columnaccdep As Global.System.Data.DataColumn
        
        Private columnowdv As Global.System.Data.DataColumn
        
        Private columnthrutodate As Global.System.Data.DataColumn
        
        Private columncwdv As Global.System.Data.DataColumn
        
        Private columnpercentage As Global.System.Data.DataColumn
        
        Private columnparentassetid As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "DepreciationItem"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property descriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndescription
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property dateofacqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndateofacq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property costColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncost
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property effectivelifeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columneffectivelife
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property depmethodColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndepmethod
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property accdepColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnaccdep
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property owdvColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnowdv
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property thrutodateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnthrutodate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property cwdvColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncwdv
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property percentageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpercentage
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property parentassetidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnparentassetid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As DepreciationItemRow
            Get
                Return CType(Me.Rows(index),DepreciationItemRow)
            End Get
        End Property
        
        Public Event DepreciationItemRowChanging As DepreciationItemRowChangeEventHandler
        
        Public Event DepreciationItemRowChanged As DepreciationItemRowChangeEventHandler
        
        Public Event DepreciationItemRowDeleting As DepreciationItemRowChangeEventHandler
        
        Public Event DepreciationItemRowDeleted As DepreciationItemRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddDepreciationItemRow(ByVal row As DepreciationItemRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddDepreciationItemRow(ByVal id As String, ByVal description As String, ByVal dateofacq As String, ByVal cost As String, ByVal effectivelife As String, ByVal depmethod As String, ByVal accdep As String, ByVal owdv As String, ByVal thrutodate As String, ByVal cwdv As String, ByVal percentage As String, ByVal parentPhysicalAssetRowByPhysicalAsset_DepreciationItem As PhysicalAssetRow) As DepreciationItemRow
            Dim rowDepreciationItemRow As DepreciationItemRow = CType(Me.NewRow,DepreciationItemRow)
            rowDepreciationItemRow.ItemArray = New Object() {id, description, dateofacq, cost, effectivelife, depmethod, accdep, owdv, thrutodate, cwdv, percentage, parentPhysicalAssetRowByPhysicalAsset_DepreciationItem(0)}
            Me.Rows.Add(rowDepreciationItemRow)
            Return rowDepreciationItemRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DepreciationItemDataTable = CType(MyBase.Clone,DepreciationItemDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DepreciationItemDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid = MyBase.Columns("id")
            Me.columndescription = MyBase.Columns("description")
            Me.columndateofacq = MyBase.Columns("dateofacq")
            Me.columncost = MyBase.Columns("cost")
            Me.columneffectivelife = MyBase.Columns("effectivelife")
            Me.columndepmethod = MyBase.Columns("depmethod")
            Me.columnaccdep = MyBase.Columns("accdep")
            Me.columnowdv = MyBase.Columns("owdv")
            Me.columnthrutodate = MyBase.Columns("thrutodate")
            Me.columncwdv = MyBase.Columns("cwdv")
            Me.columnpercentage = MyBase.Columns("percentage")
            Me.columnparentassetid = MyBase.Columns("parentassetid")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnid = New Global.System.Data.DataColumn("id", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid)
            Me.columndescription = New Global.System.Data.DataColumn("description", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndescription)
            Me.columndateofacq = New Global.System.Data.DataColumn("dateofacq", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndateofacq)
            Me.columncost = New Global.System.Data.DataColumn("cost", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncost)
            Me.columneffectivelife = New Global.System.Data.DataColumn("effectivelife", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columneffectivelife)
            Me.columndepmethod = New Global.System.Data.DataColumn("depmethod", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndepmethod)
            Me.columnaccdep = New Global.System.Data.DataColumn("accdep", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaccdep)
            Me.columnowdv = New Global.System.Data.DataColumn("owdv", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnowdv)
            Me.columnthrutodate = New Global.System.Data.DataColumn("thrutodate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnthrutodate)
            Me.columncwdv = New Global.System.Data.DataColumn("cwdv", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncwdv)
            Me.columnpercentage = New Global.System.Data.DataColumn("percentage", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpercentage)
            Me.columnparentassetid = New Global.System.Data.DataColumn("parentassetid", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnparentassetid)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewDepreciationItemRow() As DepreciationItemRow
            Return CType(Me.NewRow,DepreciationItemRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DepreciationItemRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DepreciationItemRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent DepreciationItemRowChanged(Me, New DepreciationItemRowChangeEvent(CType(e.Row,DepreciationItemRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent DepreciationItemRowChanging(Me, New DepreciationItemRowChangeEvent(CType(e.Row,DepreciationItemRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent DepreciationItemRowDeleted(Me, New DepreciationItemRowChangeEvent(CType(e.Row,DepreciationItemRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent DepreciationItemRowDeleting(Me, New DepreciationItemRowChangeEvent(CType(e.Row,DepreciationItemRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveDepreciationItemRow(ByVal row As DepreciationItemRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DepreciationScheduleSet = New DepreciationScheduleSet()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "DepreciationItemDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class PhysicalAssetRow
        Inherits Global.System.Data.DataRow
        
        Private tablePhysicalAsset As PhysicalAssetDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablePhysicalAsset = CType(Me.Table,PhysicalAssetDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id() As String
            Get
                Try 
                    Return CType(Me(Me.tablePhysicalAsset.idColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'id' in table 'PhysicalAsset' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePhysicalAsset.idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property shortname() As String
            Get
                Try 
                    Return CType(Me(Me.tablePhysicalAsset.shortnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'shortname' in table 'PhysicalAsset' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePhysicalAsset.shortnameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property dateofacq() As String
            Get
                Try 
                    Return CType(Me(Me.tablePhysicalAsset.dateofacqColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dateofacq' in table 'PhysicalAsset' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePhysicalAsset.dateofacqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property originalcost() As String
            Get
                Try 
                    Return CType(Me(Me.tablePhysicalAsset.originalcostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'originalcost' in table 'PhysicalAsset' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePhysicalAsset.originalcostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property writtendownvalue() As String
            Get
                Try 
                    Return CType(Me(Me.tablePhysicalAsset.writtendownvalueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'writtendownvalue' in table 'PhysicalAsset' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePhysicalAsset.writtendownvalueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property accdep() As String
            Get
                Try 
                    Return CType(Me(Me.tablePhysicalAsset.accdepColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'accdep' in table 'PhysicalAsset' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePhysicalAsset.accdepColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property typestring() As String
            Get
                Try 
                    Return CType(Me(Me.tablePhysicalAsset.typestringColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'typestring' in table 'PhysicalAsset' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePhysicalAsset.typestringColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property typenumber() As String
            Get
                Try 
                    Return CType(Me(Me.tablePhysicalAsset.typenumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'typenumber' in table 'PhysicalAsset' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePhysicalAsset.typenumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property subid() As String
            Get
                Try 
                    Return CType(Me(Me.tablePhysicalAsset.subidColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'subid' in table 'PhysicalAsset' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePhysicalAsset.subidColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property subshortname() As String
            Get
                Try 
                    Return CType(Me(Me.tablePhysicalAsset.subshortnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'subshortname' in table 'PhysicalAsset' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePhysicalAsset.subshortnameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidNull() As Boolean
            Return Me.IsNull(Me.tablePhysicalAsset.idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidNull()
            Me(Me.tablePhysicalAsset.idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsshortnameNull() As Boolean
            Return Me.IsNull(Me.tablePhysicalAsset.shortnameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetshortnameNull()
            Me(Me.tablePhysicalAsset.shortnameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdateofacqNull() As Boolean
            Return Me.IsNull(Me.tablePhysicalAsset.dateofacqColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdateofacqNull()
            Me(Me.tablePhysicalAsset.dateofacqColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsoriginalcostNull() As Boolean
            Return Me.IsNull(Me.tablePhysicalAsset.originalcostColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetoriginalcostNull()
            Me(Me.tablePhysicalAsset.originalcostColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IswrittendownvalueNull() As Boolean
            Return Me.IsNull(Me.tablePhysicalAsset.writtendownvalueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetwrittendownvalueNull()
            Me(Me.tablePhysicalAsset.writtendownvalueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsaccdepNull() As Boolean
            Return Me.IsNull(Me.tablePhysicalAsset.accdepColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetaccdepNull()
            Me(Me.tablePhysicalAsset.accdepColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstypestringNull() As Boolean
            Return Me.IsNull(Me.tablePhysicalAsset.typestringColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettypestringNull()
            Me(Me.tablePhysicalAsset.typestringColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstypenumberNull() As Boolean
            Return Me.IsNull(Me.tablePhysicalAsset.typenumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettypenumberNull()
            Me(Me.tablePhysicalAsset.typenumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IssubidNull() As Boolean
            Return Me.IsNull(Me.tablePhysicalAsset.subidColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetsubidNull()
            Me(Me.tablePhysicalAsset.subidColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IssubshortnameNull() As Boolean
            Return Me.IsNull(Me.tablePhysicalAsset.subshortnameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetsubshortnameNull()
            Me(Me.tablePhysicalAsset.subshortnameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetDepreciationItemRows() As DepreciationItemRow()
            Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("PhysicalAsset_DepreciationItem")),DepreciationItemRow())
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class DepreciationItemRow
        Inherits Global.System.Data.DataRow
        
        Private tableDepreciationItem As DepreciationItemDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDepreciationItem = CType(Me.Table,DepreciationItemDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id() As String
            Get
                Try 
                    Return CType(Me(Me.tableDepreciationItem.idColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'id' in table 'DepreciationItem' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDepreciationItem.idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property description() As String
            Get
                Try 
                    Return CType(Me(Me.tableDepreciationItem.descriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'description' in table 'DepreciationItem' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDepreciationItem.descriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property dateofacq() As String
            Get
                Try 
                    Return CType(Me(Me.tableDepreciationItem.dateofacqColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dateofacq' in table 'DepreciationItem' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDepreciationItem.dateofacqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cost() As String
            Get
                Try 
                    Return CType(Me(Me.tableDepreciationItem.costColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cost' in table 'DepreciationItem' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDepreciationItem.costColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property effectivelife() As String
            Get
                Try 
                    Return CType(Me(Me.tableDepreciationItem.effectivelifeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'effectivelife' in table 'DepreciationItem' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDepreciationItem.effectivelifeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property depmethod() As String
            Get
                Try 
                    Return CType(Me(Me.tableDepreciationItem.depmethodColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'depmethod' in table 'DepreciationItem' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDepreciationItem.depmethodColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property accdep() As String
            Get
                Try 
                    Return CType(Me(Me.tableDepreciationItem.accdepColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'accdep' in table 'DepreciationItem' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDepreciationItem.accdepColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property owdv() As String
            Get
                Try 
                    Return CType(Me(Me.tableDepreciationItem.owdvColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'owdv' in table 'DepreciationItem' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDepreciationItem.owdvColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property thrutodate() As String
            Get
                Try 
                    Return CType(Me(Me.tableDepreciationItem.thrutodateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'thrutodate' in table 'DepreciationItem' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDepreciationItem.thrutodateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cwdv() As String
            Get
                Try 
                    Return CType(Me(Me.tableDepreciationItem.cwdvColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cwdv' in table 'DepreciationItem' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDepreciationItem.cwdvColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property percentage() As String
            Get
                Try 
                    Return CType(Me(Me.tableDepreciationItem.percentageColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'percentage' in table 'DepreciationItem' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDepreciationItem.percentageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property parentassetid() As String
            Get
                Try 
                    Return CType(Me(Me.tableDepreciationItem.parentassetidColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'parentassetid' in table 'DepreciationItem' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDepreciationItem.parentassetidColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PhysicalAssetRow() As PhysicalAssetRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("PhysicalAsset_DepreciationItem")),PhysicalAssetRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("PhysicalAsset_DepreciationItem"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidNull() As Boolean
            Return Me.IsNull(Me.tableDepreciationItem.idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidNull()
            Me(Me.tableDepreciationItem.idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdescriptionNull() As Boolean
            Return Me.IsNull(Me.tableDepreciationItem.descriptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdescriptionNull()
            Me(Me.tableDepreciationItem.descriptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdateofacqNull() As Boolean
            Return Me.IsNull(Me.tableDepreciationItem.dateofacqColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdateofacqNull()
            Me(Me.tableDepreciationItem.dateofacqColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscostNull() As Boolean
            Return Me.IsNull(Me.tableDepreciationItem.costColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcostNull()
            Me(Me.tableDepreciationItem.costColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IseffectivelifeNull() As Boolean
            Return Me.IsNull(Me.tableDepreciationItem.effectivelifeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SeteffectivelifeNull()
            Me(Me.tableDepreciationItem.effectivelifeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdepmethodNull() As Boolean
            Return Me.IsNull(Me.tableDepreciationItem.depmethodColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdepmethodNull()
            Me(Me.tableDepreciationItem.depmethodColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsaccdepNull() As Boolean
            Return Me.IsNull(Me.tableDepreciationItem.accdepColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetaccdepNull()
            Me(Me.tableDepreciationItem.accdepColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsowdvNull() As Boolean
            Return Me.IsNull(Me.tableDepreciationItem.owdvColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetowdvNull()
            Me(Me.tableDepreciationItem.owdvColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsthrutodateNull() As Boolean
            Return Me.IsNull(Me.tableDepreciationItem.thrutodateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetthrutodateNull()
            Me(Me.tableDepreciationItem.thrutodateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscwdvNull() As Boolean
            Return Me.IsNull(Me.tableDepreciationItem.cwdvColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcwdvNull()
            Me(Me.tableDepreciationItem.cwdvColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IspercentageNull() As Boolean
            Return Me.IsNull(Me.tableDepreciationItem.percentageColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetpercentageNull()
            Me(Me.tableDepreciationItem.percentageColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsparentassetidNull() As Boolean
            Return Me.IsNull(Me.tableDepreciationItem.parentassetidColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetparentassetidNull()
            Me(Me.tableDepreciationItem.parentassetidColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class PhysicalAssetRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As PhysicalAssetRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As PhysicalAssetRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As PhysicalAssetRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class DepreciationItemRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As DepreciationItemRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As DepreciationItemRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As DepreciationItemRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
