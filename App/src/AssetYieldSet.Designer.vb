Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("AssetYieldSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class AssetYieldSet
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
        Dim cln As AssetYieldSet = CType(MyBase.Clone,AssetYieldSet)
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
        Me.DataSetName = "AssetYieldSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/AssetYieldSet.xsd"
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
        Dim ds As AssetYieldSet = New AssetYieldSet()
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
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class AssetTableDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnAssetName As Global.System.Data.DataColumn
        
        Private columnAssetCode As Global.System.Data.DataColumn
        
        Private columnAssetClassNumber As Global.System.Data.DataColumn
        
        Private columnAssetClassName As Global.System.Data.DataColumn
        
        Private columnQtyOwnedAsset As Global.System.Data.DataColumn
        
        Private columnQtyOwnedBlockTotal As Global.System.Data.DataColumn
        
        Private columnQtyOwnedClassTotal As Global.System.Data.DataColumn
        
        Private columnCostPerUnitAsset As Global.System.Data.DataColumn
        
        Private columnCostPerUnitBlockTotal As Global.System.Data.DataColumn
        
        Private columnCostPerUnitClassTotal As Global.System.Data.DataColumn
        
        Private columnCostPerUnitFullTotal As Global.System.Data.DataColumn
        
        Private columnIncomeAsset As Global.System.Data.DataColumn
        
        Private columnIncomeBlockTotal As Global.System.Data.DataColumn
        
        Private columnIncomeClassTotal As Global.System.Data.DataColumn
        
        Private columnIncomeFullTotal As Global.System.Data.DataColumn
        
        Private columnYieldByCostAsset As Global.System.Data.DataColumn
        
        Private columnYieldByCostBlockTotal As Global.System.Data.DataColumn
        
        Private columnYieldByCostClassTotal As Global.System.Data.DataColumn
        
        Private columnYieldByCostFullTotal As Global.System.Data.DataColumn
        
        Private columnYieldByMarketAsset As Global.System.Data.DataColumn
        
        Private columnYieldByMarketBlockTotal As Global.System.Data.DataColumn
        
        Private columnYieldByMarketClassTotal As Global.System.Data.DataColumn
        
        Private columnYieldByMarketFullTotal As Global.System.Data.DataColumn
        
        Private columnMarketPerUnitAsset As Global.System.Data.DataColumn
        
        Private columnMarketPerUnitBlockTotal As Global.System.Data.DataColumn
        
        Private columnMarketPerUnitClassTotal As Global.System.Data.DataColumn
        
        Private columnMarketPerUnitFullTotal As Global.System.Data.DataColumn
        
        Private columnMarketTotalAsset As Global.System.Data.DataColumn
        
        Private columnMarketTotalBlockTotal As Global.System.Data.DataColumn
        
        Private columnMarketTotalClassTotal As Global.System.Data.DataColumn
        
        Private columnMarketTotalFullTotal As Global.System.Data.DataColumn
        
        Private columnCostTotalAsset As Global.System.Data.DataColumn
        
        Private columnCostTotalBlock As Global.System.Data.DataColumn
        
        Private columnCostTotalClass As Global.System.Data.DataColumn
        
        Private columnCostTotalTotal As Global.System.Data.DataColumn
        
        Private columnBlockDescriptor As Global.System.Data.DataColumn
        
        Private columnCashTopHeader As Global.System.Data.DataColumn
        
        Private columnCashDescriptor As Global.System.Data.DataColumn
        
        Private columnCashString As Global.System.Data.DataColumn
        
        Private columnCashHeaderOne As Global.System.Data.DataColumn
        
        Private columnCashValueOne As Global.System.Data.DataColumn
        
        Private columnCashSummaryOne As Global.System.Data.DataColumn
        
        Private columnCashHeaderTwo As Global.System.Data.DataColumn
        
        Private columnCashValueTwo As Global.System.Data.DataColumn
        
        Private columnCashSummaryTwo As Global.System.Data.DataColumn
        
        Private columnCashHeaderThree As Global.System.Data.DataColumn
        
        Private columnCashValueThree As Global.System.Data.DataColumn
        
        Private columnCashSummaryThree As Global.System.Data.DataColumn
        
        Private columnCashHeaderFour As Global.System.Data.DataColumn
        
        Private columnCashValueFour As Global.System.Data.DataColumn
        
        Private columnCashSummaryFour As Global.System.Data.DataColumn
        
        Private columnCashHeaderFive As Global.System.Data.DataColumn
        
        Private columnCashValueFive As Global.System.Data.DataColumn
        
        Private columnCashSummaryFive As Global.System.Data.DataColumn
        
        Private columnCashHeaderSix As Global.System.Data.DataColumn
        
        Private columnCashValueSix As Global.System.Data.DataColumn
        
        Private columnCashSummarySix As Global.System.Data.DataColumn
        
        Private columnCashHeaderSeven As Global.System.Data.DataColumn
        
        Private columnCashValueSeven As Global.System.Data.DataColumn
        
        Private columnCashSummarySeven As Global.System.Data.DataColumn
        
        Private columnCashHeaderEight As Global.System.Data.DataColumn
        
        Private columnCashValueEight As Global.System.Data.DataColumn
        
        Private columnCashSummaryEight As Global.System.Data.DataColumn
        
        Private columnCashHeaderNine As Global.System.Data.DataColumn
        
        Private columnCashValueNine As Global.System.Data.DataColumn
        
        Private columnCashSummaryNine As Global.System.Data.DataColumn
        
        Private columnCashHeaderTen As Global.System.Data.DataColumn
        
        Private columnCashValueTen As Global.System.Data.DataColumn
        
        Private columnCashSummaryTen As Global.System.Data.DataColumn
        
        Private columnCashHeaderEleven As Global.System.Data.DataColumn
        
        Private columnCashValueEleven As Global.System.Data.DataColumn
        
        Private columnCashSummaryEleven As Global.System.Data.DataColumn
        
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
        Public ReadOnly Property QtyOwnedAssetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQtyOwnedAsset
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QtyOwnedBlockTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQtyOwnedBlockTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QtyOwnedClassTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQtyOwnedClassTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostPerUnitAssetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostPerUnitAsset
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostPerUnitBlockTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostPerUnitBlockTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostPerUnitClassTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostPerUnitClassTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostPerUnitFullTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostPerUnitFullTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IncomeAssetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIncomeAsset
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IncomeBlockTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIncomeBlockTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IncomeClassTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIncomeClassTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IncomeFullTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIncomeFullTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property YieldByCostAssetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnYieldByCostAsset
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property YieldByCostBlockTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnYieldByCostBlockTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property YieldByCostClassTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnYieldByCostClassTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property YieldByCostFullTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnYieldByCostFullTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property YieldByMarketAssetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnYieldByMarketAsset
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property YieldByMarketBlockTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnYieldByMarketBlockTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property YieldByMarketClassTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnYieldByMarketClassTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property YieldByMarketFullTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnYieldByMarketFullTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MarketPerUnitAssetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarketPerUnitAsset
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MarketPerUnitBlockTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarketPerUnitBlockTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MarketPerUnitClassTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarketPerUnitClassTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MarketPerUnitFullTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarketPerUnitFullTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MarketTotalAssetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarketTotalAsset
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MarketTotalBlockTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarketTotalBlockTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MarketTotalClassTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarketTotalClassTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MarketTotalFullTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarketTotalFullTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostTotalAssetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostTotalAsset
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostTotalBlockColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostTotalBlock
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostTotalClassColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostTotalClass
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostTotalTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostTotalTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BlockDescriptorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBlockDescriptor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashTopHeaderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashTopHeader
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashDescriptorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashDescriptor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashStringColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashString
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashHeaderOneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashHeaderOne
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashValueOneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashValueOne
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashSummaryOneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashSummaryOne
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashHeaderTwoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashHeaderTwo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashValueTwoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashValueTwo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashSummaryTwoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashSummaryTwo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashHeaderThreeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashHeaderThree
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashValueThreeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashValueThree
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashSummaryThreeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashSummaryThree
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashHeaderFourColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashHeaderFour
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashValueFourColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashValueFour
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashSummaryFourColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashSummaryFour
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashHeaderFiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashHeaderFive
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashValueFiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashValueFive
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashSummaryFiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashSummaryFive
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashHeaderSixColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashHeaderSix
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashValueSixColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashValueSix
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashSummarySixColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashSummarySix
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashHeaderSevenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashHeaderSeven
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashValueSevenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashValueSeven
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashSummarySevenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashSummarySeven
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashHeaderEightColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashHeaderEight
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashValueEightColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashValueEight
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashSummaryEightColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashSummaryEight
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashHeaderNineColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashHeaderNine
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashValueNineColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashValueNine
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashSummaryNineColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashSummaryNine
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashHeaderTenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashHeaderTen
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashValueTenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashValueTen
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashSummaryTenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashSummaryTen
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashHeaderElevenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashHeaderEleven
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashValueElevenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashValueEleven
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashSummaryElevenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashSummaryEleven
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As AssetTableRow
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
        Public Overloads Function AddAssetTableRow( _
                    ByVal AssetName As String,  _
                    ByVal AssetCode As String,  _
                    ByVal AssetClassNumber As String,  _
                    ByVal AssetClassName As String,  _
                    ByVal QtyOwnedAsset As String,  _
                    ByVal QtyOwnedBlockTotal As String,  _
                    ByVal QtyOwnedClassTotal As String,  _
                    ByVal CostPerUnitAsset As String,  _
                    ByVal CostPerUnitBlockTotal As String,  _
                    ByVal CostPerUnitClassTotal As String,  _
                    ByVal CostPerUnitFullTotal As String,  _
                    ByVal IncomeAsset As String,  _
                    ByVal IncomeBlockTotal As String,  _
                    ByVal IncomeClassTotal As String,  _
                    ByVal IncomeFullTotal As String,  _
                    ByVal YieldByCostAsset As String,  _
                    ByVal YieldByCostBlockTotal As String,  _
                    ByVal YieldByCostClassTotal As String,  _
                    ByVal YieldByCostFullTotal As String,  _
                    ByVal YieldByMarketAsset As String,  _
                    ByVal YieldByMarketBlockTotal As String,  _
                    ByVal YieldByMarketClassTotal As String,  _
                    ByVal YieldByMarketFullTotal As String,  _
                    ByVal MarketPerUnitAsset As String,  _
                    ByVal MarketPerUnitBlockTotal As String,  _
                    ByVal MarketPerUnitClassTotal As String,  _
                    ByVal MarketPerUnitFullTotal As String,  _
                    ByVal MarketTotalAsset As String,  _
                    ByVal MarketTotalBlockTotal As String,  _
                    ByVal MarketTotalClassTotal As String,  _
                    ByVal MarketTotalFullTotal As String,  _
                    ByVal CostTotalAsset As String,  _
                    ByVal CostTotalBlock As String,  _
                    ByVal CostTotalClass As String,  _
                    ByVal CostTotalTotal As String,  _
                    ByVal BlockDescriptor As String,  _
                    ByVal CashTopHeader As String,  _
                    ByVal CashDescriptor As String,  _
                    ByVal CashString As String,  _
                    ByVal CashHeaderOne As String,  _
                    ByVal CashValueOne As String,  _
                    ByVal CashSummaryOne As String,  _
                    ByVal CashHeaderTwo As String,  _
                    ByVal CashValueTwo As String,  _
                    ByVal CashSummaryTwo As String,  _
                    ByVal CashHeaderThree As String,  _
                    ByVal CashValueThree As String,  _
                    ByVal CashSummaryThree As String,  _
                    ByVal CashHeaderFour As String,  _
                    ByVal CashValueFour As String,  _
                    ByVal CashSummaryFour As String,  _
                    ByVal CashHeaderFive As String,  _
                    ByVal CashValueFive As String,  _
                    ByVal CashSummaryFive As String,  _
                    ByVal CashHeaderSix As String,  _
                    ByVal CashValueSix As String,  _
                    ByVal CashSummarySix As String,  _
                    ByVal CashHeaderSeven As String,  _
                    ByVal CashValueSeven As String,  _
                    ByVal CashSummarySeven As String,  _
                    ByVal CashHeaderEight As String,  _
                    ByVal CashValueEight As String,  _
                    ByVal CashSummaryEight As String,  _
                    ByVal CashHeaderNine As String,  _
                    ByVal CashValueNine As String,  _
                    ByVal CashSummaryNine As String,  _
                    ByVal CashHeaderTen As String,  _
                    ByVal CashValueTen As String,  _
                    ByVal CashSummaryTen As String,  _
                    ByVal CashHeaderEleven As String,  _
                    ByVal CashValueEleven As String,  _
                    ByVal CashSummaryEleven As String) As AssetTableRow
            Dim rowAssetTableRow As AssetTableRow = CType(Me.NewRow,AssetTableRow)
            Dim columnValuesArray() As Object = New Object() {AssetName, AssetCode, AssetClassNumber, AssetClassName, QtyOwnedAsset, QtyOwnedBlockTotal, QtyOwnedClassTotal, CostPerUnitAsset, CostPerUnitBlockTotal, CostPerUnitClassTotal, CostPerUnitFullTotal, IncomeAsset, IncomeBlockTotal, IncomeClassTotal, IncomeFullTotal, YieldByCostAsset, YieldByCostBlockTotal, YieldByCostClassTotal, YieldByCostFullTotal, YieldByMarketAsset, YieldByMarketBlockTotal, YieldByMarketClassTotal, YieldByMarketFullTotal, MarketPerUnitAsset, MarketPerUnitBlockTotal, MarketPerUnitClassTotal, MarketPerUnitFullTotal, MarketTotalAsset, MarketTotalBlockTotal, MarketTotalClassTotal, MarketTotalFullTotal, CostTotalAsset, CostTotalBlock, CostTotalClass, CostTotalTotal, BlockDescriptor, CashTopHeader, CashDescriptor, CashString, CashHeaderOne, CashValueOne, CashSummaryOne, CashHeaderTwo, CashValueTwo, CashSummaryTwo, CashHeaderThree, CashValueThree, CashSummaryThree, CashHeaderFour, CashValueFour, CashSummaryFour, CashHeaderFive, CashValueFive, CashSummaryFive, CashHeaderSix, CashValueSix, CashSummarySix, CashHeaderSeven, CashValueSeven, CashSummarySeven, CashHeaderEight, CashValueEight, CashSummaryEight, CashHeaderNine, CashValueNine, CashSummaryNine, CashHeaderTen, CashValueTen, CashSummaryTen, CashHeaderEleven, CashValueEleven, CashSummaryEleven}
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
            Me.columnQtyOwnedAsset = MyBase.Columns("QtyOwnedAsset")
            Me.columnQtyOwnedBlockTotal = MyBase.Columns("QtyOwnedBlockTotal")
            Me.columnQtyOwnedClassTotal = MyBase.Columns("QtyOwnedClassTotal")
            Me.columnCostPerUnitAsset = MyBase.Columns("CostPerUnitAsset")
            Me.columnCostPerUnitBlockTotal = MyBase.Columns("CostPerUnitBlockTotal")
            Me.columnCostPerUnitClassTotal = MyBase.Columns("CostPerUnitClassTotal")
            Me.columnCostPerUnitFullTotal = MyBase.Columns("CostPerUnitFullTotal")
            Me.columnIncomeAsset = MyBase.Columns("IncomeAsset")
            Me.columnIncomeBlockTotal = MyBase.Columns("IncomeBlockTotal")
            Me.columnIncomeClassTotal = MyBase.Columns("IncomeClassTotal")
            Me.columnIncomeFullTotal = MyBase.Columns("IncomeFullTotal")
            Me.columnYieldByCostAsset = MyBase.Columns("YieldByCostAsset")
            Me.columnYieldByCostBlockTotal = MyBase.Columns("YieldByCostBlockTotal")
            Me.columnYieldByCostClassTotal = MyBase.Columns("YieldByCostClassTotal")
            Me.columnYieldByCostFullTotal = MyBase.Columns("YieldByCostFullTotal")
            Me.columnYieldByMarketAsset = MyBase.Columns("YieldByMarketAsset")
            Me.columnYieldByMarketBlockTotal = MyBase.Columns("YieldByMarketBlockTotal")
            Me.columnYieldByMarketClassTotal = MyBase.Columns("YieldByMarketClassTotal")
            Me.columnYieldByMarketFullTotal = MyBase.Columns("YieldByMarketFullTotal")
            Me.columnMarketPerUnitAsset = MyBase.Columns("MarketPerUnitAsset")
            Me.columnMarketPerUnitBlockTotal = MyBase.Columns("MarketPerUnitBlockTotal")
            Me.columnMarketPerUnitClassTotal = MyBase.Columns("MarketPerUnitClassTotal")
            Me.columnMarketPerUnitFullTotal = MyBase.Columns("MarketPerUnitFullTotal")
            Me.columnMarketTotalAsset = MyBase.Columns("MarketTotalAsset")
            Me.columnMarketTotalBlockTotal = MyBase.Columns("MarketTotalBlockTotal")
            Me.columnMarketTotalClassTotal = MyBase.Columns("MarketTotalClassTotal")
            Me.columnMarketTotalFullTotal = MyBase.Columns("MarketTotalFullTotal")
            Me.columnCostTotalAsset = MyBase.Columns("CostTotalAsset")
            Me.columnCostTotalBlock = MyBase.Columns("CostTotalBlock")
            Me.columnCostTotalClass = MyBase.Columns("CostTotalClass")
            Me.columnCostTotalTotal = MyBase.Columns("CostTotalTotal")
            Me.columnBlockDescriptor = MyBase.Columns("BlockDescriptor")
            Me.columnCashTopHeader = MyBase.Columns("CashTopHeader")
            Me.columnCashDescriptor = MyBase.Columns("CashDescriptor")
            Me.columnCashString = MyBase.Columns("CashString")
            Me.columnCashHeaderOne = MyBase.Columns("CashHeaderOne")
            Me.columnCashValueOne = MyBase.Columns("CashValueOne")
            Me.columnCashSummaryOne = MyBase.Columns("CashSummaryOne")
            Me.columnCashHeaderTwo = MyBase.Columns("CashHeaderTwo")
            Me.columnCashValueTwo = MyBase.Columns("CashValueTwo")
            Me.columnCashSummaryTwo = MyBase.Columns("CashSummaryTwo")
            Me.columnCashHeaderThree = MyBase.Columns("CashHeaderThree")
            Me.columnCashValueThree = MyBase.Columns("CashValueThree")
            Me.columnCashSummaryThree = MyBase.Columns("CashSummaryThree")
            Me.columnCashHeaderFour = MyBase.Columns("CashHeaderFour")
            Me.columnCashValueFour = MyBase.Columns("CashValueFour")
            Me.columnCashSummaryFour = MyBase.Columns("CashSummaryFour")
            Me.columnCashHeaderFive = MyBase.Columns("CashHeaderFive")
            Me.columnCashValueFive = MyBase.Columns("CashValueFive")
            Me.columnCashSummaryFive = MyBase.Columns("CashSummaryFive")
            Me.columnCashHeaderSix = MyBase.Columns("CashHeaderSix")
            Me.columnCashValueSix = MyBase.Columns("CashValueSix")
            Me.columnCashSummarySix = MyBase.Columns("CashSummarySix")
            Me.columnCashHeaderSeven = MyBase.Columns("CashHeaderSeven")
            Me.columnCashValueSeven = MyBase.Columns("CashValueSeven")
            Me.columnCashSummarySeven = MyBase.Columns("CashSummarySeven")
            Me.columnCashHeaderEight = MyBase.Columns("CashHeaderEight")
            Me.columnCashValueEight = MyBase.Columns("CashValueEight")
            Me.columnCashSummaryEight = MyBase.Columns("CashSummaryEight")
            Me.columnCashHeaderNine = MyBase.Columns("CashHeaderNine")
            Me.columnCashValueNine = MyBase.Columns("CashValueNine")
            Me.columnCashSummaryNine = MyBase.Columns("CashSummaryNine")
            Me.columnCashHeaderTen = MyBase.Columns("CashHeaderTen")
            Me.columnCashValueTen = MyBase.Columns("CashValueTen")
            Me.columnCashSummaryTen = MyBase.Columns("CashSummaryTen")
            Me.columnCashHeaderEleven = MyBase.Columns("CashHeaderEleven")
            Me.columnCashValueEleven = MyBase.Columns("CashValueEleven")
            Me.columnCashSummaryEleven = MyBase.Columns("CashSummaryEleven")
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
            Me.columnQtyOwnedAsset = New Global.System.Data.DataColumn("QtyOwnedAsset", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQtyOwnedAsset)
            Me.columnQtyOwnedBlockTotal = New Global.System.Data.DataColumn("QtyOwnedBlockTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQtyOwnedBlockTotal)
            Me.columnQtyOwnedClassTotal = New Global.System.Data.DataColumn("QtyOwnedClassTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQtyOwnedClassTotal)
            Me.columnCostPerUnitAsset = New Global.System.Data.DataColumn("CostPerUnitAsset", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostPerUnitAsset)
            Me.columnCostPerUnitBlockTotal = New Global.System.Data.DataColumn("CostPerUnitBlockTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostPerUnitBlockTotal)
            Me.columnCostPerUnitClassTotal = New Global.System.Data.DataColumn("CostPerUnitClassTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostPerUnitClassTotal)
            Me.columnCostPerUnitFullTotal = New Global.System.Data.DataColumn("CostPerUnitFullTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostPerUnitFullTotal)
            Me.columnIncomeAsset = New Global.System.Data.DataColumn("IncomeAsset", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIncomeAsset)
            Me.columnIncomeBlockTotal = New Global.System.Data.DataColumn("IncomeBlockTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIncomeBlockTotal)
            Me.columnIncomeClassTotal = New Global.System.Data.DataColumn("IncomeClassTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIncomeClassTotal)
            Me.columnIncomeFullTotal = New Global.System.Data.DataColumn("IncomeFullTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIncomeFullTotal)
            Me.columnYieldByCostAsset = New Global.System.Data.DataColumn("YieldByCostAsset", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnYieldByCostAsset)
            Me.columnYieldByCostBlockTotal = New Global.System.Data.DataColumn("YieldByCostBlockTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnYieldByCostBlockTotal)
            Me.columnYieldByCostClassTotal = New Global.System.Data.DataColumn("YieldByCostClassTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnYieldByCostClassTotal)
            Me.columnYieldByCostFullTotal = New Global.System.Data.DataColumn("YieldByCostFullTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnYieldByCostFullTotal)
            Me.columnYieldByMarketAsset = New Global.System.Data.DataColumn("YieldByMarketAsset", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnYieldByMarketAsset)
            Me.columnYieldByMarketBlockTotal = New Global.System.Data.DataColumn("YieldByMarketBlockTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnYieldByMarketBlockTotal)
            Me.columnYieldByMarketClassTotal = New Global.System.Data.DataColumn("YieldByMarketClassTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnYieldByMarketClassTotal)
            Me.columnYieldByMarketFullTotal = New Global.System.Data.DataColumn("YieldByMarketFullTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnYieldByMarketFullTotal)
            Me.columnMarketPerUnitAsset = New Global.System.Data.DataColumn("MarketPerUnitAsset", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarketPerUnitAsset)
            Me.columnMarketPerUnitBlockTotal = New Global.System.Data.DataColumn("MarketPerUnitBlockTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarketPerUnitBlockTotal)
            Me.columnMarketPerUnitClassTotal = New Global.System.Data.DataColumn("MarketPerUnitClassTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarketPerUnitClassTotal)
            Me.columnMarketPerUnitFullTotal = New Global.System.Data.DataColumn("MarketPerUnitFullTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarketPerUnitFullTotal)
            Me.columnMarketTotalAsset = New Global.System.Data.DataColumn("MarketTotalAsset", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarketTotalAsset)
            Me.columnMarketTotalBlockTotal = New Global.System.Data.DataColumn("MarketTotalBlockTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarketTotalBlockTotal)
            Me.columnMarketTotalClassTotal = New Global.System.Data.DataColumn("MarketTotalClassTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarketTotalClassTotal)
            Me.columnMarketTotalFullTotal = New Global.System.Data.DataColumn("MarketTotalFullTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarketTotalFullTotal)
            Me.columnCostTotalAsset = New Global.System.Data.DataColumn("CostTotalAsset", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostTotalAsset)
            Me.columnCostTotalBlock = New Global.System.Data.DataColumn("CostTotalBlock", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostTotalBlock)
            Me.columnCostTotalClass = New Global.System.Data.DataColumn("CostTotalClass", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostTotalClass)
            Me.columnCostTotalTotal = New Global.System.Data.DataColumn("CostTotalTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostTotalTotal)
            Me.columnBlockDescriptor = New Global.System.Data.DataColumn("BlockDescriptor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBlockDescriptor)
            Me.columnCashTopHeader = New Global.System.Data.DataColumn("CashTopHeader", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashTopHeader)
            Me.columnCashDescriptor = New Global.System.Data.DataColumn("CashDescriptor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashDescriptor)
            Me.columnCashString = New Global.System.Data.DataColumn("CashString", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashString)
            Me.columnCashHeaderOne = New Global.System.Data.DataColumn("CashHeaderOne", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashHeaderOne)
            Me.columnCashValueOne = New Global.System.Data.DataColumn("CashValueOne", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashValueOne)
            Me.columnCashSummaryOne = New Global.System.Data.DataColumn("CashSummaryOne", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashSummaryOne)
            Me.columnCashHeaderTwo = New Global.System.Data.DataColumn("CashHeaderTwo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashHeaderTwo)
            Me.columnCashValueTwo = New Global.System.Data.DataColumn("CashValueTwo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashValueTwo)
            Me.columnCashSummaryTwo = New Global.System.Data.DataColumn("CashSummaryTwo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashSummaryTwo)
            Me.columnCashHeaderThree = New Global.System.Data.DataColumn("CashHeaderThree", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashHeaderThree)
            Me.columnCashValueThree = New Global.System.Data.DataColumn("CashValueThree", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashValueThree)
            Me.columnCashSummaryThree = New Global.System.Data.DataColumn("CashSummaryThree", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashSummaryThree)
            Me.columnCashHeaderFour = New Global.System.Data.DataColumn("CashHeaderFour", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashHeaderFour)
            Me.columnCashValueFour = New Global.System.Data.DataColumn("CashValueFour", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashValueFour)
            Me.columnCashSummaryFour = New Global.System.Data.DataColumn("CashSummaryFour", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashSummaryFour)
            Me.columnCashHeaderFive = New Global.System.Data.DataColumn("CashHeaderFive", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashHeaderFive)
            Me.columnCashValueFive = New Global.System.Data.DataColumn("CashValueFive", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashValueFive)
            Me.columnCashSummaryFive = New Global.System.Data.DataColumn("CashSummaryFive", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashSummaryFive)
            Me.columnCashHeaderSix = New Global.System.Data.DataColumn("CashHeaderSix", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashHeaderSix)
            Me.columnCashValueSix = New Global.System.Data.DataColumn("CashValueSix", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashValueSix)
            Me.columnCashSummarySix = New Global.System.Data.DataColumn("CashSummarySix", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashSummarySix)
            Me.columnCashHeaderSeven = New Global.System.Data.DataColumn("CashHeaderSeven", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashHeaderSeven)
            Me.columnCashValueSeven = New Global.System.Data.DataColumn("CashValueSeven", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashValueSeven)
            Me.columnCashSummarySeven = New Global.System.Data.DataColumn("CashSummarySeven", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashSummarySeven)
            Me.columnCashHeaderEight = New Global.System.Data.DataColumn("CashHeaderEight", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashHeaderEight)
            Me.columnCashValueEight = New Global.System.Data.DataColumn("CashValueEight", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashValueEight)
            Me.columnCashSummaryEight = New Global.System.Data.DataColumn("CashSummaryEight", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashSummaryEight)
            Me.columnCashHeaderNine = New Global.System.Data.DataColumn("CashHeaderNine", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashHeaderNine)
            Me.columnCashValueNine = New Global.System.Data.DataColumn("CashValueNine", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashValueNine)
            Me.columnCashSummaryNine = New Global.System.Data.DataColumn("CashSummaryNine", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashSummaryNine)
            Me.columnCashHeaderTen = New Global.System.Data.DataColumn("CashHeaderTen", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashHeaderTen)
            Me.columnCashValueTen = New Global.System.Data.DataColumn("CashValueTen", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashValueTen)
            Me.columnCashSummaryTen = New Global.System.Data.DataColumn("CashSummaryTen", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashSummaryTen)
            Me.columnCashHeaderEleven = New Global.System.Data.DataColumn("CashHeaderEleven", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashHeaderEleven)
            Me.columnCashValueEleven = New Global.System.Data.DataColumn("CashValueEleven", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashValueEleven)
            Me.columnCashSummaryEleven = New Global.System.Data.DataColumn("CashSummaryEleven", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashSummaryEleven)
            Me.columnQtyOwnedAsset.Caption = "Descriptor"
            Me.columnQtyOwnedBlockTotal.Caption = "AssetQty"
            Me.columnQtyOwnedClassTotal.Caption = "BlockQty"
            Me.columnCostPerUnitAsset.Caption = "ClassQty"
            Me.columnCostPerUnitBlockTotal.Caption = "FullQty"
            Me.columnCostPerUnitClassTotal.Caption = "AssetCostAvg"
            Me.columnCostPerUnitFullTotal.Caption = "BlockCostAvg"
            Me.columnIncomeAsset.Caption = "ClassCostAvg"
            Me.columnIncomeBlockTotal.Caption = "FullCostAvg"
            Me.columnIncomeClassTotal.Caption = "AssetMarketAvg"
            Me.columnIncomeFullTotal.Caption = "BlockMarketAvg"
            Me.columnYieldByCostAsset.Caption = "ClassMarketAvg"
            Me.columnYieldByCostBlockTotal.Caption = "FullMarketAvg"
            Me.columnYieldByCostClassTotal.Caption = "AssetCost"
            Me.columnYieldByCostFullTotal.Caption = "BlockCost"
            Me.columnYieldByMarketAsset.Caption = "ClassCost"
            Me.columnYieldByMarketBlockTotal.Caption = "FullCost"
            Me.columnYieldByMarketClassTotal.Caption = "AssetMarket"
            Me.columnYieldByMarketFullTotal.Caption = "BlockMarket"
            Me.columnMarketPerUnitAsset.Caption = "ClassMarket"
            Me.columnMarketPerUnitBlockTotal.Caption = "FullMarket"
            Me.columnMarketPerUnitClassTotal.Caption = "AssetUnrealGainLoss"
            Me.columnMarketPerUnitFullTotal.Caption = "BlockUnrealGainLoss"
            Me.columnMarketTotalAsset.Caption = "ClassUnrealGainLoss"
            Me.columnMarketTotalBlockTotal.Caption = "FullUnrealGainLoss"
            Me.columnMarketTotalClassTotal.Caption = "AssetPctGainLoss"
            Me.columnMarketTotalFullTotal.Caption = "BlockPctGainLoss"
            Me.columnCostTotalAsset.Caption = "ClassPctGainLoss"
            Me.columnCostTotalBlock.Caption = "FullPctGainLoss"
            Me.columnCostTotalClass.Caption = "CashTopHeader"
            Me.columnCostTotalTotal.Caption = "CashDescriptor"
            Me.columnBlockDescriptor.Caption = "CashString"
            Me.columnCashTopHeader.Caption = "CashHeaderOne"
            Me.columnCashDescriptor.Caption = "CashValueOne"
            Me.columnCashString.Caption = "CashSummaryOne"
            Me.columnCashHeaderOne.Caption = "CashHeaderTwo"
            Me.columnCashValueOne.Caption = "CashValueTwo"
            Me.columnCashSummaryOne.Caption = "CashSummaryTwo"
            Me.columnCashHeaderTwo.Caption = "CashHeaderThree"
            Me.columnCashValueTwo.Caption = "CashValueThree"
            Me.columnCashSummaryTwo.Caption = "CashSummaryThree"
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
            If (Not (Me.AssetTableRowChangedEvent) Is Nothing) Then
                RaiseEvent AssetTableRowChanged(Me, New AssetTableRowChangeEvent(CType(e.Row,AssetTableRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.AssetTableRowChangingEvent) Is Nothing) Then
                RaiseEvent AssetTableRowChanging(Me, New AssetTableRowChangeEvent(CType(e.Row,AssetTableRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.AssetTableRowDeletedEvent) Is Nothing) Then
                RaiseEvent AssetTableRowDeleted(Me, New AssetTableRowChangeEvent(CType(e.Row,AssetTableRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.AssetTableRowDeletingEvent) Is Nothing) Then
                RaiseEvent AssetTableRowDeleting(Me, New AssetTableRowChangeEvent(CType(e.Row,AssetTableRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveAssetTableRow(ByVal row As AssetTableRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As AssetYieldSet = New AssetYieldSet()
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
        Public Property QtyOwnedAsset() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.QtyOwnedAssetColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'QtyOwnedAsset' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.QtyOwnedAssetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QtyOwnedBlockTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.QtyOwnedBlockTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'QtyOwnedBlockTotal' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.QtyOwnedBlockTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QtyOwnedClassTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.QtyOwnedClassTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'QtyOwnedClassTotal' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.QtyOwnedClassTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CostPerUnitAsset() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CostPerUnitAssetColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CostPerUnitAsset' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CostPerUnitAssetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CostPerUnitBlockTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CostPerUnitBlockTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CostPerUnitBlockTotal' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CostPerUnitBlockTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CostPerUnitClassTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CostPerUnitClassTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CostPerUnitClassTotal' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CostPerUnitClassTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CostPerUnitFullTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CostPerUnitFullTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CostPerUnitFullTotal' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CostPerUnitFullTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IncomeAsset() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.IncomeAssetColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IncomeAsset' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.IncomeAssetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IncomeBlockTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.IncomeBlockTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IncomeBlockTotal' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.IncomeBlockTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IncomeClassTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.IncomeClassTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IncomeClassTotal' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.IncomeClassTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IncomeFullTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.IncomeFullTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IncomeFullTotal' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.IncomeFullTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property YieldByCostAsset() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.YieldByCostAssetColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'YieldByCostAsset' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.YieldByCostAssetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property YieldByCostBlockTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.YieldByCostBlockTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'YieldByCostBlockTotal' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.YieldByCostBlockTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property YieldByCostClassTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.YieldByCostClassTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'YieldByCostClassTotal' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.YieldByCostClassTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property YieldByCostFullTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.YieldByCostFullTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'YieldByCostFullTotal' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.YieldByCostFullTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property YieldByMarketAsset() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.YieldByMarketAssetColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'YieldByMarketAsset' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.YieldByMarketAssetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property YieldByMarketBlockTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.YieldByMarketBlockTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'YieldByMarketBlockTotal' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.YieldByMarketBlockTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property YieldByMarketClassTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.YieldByMarketClassTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'YieldByMarketClassTotal' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.YieldByMarketClassTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property YieldByMarketFullTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.YieldByMarketFullTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'YieldByMarketFullTotal' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.YieldByMarketFullTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MarketPerUnitAsset() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.MarketPerUnitAssetColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MarketPerUnitAsset' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.MarketPerUnitAssetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MarketPerUnitBlockTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.MarketPerUnitBlockTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MarketPerUnitBlockTotal' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.MarketPerUnitBlockTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MarketPerUnitClassTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.MarketPerUnitClassTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MarketPerUnitClassTotal' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.MarketPerUnitClassTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MarketPerUnitFullTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.MarketPerUnitFullTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MarketPerUnitFullTotal' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.MarketPerUnitFullTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MarketTotalAsset() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.MarketTotalAssetColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MarketTotalAsset' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.MarketTotalAssetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MarketTotalBlockTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.MarketTotalBlockTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MarketTotalBlockTotal' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.MarketTotalBlockTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MarketTotalClassTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.MarketTotalClassTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MarketTotalClassTotal' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.MarketTotalClassTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MarketTotalFullTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.MarketTotalFullTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MarketTotalFullTotal' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.MarketTotalFullTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CostTotalAsset() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CostTotalAssetColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CostTotalAsset' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CostTotalAssetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CostTotalBlock() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CostTotalBlockColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CostTotalBlock' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CostTotalBlockColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CostTotalClass() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CostTotalClassColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CostTotalClass' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CostTotalClassColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CostTotalTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CostTotalTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CostTotalTotal' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CostTotalTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BlockDescriptor() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.BlockDescriptorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BlockDescriptor' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.BlockDescriptorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashTopHeader() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashTopHeaderColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashTopHeader' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashTopHeaderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashDescriptor() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashDescriptorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashDescriptor' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashDescriptorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashString() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashStringColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashString' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashStringColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashHeaderOne() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashHeaderOneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashHeaderOne' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashHeaderOneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashValueOne() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashValueOneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashValueOne' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashValueOneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashSummaryOne() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashSummaryOneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashSummaryOne' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashSummaryOneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashHeaderTwo() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashHeaderTwoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashHeaderTwo' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashHeaderTwoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashValueTwo() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashValueTwoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashValueTwo' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashValueTwoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashSummaryTwo() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashSummaryTwoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashSummaryTwo' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashSummaryTwoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashHeaderThree() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashHeaderThreeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashHeaderThree' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashHeaderThreeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashValueThree() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashValueThreeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashValueThree' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashValueThreeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashSummaryThree() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashSummaryThreeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashSummaryThree' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashSummaryThreeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashHeaderFour() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashHeaderFourColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashHeaderFour' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashHeaderFourColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashValueFour() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashValueFourColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashValueFour' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashValueFourColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashSummaryFour() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashSummaryFourColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashSummaryFour' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashSummaryFourColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashHeaderFive() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashHeaderFiveColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashHeaderFive' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashHeaderFiveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashValueFive() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashValueFiveColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashValueFive' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashValueFiveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashSummaryFive() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashSummaryFiveColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashSummaryFive' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashSummaryFiveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashHeaderSix() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashHeaderSixColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashHeaderSix' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashHeaderSixColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashValueSix() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashValueSixColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashValueSix' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashValueSixColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashSummarySix() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashSummarySixColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashSummarySix' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashSummarySixColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashHeaderSeven() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashHeaderSevenColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashHeaderSeven' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashHeaderSevenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashValueSeven() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashValueSevenColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashValueSeven' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashValueSevenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashSummarySeven() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashSummarySevenColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashSummarySeven' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashSummarySevenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashHeaderEight() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashHeaderEightColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashHeaderEight' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashHeaderEightColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashValueEight() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashValueEightColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashValueEight' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashValueEightColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashSummaryEight() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashSummaryEightColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashSummaryEight' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashSummaryEightColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashHeaderNine() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashHeaderNineColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashHeaderNine' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashHeaderNineColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashValueNine() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashValueNineColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashValueNine' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashValueNineColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashSummaryNine() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashSummaryNineColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashSummaryNine' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashSummaryNineColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashHeaderTen() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashHeaderTenColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashHeaderTen' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashHeaderTenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashValueTen() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashValueTenColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashValueTen' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashValueTenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashSummaryTen() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashSummaryTenColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashSummaryTen' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashSummaryTenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashHeaderEleven() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashHeaderElevenColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashHeaderEleven' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashHeaderElevenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashValueEleven() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashValueElevenColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashValueEleven' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashValueElevenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashSummaryEleven() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashSummaryElevenColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashSummaryEleven' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashSummaryElevenColumn) = value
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
        Public Function IsQtyOwnedAssetNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.QtyOwnedAssetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQtyOwnedAssetNull()
            Me(Me.tableAssetTable.QtyOwnedAssetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQtyOwnedBlockTotalNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.QtyOwnedBlockTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQtyOwnedBlockTotalNull()
            Me(Me.tableAssetTable.QtyOwnedBlockTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQtyOwnedClassTotalNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.QtyOwnedClassTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQtyOwnedClassTotalNull()
            Me(Me.tableAssetTable.QtyOwnedClassTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCostPerUnitAssetNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CostPerUnitAssetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCostPerUnitAssetNull()
            Me(Me.tableAssetTable.CostPerUnitAssetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCostPerUnitBlockTotalNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CostPerUnitBlockTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCostPerUnitBlockTotalNull()
            Me(Me.tableAssetTable.CostPerUnitBlockTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCostPerUnitClassTotalNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CostPerUnitClassTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCostPerUnitClassTotalNull()
            Me(Me.tableAssetTable.CostPerUnitClassTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCostPerUnitFullTotalNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CostPerUnitFullTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCostPerUnitFullTotalNull()
            Me(Me.tableAssetTable.CostPerUnitFullTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIncomeAssetNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.IncomeAssetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIncomeAssetNull()
            Me(Me.tableAssetTable.IncomeAssetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIncomeBlockTotalNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.IncomeBlockTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIncomeBlockTotalNull()
            Me(Me.tableAssetTable.IncomeBlockTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIncomeClassTotalNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.IncomeClassTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIncomeClassTotalNull()
            Me(Me.tableAssetTable.IncomeClassTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIncomeFullTotalNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.IncomeFullTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIncomeFullTotalNull()
            Me(Me.tableAssetTable.IncomeFullTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsYieldByCostAssetNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.YieldByCostAssetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetYieldByCostAssetNull()
            Me(Me.tableAssetTable.YieldByCostAssetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsYieldByCostBlockTotalNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.YieldByCostBlockTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetYieldByCostBlockTotalNull()
            Me(Me.tableAssetTable.YieldByCostBlockTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsYieldByCostClassTotalNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.YieldByCostClassTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetYieldByCostClassTotalNull()
            Me(Me.tableAssetTable.YieldByCostClassTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsYieldByCostFullTotalNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.YieldByCostFullTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetYieldByCostFullTotalNull()
            Me(Me.tableAssetTable.YieldByCostFullTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsYieldByMarketAssetNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.YieldByMarketAssetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetYieldByMarketAssetNull()
            Me(Me.tableAssetTable.YieldByMarketAssetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsYieldByMarketBlockTotalNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.YieldByMarketBlockTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetYieldByMarketBlockTotalNull()
            Me(Me.tableAssetTable.YieldByMarketBlockTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsYieldByMarketClassTotalNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.YieldByMarketClassTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetYieldByMarketClassTotalNull()
            Me(Me.tableAssetTable.YieldByMarketClassTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsYieldByMarketFullTotalNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.YieldByMarketFullTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetYieldByMarketFullTotalNull()
            Me(Me.tableAssetTable.YieldByMarketFullTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMarketPerUnitAssetNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.MarketPerUnitAssetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMarketPerUnitAssetNull()
            Me(Me.tableAssetTable.MarketPerUnitAssetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMarketPerUnitBlockTotalNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.MarketPerUnitBlockTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMarketPerUnitBlockTotalNull()
            Me(Me.tableAssetTable.MarketPerUnitBlockTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMarketPerUnitClassTotalNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.MarketPerUnitClassTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMarketPerUnitClassTotalNull()
            Me(Me.tableAssetTable.MarketPerUnitClassTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMarketPerUnitFullTotalNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.MarketPerUnitFullTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMarketPerUnitFullTotalNull()
            Me(Me.tableAssetTable.MarketPerUnitFullTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMarketTotalAssetNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.MarketTotalAssetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMarketTotalAssetNull()
            Me(Me.tableAssetTable.MarketTotalAssetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMarketTotalBlockTotalNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.MarketTotalBlockTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMarketTotalBlockTotalNull()
            Me(Me.tableAssetTable.MarketTotalBlockTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMarketTotalClassTotalNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.MarketTotalClassTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMarketTotalClassTotalNull()
            Me(Me.tableAssetTable.MarketTotalClassTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMarketTotalFullTotalNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.MarketTotalFullTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMarketTotalFullTotalNull()
            Me(Me.tableAssetTable.MarketTotalFullTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCostTotalAssetNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CostTotalAssetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCostTotalAssetNull()
            Me(Me.tableAssetTable.CostTotalAssetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCostTotalBlockNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CostTotalBlockColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCostTotalBlockNull()
            Me(Me.tableAssetTable.CostTotalBlockColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCostTotalClassNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CostTotalClassColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCostTotalClassNull()
            Me(Me.tableAssetTable.CostTotalClassColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCostTotalTotalNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CostTotalTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCostTotalTotalNull()
            Me(Me.tableAssetTable.CostTotalTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBlockDescriptorNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.BlockDescriptorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBlockDescriptorNull()
            Me(Me.tableAssetTable.BlockDescriptorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashTopHeaderNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashTopHeaderColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashTopHeaderNull()
            Me(Me.tableAssetTable.CashTopHeaderColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashDescriptorNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashDescriptorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashDescriptorNull()
            Me(Me.tableAssetTable.CashDescriptorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashStringNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashStringColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashStringNull()
            Me(Me.tableAssetTable.CashStringColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashHeaderOneNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashHeaderOneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashHeaderOneNull()
            Me(Me.tableAssetTable.CashHeaderOneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashValueOneNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashValueOneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashValueOneNull()
            Me(Me.tableAssetTable.CashValueOneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashSummaryOneNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashSummaryOneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashSummaryOneNull()
            Me(Me.tableAssetTable.CashSummaryOneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashHeaderTwoNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashHeaderTwoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashHeaderTwoNull()
            Me(Me.tableAssetTable.CashHeaderTwoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashValueTwoNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashValueTwoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashValueTwoNull()
            Me(Me.tableAssetTable.CashValueTwoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashSummaryTwoNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashSummaryTwoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashSummaryTwoNull()
            Me(Me.tableAssetTable.CashSummaryTwoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashHeaderThreeNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashHeaderThreeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashHeaderThreeNull()
            Me(Me.tableAssetTable.CashHeaderThreeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashValueThreeNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashValueThreeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashValueThreeNull()
            Me(Me.tableAssetTable.CashValueThreeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashSummaryThreeNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashSummaryThreeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashSummaryThreeNull()
            Me(Me.tableAssetTable.CashSummaryThreeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashHeaderFourNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashHeaderFourColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashHeaderFourNull()
            Me(Me.tableAssetTable.CashHeaderFourColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashValueFourNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashValueFourColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashValueFourNull()
            Me(Me.tableAssetTable.CashValueFourColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashSummaryFourNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashSummaryFourColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashSummaryFourNull()
            Me(Me.tableAssetTable.CashSummaryFourColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashHeaderFiveNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashHeaderFiveColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashHeaderFiveNull()
            Me(Me.tableAssetTable.CashHeaderFiveColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashValueFiveNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashValueFiveColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashValueFiveNull()
            Me(Me.tableAssetTable.CashValueFiveColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashSummaryFiveNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashSummaryFiveColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashSummaryFiveNull()
            Me(Me.tableAssetTable.CashSummaryFiveColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashHeaderSixNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashHeaderSixColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashHeaderSixNull()
            Me(Me.tableAssetTable.CashHeaderSixColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashValueSixNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashValueSixColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashValueSixNull()
            Me(Me.tableAssetTable.CashValueSixColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashSummarySixNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashSummarySixColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashSummarySixNull()
            Me(Me.tableAssetTable.CashSummarySixColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashHeaderSevenNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashHeaderSevenColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashHeaderSevenNull()
            Me(Me.tableAssetTable.CashHeaderSevenColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashValueSevenNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashValueSevenColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashValueSevenNull()
            Me(Me.tableAssetTable.CashValueSevenColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashSummarySevenNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashSummarySevenColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashSummarySevenNull()
            Me(Me.tableAssetTable.CashSummarySevenColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashHeaderEightNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashHeaderEightColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashHeaderEightNull()
            Me(Me.tableAssetTable.CashHeaderEightColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashValueEightNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashValueEightColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashValueEightNull()
            Me(Me.tableAssetTable.CashValueEightColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashSummaryEightNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashSummaryEightColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashSummaryEightNull()
            Me(Me.tableAssetTable.CashSummaryEightColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashHeaderNineNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashHeaderNineColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashHeaderNineNull()
            Me(Me.tableAssetTable.CashHeaderNineColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashValueNineNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashValueNineColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashValueNineNull()
            Me(Me.tableAssetTable.CashValueNineColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashSummaryNineNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashSummaryNineColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashSummaryNineNull()
            Me(Me.tableAssetTable.CashSummaryNineColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashHeaderTenNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashHeaderTenColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashHeaderTenNull()
            Me(Me.tableAssetTable.CashHeaderTenColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashValueTenNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashValueTenColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashValueTenNull()
            Me(Me.tableAssetTable.CashValueTenColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashSummaryTenNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashSummaryTenColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashSummaryTenNull()
            Me(Me.tableAssetTable.CashSummaryTenColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashHeaderElevenNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashHeaderElevenColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashHeaderElevenNull()
            Me(Me.tableAssetTable.CashHeaderElevenColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashValueElevenNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashValueElevenColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashValueElevenNull()
            Me(Me.tableAssetTable.CashValueElevenColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashSummaryElevenNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashSummaryElevenColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashSummaryElevenNull()
            Me(Me.tableAssetTable.CashSummaryElevenColumn) = Global.System.Convert.DBNull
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
