Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("AssetSummarySet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class AssetSummarySet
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
        Dim cln As AssetSummarySet = CType(MyBase.Clone,AssetSummarySet)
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
        Me.DataSetName = "AssetSummarySet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/AssetSummarySet.xsd"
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
        Dim ds As AssetSummarySet = New AssetSummarySet()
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
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class AssetTableDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnAssetName As Global.System.Data.DataColumn
        
        Private columnAssetCode As Global.System.Data.DataColumn
        
        Private columnAssetClassNumber As Global.System.Data.DataColumn
        
        Private columnAssetClassName As Global.System.Data.DataColumn
        
        Private columnDescriptor As Global.System.Data.DataColumn
        
        Private columnAssetQty As Global.System.Data.DataColumn
        
        Private columnBlockQty As Global.System.Data.DataColumn
        
        Private columnClassQty As Global.System.Data.DataColumn
        
        Private columnFullQty As Global.System.Data.DataColumn
        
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
        
        Private columnAssetUnrealGainLoss As Global.System.Data.DataColumn
        
        Private columnBlockUnrealGainLoss As Global.System.Data.DataColumn
        
        Private columnClassUnrealGainLoss As Global.System.Data.DataColumn
        
        Private columnFullUnrealGainLoss As Global.System.Data.DataColumn
        
        Private columnAssetPctGainLoss As Global.System.Data.DataColumn
        
        Private columnBlockPctGainLoss As Global.System.Data.DataColumn
        
        Private columnClassPctGainLoss As Global.System.Data.DataColumn
        
        Private columnFullPctGainLoss As Global.System.Data.DataColumn
        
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
        
        Private columnCashHeaderTwelve As Global.System.Data.DataColumn
        
        Private columnCashValueTwelve As Global.System.Data.DataColumn
        
        Private columnCashSummaryTwelve As Global.System.Data.DataColumn
        
        Private columnAssetPctTotal As Global.System.Data.DataColumn
        
        Private columnBlockPctTotal As Global.System.Data.DataColumn
        
        Private columnClassPctTotal As Global.System.Data.DataColumn
        
        Private columnFullPctTotal As Global.System.Data.DataColumn
        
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
        Public ReadOnly Property AssetQtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetQty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BlockQtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBlockQty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClassQtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClassQty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FullQtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFullQty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AssetCostAvgColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetCostAvg
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BlockCostAvgColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBlockCostAvg
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClassCostAvgColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClassCostAvg
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FullCostAvgColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFullCostAvg
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AssetMarketAvgColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetMarketAvg
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BlockMarketAvgColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBlockMarketAvg
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClassMarketAvgColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClassMarketAvg
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FullMarketAvgColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFullMarketAvg
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AssetCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetCost
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BlockCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBlockCost
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClassCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClassCost
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FullCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFullCost
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AssetMarketColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetMarket
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BlockMarketColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBlockMarket
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClassMarketColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClassMarket
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FullMarketColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFullMarket
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AssetUnrealGainLossColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetUnrealGainLoss
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BlockUnrealGainLossColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBlockUnrealGainLoss
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClassUnrealGainLossColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClassUnrealGainLoss
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FullUnrealGainLossColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFullUnrealGainLoss
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AssetPctGainLossColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetPctGainLoss
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BlockPctGainLossColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBlockPctGainLoss
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClassPctGainLossColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClassPctGainLoss
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FullPctGainLossColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFullPctGainLoss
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashHeaderTwelveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashHeaderTwelve
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashValueTwelveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashValueTwelve
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CashSummaryTwelveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCashSummaryTwelve
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AssetPctTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetPctTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BlockPctTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBlockPctTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClassPctTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClassPctTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FullPctTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFullPctTotal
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
                    ByVal Descriptor As String,  _
                    ByVal AssetQty As String,  _
                    ByVal BlockQty As String,  _
                    ByVal ClassQty As String,  _
                    ByVal FullQty As String,  _
                    ByVal AssetCostAvg As String,  _
                    ByVal BlockCostAvg As String,  _
                    ByVal ClassCostAvg As String,  _
                    ByVal FullCostAvg As String,  _
                    ByVal AssetMarketAvg As String,  _
                    ByVal BlockMarketAvg As String,  _
                    ByVal ClassMarketAvg As String,  _
                    ByVal FullMarketAvg As String,  _
                    ByVal AssetCost As String,  _
                    ByVal BlockCost As String,  _
                    ByVal ClassCost As String,  _
                    ByVal FullCost As String,  _
                    ByVal AssetMarket As String,  _
                    ByVal BlockMarket As String,  _
                    ByVal ClassMarket As String,  _
                    ByVal FullMarket As String,  _
                    ByVal AssetUnrealGainLoss As String,  _
                    ByVal BlockUnrealGainLoss As String,  _
                    ByVal ClassUnrealGainLoss As String,  _
                    ByVal FullUnrealGainLoss As String,  _
                    ByVal AssetPctGainLoss As String,  _
                    ByVal BlockPctGainLoss As String,  _
                    ByVal ClassPctGainLoss As String,  _
                    ByVal FullPctGainLoss As String,  _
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
                    ByVal CashSummaryEleven As String,  _
                    ByVal CashHeaderTwelve As String,  _
                    ByVal CashValueTwelve As String,  _
                    ByVal CashSummaryTwelve As String,  _
                    ByVal AssetPctTotal As String,  _
                    ByVal BlockPctTotal As String,  _
                    ByVal ClassPctTotal As String,  _
                    ByVal FullPctTotal As String) As AssetTableRow
            Dim rowAssetTableRow As AssetTableRow = CType(Me.NewRow,AssetTableRow)
            Dim columnValuesArray() As Object = New Object() {AssetName, AssetCode, AssetClassNumber, AssetClassName, Descriptor, AssetQty, BlockQty, ClassQty, FullQty, AssetCostAvg, BlockCostAvg, ClassCostAvg, FullCostAvg, AssetMarketAvg, BlockMarketAvg, ClassMarketAvg, FullMarketAvg, AssetCost, BlockCost, ClassCost, FullCost, AssetMarket, BlockMarket, ClassMarket, FullMarket, AssetUnrealGainLoss, BlockUnrealGainLoss, ClassUnrealGainLoss, FullUnrealGainLoss, AssetPctGainLoss, BlockPctGainLoss, ClassPctGainLoss, FullPctGainLoss, CashTopHeader, CashDescriptor, CashString, CashHeaderOne, CashValueOne, CashSummaryOne, CashHeaderTwo, CashValueTwo, CashSummaryTwo, CashHeaderThree, CashValueThree, CashSummaryThree, CashHeaderFour, CashValueFour, CashSummaryFour, CashHeaderFive, CashValueFive, CashSummaryFive, CashHeaderSix, CashValueSix, CashSummarySix, CashHeaderSeven, CashValueSeven, CashSummarySeven, CashHeaderEight, CashValueEight, CashSummaryEight, CashHeaderNine, CashValueNine, CashSummaryNine, CashHeaderTen, CashValueTen, CashSummaryTen, CashHeaderEleven, CashValueEleven, CashSummaryEleven, CashHeaderTwelve, CashValueTwelve, CashSummaryTwelve, AssetPctTotal, BlockPctTotal, ClassPctTotal, FullPctTotal}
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
            Me.columnAssetQty = MyBase.Columns("AssetQty")
            Me.columnBlockQty = MyBase.Columns("BlockQty")
            Me.columnClassQty = MyBase.Columns("ClassQty")
            Me.columnFullQty = MyBase.Columns("FullQty")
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
            Me.columnAssetUnrealGainLoss = MyBase.Columns("AssetUnrealGainLoss")
            Me.columnBlockUnrealGainLoss = MyBase.Columns("BlockUnrealGainLoss")
            Me.columnClassUnrealGainLoss = MyBase.Columns("ClassUnrealGainLoss")
            Me.columnFullUnrealGainLoss = MyBase.Columns("FullUnrealGainLoss")
            Me.columnAssetPctGainLoss = MyBase.Columns("AssetPctGainLoss")
            Me.columnBlockPctGainLoss = MyBase.Columns("BlockPctGainLoss")
            Me.columnClassPctGainLoss = MyBase.Columns("ClassPctGainLoss")
            Me.columnFullPctGainLoss = MyBase.Columns("FullPctGainLoss")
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
            Me.columnCashHeaderTwelve = MyBase.Columns("CashHeaderTwelve")
            Me.columnCashValueTwelve = MyBase.Columns("CashValueTwelve")
            Me.columnCashSummaryTwelve = MyBase.Columns("CashSummaryTwelve")
            Me.columnAssetPctTotal = MyBase.Columns("AssetPctTotal")
            Me.columnBlockPctTotal = MyBase.Columns("BlockPctTotal")
            Me.columnClassPctTotal = MyBase.Columns("ClassPctTotal")
            Me.columnFullPctTotal = MyBase.Columns("FullPctTotal")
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
            Me.columnAssetQty = New Global.System.Data.DataColumn("AssetQty", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetQty)
            Me.columnBlockQty = New Global.System.Data.DataColumn("BlockQty", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBlockQty)
            Me.columnClassQty = New Global.System.Data.DataColumn("ClassQty", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClassQty)
            Me.columnFullQty = New Global.System.Data.DataColumn("FullQty", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFullQty)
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
            Me.columnAssetUnrealGainLoss = New Global.System.Data.DataColumn("AssetUnrealGainLoss", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetUnrealGainLoss)
            Me.columnBlockUnrealGainLoss = New Global.System.Data.DataColumn("BlockUnrealGainLoss", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBlockUnrealGainLoss)
            Me.columnClassUnrealGainLoss = New Global.System.Data.DataColumn("ClassUnrealGainLoss", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClassUnrealGainLoss)
            Me.columnFullUnrealGainLoss = New Global.System.Data.DataColumn("FullUnrealGainLoss", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFullUnrealGainLoss)
            Me.columnAssetPctGainLoss = New Global.System.Data.DataColumn("AssetPctGainLoss", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetPctGainLoss)
            Me.columnBlockPctGainLoss = New Global.System.Data.DataColumn("BlockPctGainLoss", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBlockPctGainLoss)
            Me.columnClassPctGainLoss = New Global.System.Data.DataColumn("ClassPctGainLoss", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClassPctGainLoss)
            Me.columnFullPctGainLoss = New Global.System.Data.DataColumn("FullPctGainLoss", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFullPctGainLoss)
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
            Me.columnCashHeaderTwelve = New Global.System.Data.DataColumn("CashHeaderTwelve", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashHeaderTwelve)
            Me.columnCashValueTwelve = New Global.System.Data.DataColumn("CashValueTwelve", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashValueTwelve)
            Me.columnCashSummaryTwelve = New Global.System.Data.DataColumn("CashSummaryTwelve", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCashSummaryTwelve)
            Me.columnAssetPctTotal = New Global.System.Data.DataColumn("AssetPctTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetPctTotal)
            Me.columnBlockPctTotal = New Global.System.Data.DataColumn("BlockPctTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBlockPctTotal)
            Me.columnClassPctTotal = New Global.System.Data.DataColumn("ClassPctTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClassPctTotal)
            Me.columnFullPctTotal = New Global.System.Data.DataColumn("FullPctTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFullPctTotal)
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
            Dim ds As AssetSummarySet = New AssetSummarySet()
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
        Public Property AssetQty() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.AssetQtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetQty' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.AssetQtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BlockQty() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.BlockQtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BlockQty' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.BlockQtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClassQty() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ClassQtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClassQty' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ClassQtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FullQty() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.FullQtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FullQty' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.FullQtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AssetCostAvg() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.AssetCostAvgColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetCostAvg' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.AssetCostAvgColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BlockCostAvg() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.BlockCostAvgColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BlockCostAvg' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.BlockCostAvgColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClassCostAvg() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ClassCostAvgColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClassCostAvg' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ClassCostAvgColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FullCostAvg() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.FullCostAvgColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FullCostAvg' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.FullCostAvgColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AssetMarketAvg() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.AssetMarketAvgColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetMarketAvg' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.AssetMarketAvgColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BlockMarketAvg() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.BlockMarketAvgColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BlockMarketAvg' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.BlockMarketAvgColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClassMarketAvg() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ClassMarketAvgColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClassMarketAvg' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ClassMarketAvgColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FullMarketAvg() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.FullMarketAvgColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FullMarketAvg' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.FullMarketAvgColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AssetCost() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.AssetCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetCost' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.AssetCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BlockCost() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.BlockCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BlockCost' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.BlockCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClassCost() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ClassCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClassCost' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ClassCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FullCost() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.FullCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FullCost' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.FullCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AssetMarket() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.AssetMarketColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetMarket' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.AssetMarketColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BlockMarket() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.BlockMarketColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BlockMarket' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.BlockMarketColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClassMarket() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ClassMarketColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClassMarket' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ClassMarketColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FullMarket() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.FullMarketColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FullMarket' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.FullMarketColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AssetUnrealGainLoss() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.AssetUnrealGainLossColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetUnrealGainLoss' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.AssetUnrealGainLossColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BlockUnrealGainLoss() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.BlockUnrealGainLossColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BlockUnrealGainLoss' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.BlockUnrealGainLossColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClassUnrealGainLoss() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ClassUnrealGainLossColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClassUnrealGainLoss' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ClassUnrealGainLossColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FullUnrealGainLoss() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.FullUnrealGainLossColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FullUnrealGainLoss' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.FullUnrealGainLossColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AssetPctGainLoss() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.AssetPctGainLossColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetPctGainLoss' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.AssetPctGainLossColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BlockPctGainLoss() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.BlockPctGainLossColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BlockPctGainLoss' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.BlockPctGainLossColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClassPctGainLoss() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ClassPctGainLossColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClassPctGainLoss' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ClassPctGainLossColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FullPctGainLoss() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.FullPctGainLossColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FullPctGainLoss' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.FullPctGainLossColumn) = value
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
        Public Property CashHeaderTwelve() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashHeaderTwelveColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashHeaderTwelve' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashHeaderTwelveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashValueTwelve() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashValueTwelveColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashValueTwelve' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashValueTwelveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CashSummaryTwelve() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CashSummaryTwelveColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CashSummaryTwelve' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CashSummaryTwelveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AssetPctTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.AssetPctTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetPctTotal' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.AssetPctTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BlockPctTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.BlockPctTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BlockPctTotal' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.BlockPctTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClassPctTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ClassPctTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClassPctTotal' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ClassPctTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FullPctTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.FullPctTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FullPctTotal' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.FullPctTotalColumn) = value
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
        Public Function IsAssetQtyNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.AssetQtyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAssetQtyNull()
            Me(Me.tableAssetTable.AssetQtyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBlockQtyNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.BlockQtyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBlockQtyNull()
            Me(Me.tableAssetTable.BlockQtyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClassQtyNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ClassQtyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClassQtyNull()
            Me(Me.tableAssetTable.ClassQtyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFullQtyNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.FullQtyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFullQtyNull()
            Me(Me.tableAssetTable.FullQtyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAssetCostAvgNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.AssetCostAvgColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAssetCostAvgNull()
            Me(Me.tableAssetTable.AssetCostAvgColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBlockCostAvgNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.BlockCostAvgColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBlockCostAvgNull()
            Me(Me.tableAssetTable.BlockCostAvgColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClassCostAvgNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ClassCostAvgColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClassCostAvgNull()
            Me(Me.tableAssetTable.ClassCostAvgColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFullCostAvgNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.FullCostAvgColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFullCostAvgNull()
            Me(Me.tableAssetTable.FullCostAvgColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAssetMarketAvgNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.AssetMarketAvgColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAssetMarketAvgNull()
            Me(Me.tableAssetTable.AssetMarketAvgColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBlockMarketAvgNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.BlockMarketAvgColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBlockMarketAvgNull()
            Me(Me.tableAssetTable.BlockMarketAvgColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClassMarketAvgNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ClassMarketAvgColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClassMarketAvgNull()
            Me(Me.tableAssetTable.ClassMarketAvgColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFullMarketAvgNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.FullMarketAvgColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFullMarketAvgNull()
            Me(Me.tableAssetTable.FullMarketAvgColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAssetCostNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.AssetCostColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAssetCostNull()
            Me(Me.tableAssetTable.AssetCostColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBlockCostNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.BlockCostColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBlockCostNull()
            Me(Me.tableAssetTable.BlockCostColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClassCostNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ClassCostColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClassCostNull()
            Me(Me.tableAssetTable.ClassCostColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFullCostNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.FullCostColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFullCostNull()
            Me(Me.tableAssetTable.FullCostColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAssetMarketNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.AssetMarketColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAssetMarketNull()
            Me(Me.tableAssetTable.AssetMarketColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBlockMarketNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.BlockMarketColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBlockMarketNull()
            Me(Me.tableAssetTable.BlockMarketColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClassMarketNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ClassMarketColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClassMarketNull()
            Me(Me.tableAssetTable.ClassMarketColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFullMarketNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.FullMarketColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFullMarketNull()
            Me(Me.tableAssetTable.FullMarketColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAssetUnrealGainLossNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.AssetUnrealGainLossColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAssetUnrealGainLossNull()
            Me(Me.tableAssetTable.AssetUnrealGainLossColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBlockUnrealGainLossNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.BlockUnrealGainLossColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBlockUnrealGainLossNull()
            Me(Me.tableAssetTable.BlockUnrealGainLossColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClassUnrealGainLossNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ClassUnrealGainLossColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClassUnrealGainLossNull()
            Me(Me.tableAssetTable.ClassUnrealGainLossColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFullUnrealGainLossNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.FullUnrealGainLossColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFullUnrealGainLossNull()
            Me(Me.tableAssetTable.FullUnrealGainLossColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAssetPctGainLossNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.AssetPctGainLossColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAssetPctGainLossNull()
            Me(Me.tableAssetTable.AssetPctGainLossColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBlockPctGainLossNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.BlockPctGainLossColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBlockPctGainLossNull()
            Me(Me.tableAssetTable.BlockPctGainLossColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClassPctGainLossNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ClassPctGainLossColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClassPctGainLossNull()
            Me(Me.tableAssetTable.ClassPctGainLossColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFullPctGainLossNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.FullPctGainLossColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFullPctGainLossNull()
            Me(Me.tableAssetTable.FullPctGainLossColumn) = Global.System.Convert.DBNull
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashHeaderTwelveNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashHeaderTwelveColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashHeaderTwelveNull()
            Me(Me.tableAssetTable.CashHeaderTwelveColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashValueTwelveNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashValueTwelveColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashValueTwelveNull()
            Me(Me.tableAssetTable.CashValueTwelveColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCashSummaryTwelveNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CashSummaryTwelveColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCashSummaryTwelveNull()
            Me(Me.tableAssetTable.CashSummaryTwelveColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAssetPctTotalNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.AssetPctTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAssetPctTotalNull()
            Me(Me.tableAssetTable.AssetPctTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBlockPctTotalNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.BlockPctTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBlockPctTotalNull()
            Me(Me.tableAssetTable.BlockPctTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClassPctTotalNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ClassPctTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClassPctTotalNull()
            Me(Me.tableAssetTable.ClassPctTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFullPctTotalNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.FullPctTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFullPctTotalNull()
            Me(Me.tableAssetTable.FullPctTotalColumn) = Global.System.Convert.DBNull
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
