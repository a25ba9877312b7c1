'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("AssetMovementSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class AssetMovementSet
    Inherits Global.System.Data.DataSet
    
    Private tableAssetTable As AssetTableDataTable
    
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
            If (Not (ds.Tables("AssetTable")) Is Nothing) Then
                MyBase.Tables.Add(New AssetTableDataTable(ds.Tables("AssetTable")))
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
    Public ReadOnly Property AssetTable() As AssetTableDataTable
        Get
            Return Me.tableAssetTable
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
        Dim cln As AssetMovementSet = CType(MyBase.Clone,AssetMovementSet)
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
            If (Not (ds.Tables("AssetTable")) Is Nothing) Then
                MyBase.Tables.Add(New AssetTableDataTable(ds.Tables("AssetTable")))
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
        Me.tableAssetTable = CType(MyBase.Tables("AssetTable"),AssetTableDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAssetTable) Is Nothing) Then
                Me.tableAssetTable.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "AssetMovementSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/AssetMovementSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableAssetTable = New AssetTableDataTable()
        MyBase.Tables.Add(Me.tableAssetTable)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeAssetTable() As Boolean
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
        Dim ds As AssetMovementSet = New AssetMovementSet()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    
    Public Delegate Sub AssetTableRowChangeEventHandler(ByVal sender As Object, ByVal e As AssetTableRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class AssetTableDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnAssetName As Global.System.Data.DataColumn
        
        Private columnAssetCode As Global.System.Data.DataColumn
        
        Private columnAssetClassNumber As Global.System.Data.DataColumn
        
        Private columnAssetClassName As Global.System.Data.DataColumn
        
        Private columnDescriptor As Global.System.Data.DataColumn
        
        Private columnOpeningBalanceAssetQty As Global.System.Data.DataColumn
        
        Private columnOpeningBalanceBlockQty As Global.System.Data.DataColumn
        
        Private columnOpeningBalanceClassQty As Global.System.Data.DataColumn
        
        Private columnOpeningBalanceFullQty As Global.System.Data.DataColumn
        
        Private columnOpeningBalanceAssetCost As Global.System.Data.DataColumn
        
        Private columnOpeningBalanceBlockCost As Global.System.Data.DataColumn
        
        Private columnOpeningBalanceClassCost As Global.System.Data.DataColumn
        
        Private columnOpeningBalanceFullCost As Global.System.Data.DataColumn
        
        Private columnAdditionsAssetQty As Global.System.Data.DataColumn
        
        Private columnAdditionsBlockQty As Global.System.Data.DataColumn
        
        Private columnAdditionsClassQty As Global.System.Data.DataColumn
        
        Private columnAdditionsFullQty As Global.System.Data.DataColumn
        
        Private columnAdditionsAssetCost As Global.System.Data.DataColumn
        
        Private columnAdditionsBlockCost As Global.System.Data.DataColumn
        
        Private columnAdditionsClassCost As Global.System.Data.DataColumn
        
        Private columnAdditionsFullCost As Global.System.Data.DataColumn
        
        Private columnSalesAssetQty As Global.System.Data.DataColumn
        
        Private columnSalesBlockQty As Global.System.Data.DataColumn
        
        Private columnSalesClassQty As Global.System.Data.DataColumn
        
        Private columnSalesFullQty As Global.System.Data.DataColumn
        
        Private columnSalesAssetCost As Global.System.Data.DataColumn
        
        Private columnSalesBlockCost As Global.System.Data.DataColumn
        
        Private columnSalesClassCost As Global.System.Data.DataColumn
        
        Private columnSalesFullCost As Global.System.Data.DataColumn
        
        Private columnSalesAssetProfit As Global.System.Data.DataColumn
        
        Private columnSalesBlockProfit As Global.System.Data.DataColumn
        
        Private columnSalesClassProfit As Global.System.Data.DataColumn
        
        Private columnSalesFullProfit As Global.System.Data.DataColumn
        
        Private columnClosingBalanceAssetQty As Global.System.Data.DataColumn
        
        Private columnClosingBalanceBlockQty As Global.System.Data.DataColumn
        
        Private columnClosingBalanceClassQty As Global.System.Data.DataColumn
        
        Private columnClosingBalanceFullQty As Global.System.Data.DataColumn
        
        Private columnClosingBalanceAssetCost As Global.System.Data.DataColumn
        
        Private columnClosingBalanceBlockCost As Global.System.Data.DataColumn
        
        Private columnClosingBalanceClassCost As Global.System.Data.DataColumn
        
        Private columnClosingBalanceFullCost As Global.System.Data.DataColumn
        
        Private columnClosingBalanceAssetMarket As Global.System.Data.DataColumn
        
        Private columnClosingBalanceBlockMarket As Global.System.Data.DataColumn
        
        Private columnClosingBalanceClassMarket As Global.System.Data.DataColumn
        
        Private columnClosingBalanceFullMarket As Global.System.Data.DataColumn
        
        Private columnAssetBlockGrp As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "AssetTable"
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
        Public ReadOnly Property AssetNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AssetCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetCode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AssetClassNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetClassNumber
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AssetClassNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetClassName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DescriptorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescriptor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OpeningBalanceAssetQtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOpeningBalanceAssetQty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OpeningBalanceBlockQtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOpeningBalanceBlockQty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OpeningBalanceClassQtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOpeningBalanceClassQty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OpeningBalanceFullQtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOpeningBalanceFullQty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OpeningBalanceAssetCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOpeningBalanceAssetCost
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OpeningBalanceBlockCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOpeningBalanceBlockCost
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OpeningBalanceClassCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOpeningBalanceClassCost
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OpeningBalanceFullCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOpeningBalanceFullCost
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AdditionsAssetQtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdditionsAssetQty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AdditionsBlockQtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdditionsBlockQty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AdditionsClassQtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdditionsClassQty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AdditionsFullQtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdditionsFullQty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AdditionsAssetCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdditionsAssetCost
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AdditionsBlockCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdditionsBlockCost
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AdditionsClassCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdditionsClassCost
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AdditionsFullCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdditionsFullCost
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SalesAssetQtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSalesAssetQty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SalesBlockQtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSalesBlockQty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SalesClassQtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSalesClassQty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SalesFullQtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSalesFullQty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SalesAssetCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSalesAssetCost
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SalesBlockCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSalesBlockCost
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SalesClassCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSalesClassCost
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SalesFullCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSalesFullCost
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SalesAssetProfitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSalesAssetProfit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SalesBlockProfitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSalesBlockProfit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SalesClassProfitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSalesClassProfit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SalesFullProfitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSalesFullProfit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClosingBalanceAssetQtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClosingBalanceAssetQty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClosingBalanceBlockQtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClosingBalanceBlockQty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClosingBalanceClassQtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClosingBalanceClassQty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClosingBalanceFullQtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClosingBalanceFullQty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClosingBalanceAssetCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClosingBalanceAssetCost
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClosingBalanceBlockCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClosingBalanceBlockCost
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClosingBalanceClassCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClosingBalanceClassCost
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClosingBalanceFullCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClosingBalanceFullCost
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClosingBalanceAssetMarketColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClosingBalanceAssetMarket
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClosingBalanceBlockMarketColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClosingBalanceBlockMarket
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClosingBalanceClassMarketColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClosingBalanceClassMarket
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClosingBalanceFullMarketColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClosingBalanceFullMarket
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AssetBlockGrpColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetBlockGrp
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
        Default Public ReadOnly Property Item(ByVal index As Integer) As AssetTableRow
            Get
                Return CType(Me.Rows(index),AssetTableRow)
            End Get
        End Property
        
        Public Event AssetTableRowChanging As AssetTableRowChangeEventHandler
        
        Public Event AssetTableRowChanged As AssetTableRowChangeEventHandler
        
        Public Event AssetTableRowDeleting As AssetTableRowChangeEventHandler
        
        Public Event AssetTableRowDeleted As AssetTableRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddAssetTableRow(ByVal row As AssetTableRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddAssetTableRow(ByVal AssetName As String, ByVal AssetCode As String, ByVal AssetClassNumber As String, ByVal AssetClassName As String, ByVal Descriptor As String, ByVal OpeningBalanceAssetQty As String, ByVal OpeningBalanceBlockQty As String, ByVal OpeningBalanceClassQty As String, ByVal OpeningBalanceFullQty As String, ByVal OpeningBalanceAssetCost As String, ByVal OpeningBalanceBlockCost As String, ByVal OpeningBalanceClassCost As String, ByVal OpeningBalanceFullCost As String, ByVal AdditionsAssetQty As String, ByVal AdditionsBlockQty As String, ByVal AdditionsClassQty As String, ByVal AdditionsFullQty As String, ByVal AdditionsAssetCost As String, ByVal AdditionsBlockCost As String, ByVal AdditionsClassCost As String, ByVal AdditionsFullCost As String, ByVal SalesAssetQty As String, ByVal SalesBlockQty As String, ByVal SalesClassQty As String, ByVal SalesFullQty As String, ByVal SalesAssetCost As String, ByVal SalesBlockCost As String, ByVal SalesClassCost As String, ByVal SalesFullCost As String, ByVal SalesAssetProfit As String, ByVal SalesBlockProfit As String, ByVal SalesClassProfit As String, ByVal SalesFullProfit As String, ByVal ClosingBalanceAssetQty As String, ByVal ClosingBalanceBlockQty As String, ByVal ClosingBalanceClassQty As String, ByVal ClosingBalanceFullQty As String, ByVal ClosingBalanceAssetCost As String, ByVal ClosingBalanceBlockCost As String, ByVal ClosingBalanceClassCost As String, ByVal ClosingBalanceFullCost As String, ByVal ClosingBalanceAssetMarket As String, ByVal ClosingBalanceBlockMarket As String, ByVal ClosingBalanceClassMarket As String, ByVal ClosingBalanceFullMarket As String, ByVal AssetBlockGrp As String) As AssetTableRow
            Dim rowAssetTableRow As AssetTableRow = CType(Me.NewRow,AssetTableRow)
            Dim columnValuesArray() As Object = New Object() {AssetName, AssetCode, AssetClassNumber, AssetClassName, Descriptor, OpeningBalanceAssetQty, OpeningBalanceBlockQty, OpeningBalanceClassQty, OpeningBalanceFullQty, OpeningBalanceAssetCost, OpeningBalanceBlockCost, OpeningBalanceClassCost, OpeningBalanceFullCost, AdditionsAssetQty, AdditionsBlockQty, AdditionsClassQty, AdditionsFullQty, AdditionsAssetCost, AdditionsBlockCost, AdditionsClassCost, AdditionsFullCost, SalesAssetQty, SalesBlockQty, SalesClassQty, SalesFullQty, SalesAssetCost, SalesBlockCost, SalesClassCost, SalesFullCost, SalesAssetProfit, SalesBlockProfit, SalesClassProfit, SalesFullProfit, ClosingBalanceAssetQty, ClosingBalanceBlockQty, ClosingBalanceClassQty, ClosingBalanceFullQty, ClosingBalanceAssetCost, ClosingBalanceBlockCost, ClosingBalanceClassCost, ClosingBalanceFullCost, ClosingBalanceAssetMarket, ClosingBalanceBlockMarket, ClosingBalanceClassMarket, ClosingBalanceFullMarket, AssetBlockGrp}
            rowAssetTableRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowAssetTableRow)
            Return rowAssetTableRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As AssetTableDataTable = CType(MyBase.Clone,AssetTableDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New AssetTableDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnAssetName = MyBase.Columns("AssetName")
            Me.columnAssetCode = MyBase.Columns("AssetCode")
            Me.columnAssetClassNumber = MyBase.Columns("AssetClassNumber")
            Me.columnAssetClassName = MyBase.Columns("AssetClassName")
            Me.columnDescriptor = MyBase.Columns("Descriptor")
            Me.columnOpeningBalanceAssetQty = MyBase.Columns("OpeningBalanceAssetQty")
            Me.columnOpeningBalanceBlockQty = MyBase.Columns("OpeningBalanceBlockQty")
            Me.columnOpeningBalanceClassQty = MyBase.Columns("OpeningBalanceClassQty")
            Me.columnOpeningBalanceFullQty = MyBase.Columns("OpeningBalanceFullQty")
            Me.columnOpeningBalanceAssetCost = MyBase.Columns("OpeningBalanceAssetCost")
            Me.columnOpeningBalanceBlockCost = MyBase.Columns("OpeningBalanceBlockCost")
            Me.columnOpeningBalanceClassCost = MyBase.Columns("OpeningBalanceClassCost")
            Me.columnOpeningBalanceFullCost = MyBase.Columns("OpeningBalanceFullCost")
            Me.columnAdditionsAssetQty = MyBase.Columns("AdditionsAssetQty")
            Me.columnAdditionsBlockQty = MyBase.Columns("AdditionsBlockQty")
            Me.columnAdditionsClassQty = MyBase.Columns("AdditionsClassQty")
            Me.columnAdditionsFullQty = MyBase.Columns("AdditionsFullQty")
            Me.columnAdditionsAssetCost = MyBase.Columns("AdditionsAssetCost")
            Me.columnAdditionsBlockCost = MyBase.Columns("AdditionsBlockCost")
            Me.columnAdditionsClassCost = MyBase.Columns("AdditionsClassCost")
            Me.columnAdditionsFullCost = MyBase.Columns("AdditionsFullCost")
            Me.columnSalesAssetQty = MyBase.Columns("SalesAssetQty")
            Me.columnSalesBlockQty = MyBase.Columns("SalesBlockQty")
            Me.columnSalesClassQty = MyBase.Columns("SalesClassQty")
            Me.columnSalesFullQty = MyBase.Columns("SalesFullQty")
            Me.columnSalesAssetCost = MyBase.Columns("SalesAssetCost")
            Me.columnSalesBlockCost = MyBase.Columns("SalesBlockCost")
            Me.columnSalesClassCost = MyBase.Columns("SalesClassCost")
            Me.columnSalesFullCost = MyBase.Columns("SalesFullCost")
            Me.columnSalesAssetProfit = MyBase.Columns("SalesAssetProfit")
            Me.columnSalesBlockProfit = MyBase.Columns("SalesBlockProfit")
            Me.columnSalesClassProfit = MyBase.Columns("SalesClassProfit")
            Me.columnSalesFullProfit = MyBase.Columns("SalesFullProfit")
            Me.columnClosingBalanceAssetQty = MyBase.Columns("ClosingBalanceAssetQty")
            Me.columnClosingBalanceBlockQty = MyBase.Columns("ClosingBalanceBlockQty")
            Me.columnClosingBalanceClassQty = MyBase.Columns("ClosingBalanceClassQty")
            Me.columnClosingBalanceFullQty = MyBase.Columns("ClosingBalanceFullQty")
            Me.columnClosingBalanceAssetCost = MyBase.Columns("ClosingBalanceAssetCost")
            Me.columnClosingBalanceBlockCost = MyBase.Columns("ClosingBalanceBlockCost")
            Me.columnClosingBalanceClassCost = MyBase.Columns("ClosingBalanceClassCost")
            Me.columnClosingBalanceFullCost = MyBase.Columns("ClosingBalanceFullCost")
            Me.columnClosingBalanceAssetMarket = MyBase.Columns("ClosingBalanceAssetMarket")
            Me.columnClosingBalanceBlockMarket = MyBase.Columns("ClosingBalanceBlockMarket")
            Me.columnClosingBalanceClassMarket = MyBase.Columns("ClosingBalanceClassMarket")
            Me.columnClosingBalanceFullMarket = MyBase.Columns("ClosingBalanceFullMarket")
            Me.columnAssetBlockGrp = MyBase.Columns("AssetBlockGrp")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnAssetName = New Global.System.Data.DataColumn("AssetName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetName)
            Me.columnAssetCode = New Global.System.Data.DataColumn("AssetCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetCode)
            Me.columnAssetClassNumber = New Global.System.Data.DataColumn("AssetClassNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetClassNumber)
            Me.columnAssetClassName = New Global.System.Data.DataColumn("AssetClassName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetClassName)
            Me.columnDescriptor = New Global.System.Data.DataColumn("Descriptor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescriptor)
            Me.columnOpeningBalanceAssetQty = New Global.System.Data.DataColumn("OpeningBalanceAssetQty", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOpeningBalanceAssetQty)
            Me.columnOpeningBalanceBlockQty = New Global.System.Data.DataColumn("OpeningBalanceBlockQty", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOpeningBalanceBlockQty)
            Me.columnOpeningBalanceClassQty = New Global.System.Data.DataColumn("OpeningBalanceClassQty", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOpeningBalanceClassQty)
            Me.columnOpeningBalanceFullQty = New Global.System.Data.DataColumn("OpeningBalanceFullQty", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOpeningBalanceFullQty)
            Me.columnOpeningBalanceAssetCost = New Global.System.Data.DataColumn("OpeningBalanceAssetCost", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOpeningBalanceAssetCost)
            Me.columnOpeningBalanceBlockCost = New Global.System.Data.DataColumn("OpeningBalanceBlockCost", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOpeningBalanceBlockCost)
            Me.columnOpeningBalanceClassCost = New Global.System.Data.DataColumn("OpeningBalanceClassCost", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOpeningBalanceClassCost)
            Me.columnOpeningBalanceFullCost = New Global.System.Data.DataColumn("OpeningBalanceFullCost", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOpeningBalanceFullCost)
            Me.columnAdditionsAssetQty = New Global.System.Data.DataColumn("AdditionsAssetQty", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAdditionsAssetQty)
            Me.columnAdditionsBlockQty = New Global.System.Data.DataColumn("AdditionsBlockQty", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAdditionsBlockQty)
            Me.columnAdditionsClassQty = New Global.System.Data.DataColumn("AdditionsClassQty", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAdditionsClassQty)
            Me.columnAdditionsFullQty = New Global.System.Data.DataColumn("AdditionsFullQty", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAdditionsFullQty)
            Me.columnAdditionsAssetCost = New Global.System.Data.DataColumn("AdditionsAssetCost", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAdditionsAssetCost)
            Me.columnAdditionsBlockCost = New Global.System.Data.DataColumn("AdditionsBlockCost", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAdditionsBlockCost)
            Me.columnAdditionsClassCost = New Global.System.Data.DataColumn("AdditionsClassCost", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAdditionsClassCost)
            Me.columnAdditionsFullCost = New Global.System.Data.DataColumn("AdditionsFullCost", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAdditionsFullCost)
            Me.columnSalesAssetQty = New Global.System.Data.DataColumn("SalesAssetQty", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSalesAssetQty)
            Me.columnSalesBlockQty = New Global.System.Data.DataColumn("SalesBlockQty", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSalesBlockQty)
            Me.columnSalesClassQty = New Global.System.Data.DataColumn("SalesClassQty", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSalesClassQty)
            Me.columnSalesFullQty = New Global.System.Data.DataColumn("SalesFullQty", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSalesFullQty)
            Me.columnSalesAssetCost = New Global.System.Data.DataColumn("SalesAssetCost", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSalesAssetCost)
            Me.columnSalesBlockCost = New Global.System.Data.DataColumn("SalesBlockCost", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSalesBlockCost)
            Me.columnSalesClassCost = New Global.System.Data.DataColumn("SalesClassCost", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSalesClassCost)
            Me.columnSalesFullCost = New Global.System.Data.DataColumn("SalesFullCost", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSalesFullCost)
            Me.columnSalesAssetProfit = New Global.System.Data.DataColumn("SalesAssetProfit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSalesAssetProfit)
            Me.columnSalesBlockProfit = New Global.System.Data.DataColumn("SalesBlockProfit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSalesBlockProfit)
            Me.columnSalesClassProfit = New Global.System.Data.DataColumn("SalesClassProfit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSalesClassProfit)
            Me.columnSalesFullProfit = New Global.System.Data.DataColumn("SalesFullProfit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSalesFullProfit)
            Me.columnClosingBalanceAssetQty = New Global.System.Data.DataColumn("ClosingBalanceAssetQty", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClosingBalanceAssetQty)
            Me.columnClosingBalanceBlockQty = New Global.System.Data.DataColumn("ClosingBalanceBlockQty", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClosingBalanceBlockQty)
            Me.columnClosingBalanceClassQty = New Global.System.Data.DataColumn("ClosingBalanceClassQty", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClosingBalanceClassQty)
            Me.columnClosingBalanceFullQty = New Global.System.Data.DataColumn("ClosingBalanceFullQty", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClosingBalanceFullQty)
            Me.columnClosingBalanceAssetCost = New Global.System.Data.DataColumn("ClosingBalanceAssetCost", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClosingBalanceAssetCost)
            Me.columnClosingBalanceBlockCost = New Global.System.Data.DataColumn("ClosingBalanceBlockCost", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClosingBalanceBlockCost)
            Me.columnClosingBalanceClassCost = New Global.System.Data.DataColumn("ClosingBalanceClassCost", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClosingBalanceClassCost)
            Me.columnClosingBalanceFullCost = New Global.System.Data.DataColumn("ClosingBalanceFullCost", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClosingBalanceFullCost)
            Me.columnClosingBalanceAssetMarket = New Global.System.Data.DataColumn("ClosingBalanceAssetMarket", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClosingBalanceAssetMarket)
            Me.columnClosingBalanceBlockMarket = New Global.System.Data.DataColumn("ClosingBalanceBlockMarket", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClosingBalanceBlockMarket)
            Me.columnClosingBalanceClassMarket = New Global.System.Data.DataColumn("ClosingBalanceClassMarket", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClosingBalanceClassMarket)
            Me.columnClosingBalanceFullMarket = New Global.System.Data.DataColumn("ClosingBalanceFullMarket", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClosingBalanceFullMarket)
            Me.columnAssetBlockGrp = New Global.System.Data.DataColumn("AssetBlockGrp", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetBlockGrp)
            Me.columnOpeningBalanceAssetQty.Caption = "AssetQty"
            Me.columnOpeningBalanceBlockQty.Caption = "BlockQty"
            Me.columnOpeningBalanceClassQty.Caption = "ClassQty"
            Me.columnOpeningBalanceFullQty.Caption = "FullQty"
            Me.columnOpeningBalanceAssetCost.Caption = "AssetCostAvg"
            Me.columnOpeningBalanceBlockCost.Caption = "BlockCostAvg"
            Me.columnOpeningBalanceClassCost.Caption = "ClassCostAvg"
            Me.columnOpeningBalanceFullCost.Caption = "FullCostAvg"
            Me.columnAdditionsAssetQty.Caption = "AssetMarketAvg"
            Me.columnAdditionsBlockQty.Caption = "BlockMarketAvg"
            Me.columnAdditionsClassQty.Caption = "ClassMarketAvg"
            Me.columnAdditionsFullQty.Caption = "FullMarketAvg"
            Me.columnAdditionsAssetCost.Caption = "AssetCost"
            Me.columnAdditionsBlockCost.Caption = "BlockCost"
            Me.columnAdditionsClassCost.Caption = "ClassCost"
            Me.columnAdditionsFullCost.Caption = "FullCost"
            Me.columnSalesAssetQty.Caption = "AssetMarket"
            Me.columnSalesBlockQty.Caption = "BlockMarket"
            Me.columnSalesClassQty.Caption = "ClassMarket"
            Me.columnSalesFullQty.Caption = "FullMarket"
            Me.columnSalesAssetCost.Caption = "AssetUnrealGainLoss"
            Me.columnSalesBlockCost.Caption = "BlockUnrealGainLoss"
            Me.columnSalesClassCost.Caption = "ClassUnrealGainLoss"
            Me.columnSalesFullCost.Caption = "FullUnrealGainLoss"
            Me.columnSalesAssetProfit.Caption = "AssetPctGainLoss"
            Me.columnSalesBlockProfit.Caption = "BlockPctGainLoss"
            Me.columnSalesClassProfit.Caption = "ClassPctGainLoss"
            Me.columnSalesFullProfit.Caption = "FullPctGainLoss"
            Me.columnClosingBalanceAssetQty.Caption = "CashTopHeader"
            Me.columnClosingBalanceBlockQty.Caption = "CashDescriptor"
            Me.columnClosingBalanceClassQty.Caption = "CashString"
            Me.columnClosingBalanceFullQty.Caption = "CashHeaderOne"
            Me.columnClosingBalanceAssetCost.Caption = "CashValueOne"
            Me.columnClosingBalanceBlockCost.Caption = "CashSummaryOne"
            Me.columnClosingBalanceClassCost.Caption = "CashHeaderTwo"
            Me.columnClosingBalanceFullCost.Caption = "CashValueTwo"
            Me.columnClosingBalanceAssetMarket.Caption = "CashSummaryTwo"
            Me.columnClosingBalanceBlockMarket.Caption = "CashHeaderThree"
            Me.columnClosingBalanceClassMarket.Caption = "CashValueThree"
            Me.columnClosingBalanceFullMarket.Caption = "CashSummaryThree"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewAssetTableRow() As AssetTableRow
            Return CType(Me.NewRow,AssetTableRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New AssetTableRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(AssetTableRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent AssetTableRowChanged(Me, New AssetTableRowChangeEvent(CType(e.Row,AssetTableRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent AssetTableRowChanging(Me, New AssetTableRowChangeEvent(CType(e.Row,AssetTableRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent AssetTableRowDeleted(Me, New AssetTableRowChangeEvent(CType(e.Row,AssetTableRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent AssetTableRowDeleting(Me, New AssetTableRowChangeEvent(CType(e.Row,AssetTableRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveAssetTableRow(ByVal row As AssetTableRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As AssetMovementSet = New AssetMovementSet()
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
            attribute2.FixedValue = "AssetTableDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class AssetTableRow
        Inherits Global.System.Data.DataRow
        
        Private tableAssetTable As AssetTableDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAssetTable = CType(Me.Table,AssetTableDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AssetName() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.AssetNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetName' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.AssetNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AssetCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.AssetCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetCode' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.AssetCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AssetClassNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.AssetClassNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetClassNumber' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.AssetClassNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AssetClassName() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.AssetClassNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetClassName' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.AssetClassNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Descriptor() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.DescriptorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Descriptor' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.DescriptorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OpeningBalanceAssetQty() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.OpeningBalanceAssetQtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OpeningBalanceAssetQty' in table 'AssetTable' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.OpeningBalanceAssetQtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OpeningBalanceBlockQty() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.OpeningBalanceBlockQtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OpeningBalanceBlockQty' in table 'AssetTable' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.OpeningBalanceBlockQtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OpeningBalanceClassQty() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.OpeningBalanceClassQtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OpeningBalanceClassQty' in table 'AssetTable' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.OpeningBalanceClassQtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OpeningBalanceFullQty() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.OpeningBalanceFullQtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OpeningBalanceFullQty' in table 'AssetTable' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.OpeningBalanceFullQtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OpeningBalanceAssetCost() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.OpeningBalanceAssetCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OpeningBalanceAssetCost' in table 'AssetTable' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.OpeningBalanceAssetCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OpeningBalanceBlockCost() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.OpeningBalanceBlockCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OpeningBalanceBlockCost' in table 'AssetTable' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.OpeningBalanceBlockCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OpeningBalanceClassCost() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.OpeningBalanceClassCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OpeningBalanceClassCost' in table 'AssetTable' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.OpeningBalanceClassCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OpeningBalanceFullCost() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.OpeningBalanceFullCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OpeningBalanceFullCost' in table 'AssetTable' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.OpeningBalanceFullCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AdditionsAssetQty() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.AdditionsAssetQtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AdditionsAssetQty' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.AdditionsAssetQtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AdditionsBlockQty() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.AdditionsBlockQtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AdditionsBlockQty' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.AdditionsBlockQtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AdditionsClassQty() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.AdditionsClassQtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AdditionsClassQty' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.AdditionsClassQtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AdditionsFullQty() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.AdditionsFullQtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AdditionsFullQty' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.AdditionsFullQtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AdditionsAssetCost() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.AdditionsAssetCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AdditionsAssetCost' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.AdditionsAssetCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AdditionsBlockCost() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.AdditionsBlockCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AdditionsBlockCost' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.AdditionsBlockCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AdditionsClassCost() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.AdditionsClassCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AdditionsClassCost' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.AdditionsClassCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AdditionsFullCost() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.AdditionsFullCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AdditionsFullCost' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.AdditionsFullCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SalesAssetQty() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.SalesAssetQtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SalesAssetQty' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.SalesAssetQtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SalesBlockQty() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.SalesBlockQtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SalesBlockQty' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.SalesBlockQtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SalesClassQty() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.SalesClassQtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SalesClassQty' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.SalesClassQtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SalesFullQty() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.SalesFullQtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SalesFullQty' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.SalesFullQtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SalesAssetCost() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.SalesAssetCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SalesAssetCost' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.SalesAssetCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SalesBlockCost() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.SalesBlockCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SalesBlockCost' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.SalesBlockCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SalesClassCost() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.SalesClassCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SalesClassCost' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.SalesClassCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SalesFullCost() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.SalesFullCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SalesFullCost' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.SalesFullCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SalesAssetProfit() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.SalesAssetProfitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SalesAssetProfit' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.SalesAssetProfitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SalesBlockProfit() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.SalesBlockProfitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SalesBlockProfit' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.SalesBlockProfitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SalesClassProfit() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.SalesClassProfitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SalesClassProfit' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.SalesClassProfitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SalesFullProfit() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.SalesFullProfitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SalesFullProfit' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.SalesFullProfitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClosingBalanceAssetQty() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ClosingBalanceAssetQtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClosingBalanceAssetQty' in table 'AssetTable' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ClosingBalanceAssetQtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClosingBalanceBlockQty() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ClosingBalanceBlockQtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClosingBalanceBlockQty' in table 'AssetTable' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ClosingBalanceBlockQtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClosingBalanceClassQty() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ClosingBalanceClassQtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClosingBalanceClassQty' in table 'AssetTable' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ClosingBalanceClassQtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClosingBalanceFullQty() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ClosingBalanceFullQtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClosingBalanceFullQty' in table 'AssetTable' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ClosingBalanceFullQtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClosingBalanceAssetCost() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ClosingBalanceAssetCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClosingBalanceAssetCost' in table 'AssetTable' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ClosingBalanceAssetCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClosingBalanceBlockCost() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ClosingBalanceBlockCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClosingBalanceBlockCost' in table 'AssetTable' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ClosingBalanceBlockCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClosingBalanceClassCost() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ClosingBalanceClassCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClosingBalanceClassCost' in table 'AssetTable' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ClosingBalanceClassCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClosingBalanceFullCost() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ClosingBalanceFullCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClosingBalanceFullCost' in table 'AssetTable' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ClosingBalanceFullCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClosingBalanceAssetMarket() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ClosingBalanceAssetMarketColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClosingBalanceAssetMarket' in table 'AssetTable' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ClosingBalanceAssetMarketColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClosingBalanceBlockMarket() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ClosingBalanceBlockMarketColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClosingBalanceBlockMarket' in table 'AssetTable' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ClosingBalanceBlockMarketColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClosingBalanceClassMarket() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ClosingBalanceClassMarketColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClosingBalanceClassMarket' in table 'AssetTable' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ClosingBalanceClassMarketColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClosingBalanceFullMarket() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ClosingBalanceFullMarketColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClosingBalanceFullMarket' in table 'AssetTable' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ClosingBalanceFullMarketColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AssetBlockGrp() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.AssetBlockGrpColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetBlockGrp' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.AssetBlockGrpColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAssetNameNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.AssetNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAssetNameNull()
            Me(Me.tableAssetTable.AssetNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAssetCodeNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.AssetCodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAssetCodeNull()
            Me(Me.tableAssetTable.AssetCodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAssetClassNumberNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.AssetClassNumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAssetClassNumberNull()
            Me(Me.tableAssetTable.AssetClassNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAssetClassNameNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.AssetClassNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAssetClassNameNull()
            Me(Me.tableAssetTable.AssetClassNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescriptorNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.DescriptorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescriptorNull()
            Me(Me.tableAssetTable.DescriptorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOpeningBalanceAssetQtyNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.OpeningBalanceAssetQtyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOpeningBalanceAssetQtyNull()
            Me(Me.tableAssetTable.OpeningBalanceAssetQtyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOpeningBalanceBlockQtyNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.OpeningBalanceBlockQtyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOpeningBalanceBlockQtyNull()
            Me(Me.tableAssetTable.OpeningBalanceBlockQtyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOpeningBalanceClassQtyNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.OpeningBalanceClassQtyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOpeningBalanceClassQtyNull()
            Me(Me.tableAssetTable.OpeningBalanceClassQtyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOpeningBalanceFullQtyNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.OpeningBalanceFullQtyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOpeningBalanceFullQtyNull()
            Me(Me.tableAssetTable.OpeningBalanceFullQtyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOpeningBalanceAssetCostNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.OpeningBalanceAssetCostColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOpeningBalanceAssetCostNull()
            Me(Me.tableAssetTable.OpeningBalanceAssetCostColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOpeningBalanceBlockCostNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.OpeningBalanceBlockCostColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOpeningBalanceBlockCostNull()
            Me(Me.tableAssetTable.OpeningBalanceBlockCostColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOpeningBalanceClassCostNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.OpeningBalanceClassCostColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOpeningBalanceClassCostNull()
            Me(Me.tableAssetTable.OpeningBalanceClassCostColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOpeningBalanceFullCostNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.OpeningBalanceFullCostColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOpeningBalanceFullCostNull()
            Me(Me.tableAssetTable.OpeningBalanceFullCostColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAdditionsAssetQtyNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.AdditionsAssetQtyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAdditionsAssetQtyNull()
            Me(Me.tableAssetTable.AdditionsAssetQtyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAdditionsBlockQtyNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.AdditionsBlockQtyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAdditionsBlockQtyNull()
            Me(Me.tableAssetTable.AdditionsBlockQtyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAdditionsClassQtyNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.AdditionsClassQtyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAdditionsClassQtyNull()
            Me(Me.tableAssetTable.AdditionsClassQtyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAdditionsFullQtyNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.AdditionsFullQtyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAdditionsFullQtyNull()
            Me(Me.tableAssetTable.AdditionsFullQtyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAdditionsAssetCostNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.AdditionsAssetCostColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAdditionsAssetCostNull()
            Me(Me.tableAssetTable.AdditionsAssetCostColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAdditionsBlockCostNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.AdditionsBlockCostColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAdditionsBlockCostNull()
            Me(Me.tableAssetTable.AdditionsBlockCostColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAdditionsClassCostNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.AdditionsClassCostColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAdditionsClassCostNull()
            Me(Me.tableAssetTable.AdditionsClassCostColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAdditionsFullCostNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.AdditionsFullCostColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAdditionsFullCostNull()
            Me(Me.tableAssetTable.AdditionsFullCostColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSalesAssetQtyNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.SalesAssetQtyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSalesAssetQtyNull()
            Me(Me.tableAssetTable.SalesAssetQtyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSalesBlockQtyNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.SalesBlockQtyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSalesBlockQtyNull()
            Me(Me.tableAssetTable.SalesBlockQtyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSalesClassQtyNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.SalesClassQtyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSalesClassQtyNull()
            Me(Me.tableAssetTable.SalesClassQtyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSalesFullQtyNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.SalesFullQtyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSalesFullQtyNull()
            Me(Me.tableAssetTable.SalesFullQtyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSalesAssetCostNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.SalesAssetCostColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSalesAssetCostNull()
            Me(Me.tableAssetTable.SalesAssetCostColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSalesBlockCostNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.SalesBlockCostColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSalesBlockCostNull()
            Me(Me.tableAssetTable.SalesBlockCostColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSalesClassCostNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.SalesClassCostColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSalesClassCostNull()
            Me(Me.tableAssetTable.SalesClassCostColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSalesFullCostNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.SalesFullCostColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSalesFullCostNull()
            Me(Me.tableAssetTable.SalesFullCostColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSalesAssetProfitNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.SalesAssetProfitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSalesAssetProfitNull()
            Me(Me.tableAssetTable.SalesAssetProfitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSalesBlockProfitNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.SalesBlockProfitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSalesBlockProfitNull()
            Me(Me.tableAssetTable.SalesBlockProfitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSalesClassProfitNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.SalesClassProfitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSalesClassProfitNull()
            Me(Me.tableAssetTable.SalesClassProfitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSalesFullProfitNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.SalesFullProfitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSalesFullProfitNull()
            Me(Me.tableAssetTable.SalesFullProfitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClosingBalanceAssetQtyNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ClosingBalanceAssetQtyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClosingBalanceAssetQtyNull()
            Me(Me.tableAssetTable.ClosingBalanceAssetQtyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClosingBalanceBlockQtyNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ClosingBalanceBlockQtyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClosingBalanceBlockQtyNull()
            Me(Me.tableAssetTable.ClosingBalanceBlockQtyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClosingBalanceClassQtyNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ClosingBalanceClassQtyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClosingBalanceClassQtyNull()
            Me(Me.tableAssetTable.ClosingBalanceClassQtyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClosingBalanceFullQtyNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ClosingBalanceFullQtyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClosingBalanceFullQtyNull()
            Me(Me.tableAssetTable.ClosingBalanceFullQtyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClosingBalanceAssetCostNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ClosingBalanceAssetCostColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClosingBalanceAssetCostNull()
            Me(Me.tableAssetTable.ClosingBalanceAssetCostColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClosingBalanceBlockCostNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ClosingBalanceBlockCostColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClosingBalanceBlockCostNull()
            Me(Me.tableAssetTable.ClosingBalanceBlockCostColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClosingBalanceClassCostNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ClosingBalanceClassCostColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClosingBalanceClassCostNull()
            Me(Me.tableAssetTable.ClosingBalanceClassCostColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClosingBalanceFullCostNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ClosingBalanceFullCostColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClosingBalanceFullCostNull()
            Me(Me.tableAssetTable.ClosingBalanceFullCostColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClosingBalanceAssetMarketNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ClosingBalanceAssetMarketColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClosingBalanceAssetMarketNull()
            Me(Me.tableAssetTable.ClosingBalanceAssetMarketColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClosingBalanceBlockMarketNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ClosingBalanceBlockMarketColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClosingBalanceBlockMarketNull()
            Me(Me.tableAssetTable.ClosingBalanceBlockMarketColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClosingBalanceClassMarketNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ClosingBalanceClassMarketColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClosingBalanceClassMarketNull()
            Me(Me.tableAssetTable.ClosingBalanceClassMarketColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClosingBalanceFullMarketNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ClosingBalanceFullMarketColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClosingBalanceFullMarketNull()
            Me(Me.tableAssetTable.ClosingBalanceFullMarketColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAssetBlockGrpNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.AssetBlockGrpColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAssetBlockGrpNull()
            Me(Me.tableAssetTable.AssetBlockGrpColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class AssetTableRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As AssetTableRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As AssetTableRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As AssetTableRow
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
