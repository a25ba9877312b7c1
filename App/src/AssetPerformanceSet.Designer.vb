'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("AssetPerformanceSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class AssetPerformanceSet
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
        Dim cln As AssetPerformanceSet = CType(MyBase.Clone,AssetPerformanceSet)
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
        Me.DataSetName = "AssetPerformanceSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/AssetPerformanceSet.xsd"
        Me.Locale = New Global.System.Globalization.CultureInfo("en-US")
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
        Dim ds As AssetPerformanceSet = New AssetPerformanceSet()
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
        
        Private columnAssetClassName As Global.System.Data.DataColumn
        
        Private columnAssetClassNumber As Global.System.Data.DataColumn
        
        Private columnBlockDescriptor As Global.System.Data.DataColumn
        
        Private columnQtyOwnedAsset As Global.System.Data.DataColumn
        
        Private columnQtyOwnedBlock As Global.System.Data.DataColumn
        
        Private columnQtyOwnedClass As Global.System.Data.DataColumn
        
        Private columnQtyOwnedFull As Global.System.Data.DataColumn
        
        Private columnCostPerUnitAsset As Global.System.Data.DataColumn
        
        Private columnCostPerUnitBlock As Global.System.Data.DataColumn
        
        Private columnCostPerUnitClass As Global.System.Data.DataColumn
        
        Private columnCostPerUnitFull As Global.System.Data.DataColumn
        
        Private columnWDVAsset As Global.System.Data.DataColumn
        
        Private columnWDVBlock As Global.System.Data.DataColumn
        
        Private columnWDVClass As Global.System.Data.DataColumn
        
        Private columnWDVFull As Global.System.Data.DataColumn
        
        Private columnMktStartAsset As Global.System.Data.DataColumn
        
        Private columnMktStartBlock As Global.System.Data.DataColumn
        
        Private columnMktStartClass As Global.System.Data.DataColumn
        
        Private columnMktStartFull As Global.System.Data.DataColumn
        
        Private columnMktEndAsset As Global.System.Data.DataColumn
        
        Private columnMktEndBlock As Global.System.Data.DataColumn
        
        Private columnMktEndClass As Global.System.Data.DataColumn
        
        Private columnMktEndFull As Global.System.Data.DataColumn
        
        Private columnIncomeAsset As Global.System.Data.DataColumn
        
        Private columnIncomeBlock As Global.System.Data.DataColumn
        
        Private columnIncomeClass As Global.System.Data.DataColumn
        
        Private columnIncomeFull As Global.System.Data.DataColumn
        
        Private columnExpenseAsset As Global.System.Data.DataColumn
        
        Private columnExpenseBlock As Global.System.Data.DataColumn
        
        Private columnExpenseClass As Global.System.Data.DataColumn
        
        Private columnExpenseFull As Global.System.Data.DataColumn
        
        Private columnNetEarningsAsset As Global.System.Data.DataColumn
        
        Private columnNetEarningsBlock As Global.System.Data.DataColumn
        
        Private columnNetEarningsClass As Global.System.Data.DataColumn
        
        Private columnNetEarningsFull As Global.System.Data.DataColumn
        
        Private columnIncreaseInValueAsset As Global.System.Data.DataColumn
        
        Private columnIncreaseInValueBlock As Global.System.Data.DataColumn
        
        Private columnIncreaseInValueClass As Global.System.Data.DataColumn
        
        Private columnIncreaseInValueFull As Global.System.Data.DataColumn
        
        Private columnReturnDollarCostAsset As Global.System.Data.DataColumn
        
        Private columnReturnDollarCostBlock As Global.System.Data.DataColumn
        
        Private columnReturnDollarCostClass As Global.System.Data.DataColumn
        
        Private columnReturnDollarCostFull As Global.System.Data.DataColumn
        
        Private columnReturnPctCostAsset As Global.System.Data.DataColumn
        
        Private columnReturnPctCostBlock As Global.System.Data.DataColumn
        
        Private columnReturnPctCostClass As Global.System.Data.DataColumn
        
        Private columnReturnPctCostFull As Global.System.Data.DataColumn
        
        Private columnCostTotalAsset As Global.System.Data.DataColumn
        
        Private columnCostTotalBlock As Global.System.Data.DataColumn
        
        Private columnCostTotalClass As Global.System.Data.DataColumn
        
        Private columnCostTotalFull As Global.System.Data.DataColumn
        
        Private columnCostAverageAsset As Global.System.Data.DataColumn
        
        Private columnCostAverageBlock As Global.System.Data.DataColumn
        
        Private columnCostAverageClass As Global.System.Data.DataColumn
        
        Private columnCostAverageFull As Global.System.Data.DataColumn
        
        Private columnMktStartAssetUnit As Global.System.Data.DataColumn
        
        Private columnMktEndAssetUnit As Global.System.Data.DataColumn
        
        Private columnReturnDollarStartAsset As Global.System.Data.DataColumn
        
        Private columnReturnDollarStartBlock As Global.System.Data.DataColumn
        
        Private columnReturnDollarStartClass As Global.System.Data.DataColumn
        
        Private columnReturnDollarStartFull As Global.System.Data.DataColumn
        
        Private columnReturnPctStartAsset As Global.System.Data.DataColumn
        
        Private columnReturnPctStartBlock As Global.System.Data.DataColumn
        
        Private columnReturnPctStartClass As Global.System.Data.DataColumn
        
        Private columnReturnPctStartFull As Global.System.Data.DataColumn
        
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
        Public ReadOnly Property AssetClassNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetClassName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AssetClassNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetClassNumber
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BlockDescriptorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBlockDescriptor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QtyOwnedAssetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQtyOwnedAsset
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QtyOwnedBlockColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQtyOwnedBlock
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QtyOwnedClassColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQtyOwnedClass
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QtyOwnedFullColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQtyOwnedFull
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostPerUnitAssetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostPerUnitAsset
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostPerUnitBlockColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostPerUnitBlock
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostPerUnitClassColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostPerUnitClass
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostPerUnitFullColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostPerUnitFull
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WDVAssetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWDVAsset
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WDVBlockColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWDVBlock
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WDVClassColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWDVClass
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WDVFullColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWDVFull
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MktStartAssetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMktStartAsset
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MktStartBlockColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMktStartBlock
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MktStartClassColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMktStartClass
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MktStartFullColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMktStartFull
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MktEndAssetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMktEndAsset
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MktEndBlockColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMktEndBlock
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MktEndClassColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMktEndClass
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MktEndFullColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMktEndFull
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IncomeAssetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIncomeAsset
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IncomeBlockColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIncomeBlock
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IncomeClassColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIncomeClass
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IncomeFullColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIncomeFull
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ExpenseAssetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExpenseAsset
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ExpenseBlockColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExpenseBlock
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ExpenseClassColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExpenseClass
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ExpenseFullColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExpenseFull
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NetEarningsAssetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNetEarningsAsset
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NetEarningsBlockColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNetEarningsBlock
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NetEarningsClassColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNetEarningsClass
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NetEarningsFullColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNetEarningsFull
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IncreaseInValueAssetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIncreaseInValueAsset
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IncreaseInValueBlockColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIncreaseInValueBlock
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IncreaseInValueClassColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIncreaseInValueClass
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IncreaseInValueFullColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIncreaseInValueFull
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ReturnDollarCostAssetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReturnDollarCostAsset
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ReturnDollarCostBlockColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReturnDollarCostBlock
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ReturnDollarCostClassColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReturnDollarCostClass
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ReturnDollarCostFullColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReturnDollarCostFull
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ReturnPctCostAssetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReturnPctCostAsset
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ReturnPctCostBlockColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReturnPctCostBlock
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ReturnPctCostClassColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReturnPctCostClass
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ReturnPctCostFullColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReturnPctCostFull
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
        Public ReadOnly Property CostTotalFullColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostTotalFull
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostAverageAssetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostAverageAsset
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostAverageBlockColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostAverageBlock
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostAverageClassColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostAverageClass
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostAverageFullColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostAverageFull
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MktStartAssetUnitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMktStartAssetUnit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MktEndAssetUnitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMktEndAssetUnit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ReturnDollarStartAssetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReturnDollarStartAsset
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ReturnDollarStartBlockColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReturnDollarStartBlock
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ReturnDollarStartClassColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReturnDollarStartClass
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ReturnDollarStartFullColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReturnDollarStartFull
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ReturnPctStartAssetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReturnPctStartAsset
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ReturnPctStartBlockColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReturnPctStartBlock
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ReturnPctStartClassColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReturnPctStartClass
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ReturnPctStartFullColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReturnPctStartFull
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
                    ByVal AssetClassName As String,  _
                    ByVal AssetClassNumber As String,  _
                    ByVal BlockDescriptor As String,  _
                    ByVal QtyOwnedAsset As String,  _
                    ByVal QtyOwnedBlock As String,  _
                    ByVal QtyOwnedClass As String,  _
                    ByVal QtyOwnedFull As String,  _
                    ByVal CostPerUnitAsset As String,  _
                    ByVal CostPerUnitBlock As String,  _
                    ByVal CostPerUnitClass As String,  _
                    ByVal CostPerUnitFull As String,  _
                    ByVal WDVAsset As String,  _
                    ByVal WDVBlock As String,  _
                    ByVal WDVClass As String,  _
                    ByVal WDVFull As String,  _
                    ByVal MktStartAsset As String,  _
                    ByVal MktStartBlock As String,  _
                    ByVal MktStartClass As String,  _
                    ByVal MktStartFull As String,  _
                    ByVal MktEndAsset As String,  _
                    ByVal MktEndBlock As String,  _
                    ByVal MktEndClass As String,  _
                    ByVal MktEndFull As String,  _
                    ByVal IncomeAsset As String,  _
                    ByVal IncomeBlock As String,  _
                    ByVal IncomeClass As String,  _
                    ByVal IncomeFull As String,  _
                    ByVal ExpenseAsset As String,  _
                    ByVal ExpenseBlock As String,  _
                    ByVal ExpenseClass As String,  _
                    ByVal ExpenseFull As String,  _
                    ByVal NetEarningsAsset As String,  _
                    ByVal NetEarningsBlock As String,  _
                    ByVal NetEarningsClass As String,  _
                    ByVal NetEarningsFull As String,  _
                    ByVal IncreaseInValueAsset As String,  _
                    ByVal IncreaseInValueBlock As String,  _
                    ByVal IncreaseInValueClass As String,  _
                    ByVal IncreaseInValueFull As String,  _
                    ByVal ReturnDollarCostAsset As String,  _
                    ByVal ReturnDollarCostBlock As String,  _
                    ByVal ReturnDollarCostClass As String,  _
                    ByVal ReturnDollarCostFull As String,  _
                    ByVal ReturnPctCostAsset As String,  _
                    ByVal ReturnPctCostBlock As String,  _
                    ByVal ReturnPctCostClass As String,  _
                    ByVal ReturnPctCostFull As String,  _
                    ByVal CostTotalAsset As String,  _
                    ByVal CostTotalBlock As String,  _
                    ByVal CostTotalClass As String,  _
                    ByVal CostTotalFull As String,  _
                    ByVal CostAverageAsset As String,  _
                    ByVal CostAverageBlock As String,  _
                    ByVal CostAverageClass As String,  _
                    ByVal CostAverageFull As String,  _
                    ByVal MktStartAssetUnit As String,  _
                    ByVal MktEndAssetUnit As String,  _
                    ByVal ReturnDollarStartAsset As String,  _
                    ByVal ReturnDollarStartBlock As String,  _
                    ByVal ReturnDollarStartClass As String,  _
                    ByVal ReturnDollarStartFull As String,  _
                    ByVal ReturnPctStartAsset As String,  _
                    ByVal ReturnPctStartBlock As String,  _
                    ByVal ReturnPctStartClass As String,  _
                    ByVal ReturnPctStartFull As String) As AssetTableRow
            Dim rowAssetTableRow As AssetTableRow = CType(Me.NewRow,AssetTableRow)
            Dim columnValuesArray() As Object = New Object() {AssetName, AssetCode, AssetClassName, AssetClassNumber, BlockDescriptor, QtyOwnedAsset, QtyOwnedBlock, QtyOwnedClass, QtyOwnedFull, CostPerUnitAsset, CostPerUnitBlock, CostPerUnitClass, CostPerUnitFull, WDVAsset, WDVBlock, WDVClass, WDVFull, MktStartAsset, MktStartBlock, MktStartClass, MktStartFull, MktEndAsset, MktEndBlock, MktEndClass, MktEndFull, IncomeAsset, IncomeBlock, IncomeClass, IncomeFull, ExpenseAsset, ExpenseBlock, ExpenseClass, ExpenseFull, NetEarningsAsset, NetEarningsBlock, NetEarningsClass, NetEarningsFull, IncreaseInValueAsset, IncreaseInValueBlock, IncreaseInValueClass, IncreaseInValueFull, ReturnDollarCostAsset, ReturnDollarCostBlock, ReturnDollarCostClass, ReturnDollarCostFull, ReturnPctCostAsset, ReturnPctCostBlock, ReturnPctCostClass, ReturnPctCostFull, CostTotalAsset, CostTotalBlock, CostTotalClass, CostTotalFull, CostAverageAsset, CostAverageBlock, CostAverageClass, CostAverageFull, MktStartAssetUnit, MktEndAssetUnit, ReturnDollarStartAsset, ReturnDollarStartBlock, ReturnDollarStartClass, ReturnDollarStartFull, ReturnPctStartAsset, ReturnPctStartBlock, ReturnPctStartClass, ReturnPctStartFull}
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
            Me.columnAssetClassName = MyBase.Columns("AssetClassName")
            Me.columnAssetClassNumber = MyBase.Columns("AssetClassNumber")
            Me.columnBlockDescriptor = MyBase.Columns("BlockDescriptor")
            Me.columnQtyOwnedAsset = MyBase.Columns("QtyOwnedAsset")
            Me.columnQtyOwnedBlock = MyBase.Columns("QtyOwnedBlock")
            Me.columnQtyOwnedClass = MyBase.Columns("QtyOwnedClass")
            Me.columnQtyOwnedFull = MyBase.Columns("QtyOwnedFull")
            Me.columnCostPerUnitAsset = MyBase.Columns("CostPerUnitAsset")
            Me.columnCostPerUnitBlock = MyBase.Columns("CostPerUnitBlock")
            Me.columnCostPerUnitClass = MyBase.Columns("CostPerUnitClass")
            Me.columnCostPerUnitFull = MyBase.Columns("CostPerUnitFull")
            Me.columnWDVAsset = MyBase.Columns("WDVAsset")
            Me.columnWDVBlock = MyBase.Columns("WDVBlock")
            Me.columnWDVClass = MyBase.Columns("WDVClass")
            Me.columnWDVFull = MyBase.Columns("WDVFull")
            Me.columnMktStartAsset = MyBase.Columns("MktStartAsset")
            Me.columnMktStartBlock = MyBase.Columns("MktStartBlock")
            Me.columnMktStartClass = MyBase.Columns("MktStartClass")
            Me.columnMktStartFull = MyBase.Columns("MktStartFull")
            Me.columnMktEndAsset = MyBase.Columns("MktEndAsset")
            Me.columnMktEndBlock = MyBase.Columns("MktEndBlock")
            Me.columnMktEndClass = MyBase.Columns("MktEndClass")
            Me.columnMktEndFull = MyBase.Columns("MktEndFull")
            Me.columnIncomeAsset = MyBase.Columns("IncomeAsset")
            Me.columnIncomeBlock = MyBase.Columns("IncomeBlock")
            Me.columnIncomeClass = MyBase.Columns("IncomeClass")
            Me.columnIncomeFull = MyBase.Columns("IncomeFull")
            Me.columnExpenseAsset = MyBase.Columns("ExpenseAsset")
            Me.columnExpenseBlock = MyBase.Columns("ExpenseBlock")
            Me.columnExpenseClass = MyBase.Columns("ExpenseClass")
            Me.columnExpenseFull = MyBase.Columns("ExpenseFull")
            Me.columnNetEarningsAsset = MyBase.Columns("NetEarningsAsset")
            Me.columnNetEarningsBlock = MyBase.Columns("NetEarningsBlock")
            Me.columnNetEarningsClass = MyBase.Columns("NetEarningsClass")
            Me.columnNetEarningsFull = MyBase.Columns("NetEarningsFull")
            Me.columnIncreaseInValueAsset = MyBase.Columns("IncreaseInValueAsset")
            Me.columnIncreaseInValueBlock = MyBase.Columns("IncreaseInValueBlock")
            Me.columnIncreaseInValueClass = MyBase.Columns("IncreaseInValueClass")
            Me.columnIncreaseInValueFull = MyBase.Columns("IncreaseInValueFull")
            Me.columnReturnDollarCostAsset = MyBase.Columns("ReturnDollarCostAsset")
            Me.columnReturnDollarCostBlock = MyBase.Columns("ReturnDollarCostBlock")
            Me.columnReturnDollarCostClass = MyBase.Columns("ReturnDollarCostClass")
            Me.columnReturnDollarCostFull = MyBase.Columns("ReturnDollarCostFull")
            Me.columnReturnPctCostAsset = MyBase.Columns("ReturnPctCostAsset")
            Me.columnReturnPctCostBlock = MyBase.Columns("ReturnPctCostBlock")
            Me.columnReturnPctCostClass = MyBase.Columns("ReturnPctCostClass")
            Me.columnReturnPctCostFull = MyBase.Columns("ReturnPctCostFull")
            Me.columnCostTotalAsset = MyBase.Columns("CostTotalAsset")
            Me.columnCostTotalBlock = MyBase.Columns("CostTotalBlock")
            Me.columnCostTotalClass = MyBase.Columns("CostTotalClass")
            Me.columnCostTotalFull = MyBase.Columns("CostTotalFull")
            Me.columnCostAverageAsset = MyBase.Columns("CostAverageAsset")
            Me.columnCostAverageBlock = MyBase.Columns("CostAverageBlock")
            Me.columnCostAverageClass = MyBase.Columns("CostAverageClass")
            Me.columnCostAverageFull = MyBase.Columns("CostAverageFull")
            Me.columnMktStartAssetUnit = MyBase.Columns("MktStartAssetUnit")
            Me.columnMktEndAssetUnit = MyBase.Columns("MktEndAssetUnit")
            Me.columnReturnDollarStartAsset = MyBase.Columns("ReturnDollarStartAsset")
            Me.columnReturnDollarStartBlock = MyBase.Columns("ReturnDollarStartBlock")
            Me.columnReturnDollarStartClass = MyBase.Columns("ReturnDollarStartClass")
            Me.columnReturnDollarStartFull = MyBase.Columns("ReturnDollarStartFull")
            Me.columnReturnPctStartAsset = MyBase.Columns("ReturnPctStartAsset")
            Me.columnReturnPctStartBlock = MyBase.Columns("ReturnPctStartBlock")
            Me.columnReturnPctStartClass = MyBase.Columns("ReturnPctStartClass")
            Me.columnReturnPctStartFull = MyBase.Columns("ReturnPctStartFull")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnAssetName = New Global.System.Data.DataColumn("AssetName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetName)
            Me.columnAssetCode = New Global.System.Data.DataColumn("AssetCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetCode)
            Me.columnAssetClassName = New Global.System.Data.DataColumn("AssetClassName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetClassName)
            Me.columnAssetClassNumber = New Global.System.Data.DataColumn("AssetClassNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetClassNumber)
            Me.columnBlockDescriptor = New Global.System.Data.DataColumn("BlockDescriptor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBlockDescriptor)
            Me.columnQtyOwnedAsset = New Global.System.Data.DataColumn("QtyOwnedAsset", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQtyOwnedAsset)
            Me.columnQtyOwnedBlock = New Global.System.Data.DataColumn("QtyOwnedBlock", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQtyOwnedBlock)
            Me.columnQtyOwnedClass = New Global.System.Data.DataColumn("QtyOwnedClass", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQtyOwnedClass)
            Me.columnQtyOwnedFull = New Global.System.Data.DataColumn("QtyOwnedFull", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQtyOwnedFull)
            Me.columnCostPerUnitAsset = New Global.System.Data.DataColumn("CostPerUnitAsset", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostPerUnitAsset)
            Me.columnCostPerUnitBlock = New Global.System.Data.DataColumn("CostPerUnitBlock", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostPerUnitBlock)
            Me.columnCostPerUnitClass = New Global.System.Data.DataColumn("CostPerUnitClass", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostPerUnitClass)
            Me.columnCostPerUnitFull = New Global.System.Data.DataColumn("CostPerUnitFull", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostPerUnitFull)
            Me.columnWDVAsset = New Global.System.Data.DataColumn("WDVAsset", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWDVAsset)
            Me.columnWDVBlock = New Global.System.Data.DataColumn("WDVBlock", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWDVBlock)
            Me.columnWDVClass = New Global.System.Data.DataColumn("WDVClass", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWDVClass)
            Me.columnWDVFull = New Global.System.Data.DataColumn("WDVFull", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWDVFull)
            Me.columnMktStartAsset = New Global.System.Data.DataColumn("MktStartAsset", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMktStartAsset)
            Me.columnMktStartBlock = New Global.System.Data.DataColumn("MktStartBlock", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMktStartBlock)
            Me.columnMktStartClass = New Global.System.Data.DataColumn("MktStartClass", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMktStartClass)
            Me.columnMktStartFull = New Global.System.Data.DataColumn("MktStartFull", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMktStartFull)
            Me.columnMktEndAsset = New Global.System.Data.DataColumn("MktEndAsset", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMktEndAsset)
            Me.columnMktEndBlock = New Global.System.Data.DataColumn("MktEndBlock", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMktEndBlock)
            Me.columnMktEndClass = New Global.System.Data.DataColumn("MktEndClass", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMktEndClass)
            Me.columnMktEndFull = New Global.System.Data.DataColumn("MktEndFull", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMktEndFull)
            Me.columnIncomeAsset = New Global.System.Data.DataColumn("IncomeAsset", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIncomeAsset)
            Me.columnIncomeBlock = New Global.System.Data.DataColumn("IncomeBlock", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIncomeBlock)
            Me.columnIncomeClass = New Global.System.Data.DataColumn("IncomeClass", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIncomeClass)
            Me.columnIncomeFull = New Global.System.Data.DataColumn("IncomeFull", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIncomeFull)
            Me.columnExpenseAsset = New Global.System.Data.DataColumn("ExpenseAsset", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExpenseAsset)
            Me.columnExpenseBlock = New Global.System.Data.DataColumn("ExpenseBlock", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExpenseBlock)
            Me.columnExpenseClass = New Global.System.Data.DataColumn("ExpenseClass", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExpenseClass)
            Me.columnExpenseFull = New Global.System.Data.DataColumn("ExpenseFull", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExpenseFull)
            Me.columnNetEarningsAsset = New Global.System.Data.DataColumn("NetEarningsAsset", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNetEarningsAsset)
            Me.columnNetEarningsBlock = New Global.System.Data.DataColumn("NetEarningsBlock", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNetEarningsBlock)
            Me.columnNetEarningsClass = New Global.System.Data.DataColumn("NetEarningsClass", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNetEarningsClass)
            Me.columnNetEarningsFull = New Global.System.Data.DataColumn("NetEarningsFull", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNetEarningsFull)
            Me.columnIncreaseInValueAsset = New Global.System.Data.DataColumn("IncreaseInValueAsset", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIncreaseInValueAsset)
            Me.columnIncreaseInValueBlock = New Global.System.Data.DataColumn("IncreaseInValueBlock", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIncreaseInValueBlock)
            Me.columnIncreaseInValueClass = New Global.System.Data.DataColumn("IncreaseInValueClass", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIncreaseInValueClass)
            Me.columnIncreaseInValueFull = New Global.System.Data.DataColumn("IncreaseInValueFull", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIncreaseInValueFull)
            Me.columnReturnDollarCostAsset = New Global.System.Data.DataColumn("ReturnDollarCostAsset", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReturnDollarCostAsset)
            Me.columnReturnDollarCostBlock = New Global.System.Data.DataColumn("ReturnDollarCostBlock", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReturnDollarCostBlock)
            Me.columnReturnDollarCostClass = New Global.System.Data.DataColumn("ReturnDollarCostClass", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReturnDollarCostClass)
            Me.columnReturnDollarCostFull = New Global.System.Data.DataColumn("ReturnDollarCostFull", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReturnDollarCostFull)
            Me.columnReturnPctCostAsset = New Global.System.Data.DataColumn("ReturnPctCostAsset", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReturnPctCostAsset)
            Me.columnReturnPctCostBlock = New Global.System.Data.DataColumn("ReturnPctCostBlock", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReturnPctCostBlock)
            Me.columnReturnPctCostClass = New Global.System.Data.DataColumn("ReturnPctCostClass", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReturnPctCostClass)
            Me.columnReturnPctCostFull = New Global.System.Data.DataColumn("ReturnPctCostFull", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReturnPctCostFull)
            Me.columnCostTotalAsset = New Global.System.Data.DataColumn("CostTotalAsset", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostTotalAsset)
            Me.columnCostTotalBlock = New Global.System.Data.DataColumn("CostTotalBlock", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostTotalBlock)
            Me.columnCostTotalClass = New Global.System.Data.DataColumn("CostTotalClass", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostTotalClass)
            Me.columnCostTotalFull = New Global.System.Data.DataColumn("CostTotalFull", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostTotalFull)
            Me.columnCostAverageAsset = New Global.System.Data.DataColumn("CostAverageAsset", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostAverageAsset)
            Me.columnCostAverageBlock = New Global.System.Data.DataColumn("CostAverageBlock", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostAverageBlock)
            Me.columnCostAverageClass = New Global.System.Data.DataColumn("CostAverageClass", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostAverageClass)
            Me.columnCostAverageFull = New Global.System.Data.DataColumn("CostAverageFull", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostAverageFull)
            Me.columnMktStartAssetUnit = New Global.System.Data.DataColumn("MktStartAssetUnit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMktStartAssetUnit)
            Me.columnMktEndAssetUnit = New Global.System.Data.DataColumn("MktEndAssetUnit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMktEndAssetUnit)
            Me.columnReturnDollarStartAsset = New Global.System.Data.DataColumn("ReturnDollarStartAsset", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReturnDollarStartAsset)
            Me.columnReturnDollarStartBlock = New Global.System.Data.DataColumn("ReturnDollarStartBlock", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReturnDollarStartBlock)
            Me.columnReturnDollarStartClass = New Global.System.Data.DataColumn("ReturnDollarStartClass", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReturnDollarStartClass)
            Me.columnReturnDollarStartFull = New Global.System.Data.DataColumn("ReturnDollarStartFull", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReturnDollarStartFull)
            Me.columnReturnPctStartAsset = New Global.System.Data.DataColumn("ReturnPctStartAsset", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReturnPctStartAsset)
            Me.columnReturnPctStartBlock = New Global.System.Data.DataColumn("ReturnPctStartBlock", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReturnPctStartBlock)
            Me.columnReturnPctStartClass = New Global.System.Data.DataColumn("ReturnPctStartClass", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReturnPctStartClass)
            Me.columnReturnPctStartFull = New Global.System.Data.DataColumn("ReturnPctStartFull", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReturnPctStartFull)
            Me.columnCostTotalAsset.AllowDBNull = false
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
            Dim ds As AssetPerformanceSet = New AssetPerformanceSet()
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
        Public Property QtyOwnedBlock() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.QtyOwnedBlockColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'QtyOwnedBlock' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.QtyOwnedBlockColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QtyOwnedClass() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.QtyOwnedClassColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'QtyOwnedClass' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.QtyOwnedClassColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QtyOwnedFull() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.QtyOwnedFullColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'QtyOwnedFull' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.QtyOwnedFullColumn) = value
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
        Public Property CostPerUnitBlock() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CostPerUnitBlockColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CostPerUnitBlock' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CostPerUnitBlockColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CostPerUnitClass() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CostPerUnitClassColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CostPerUnitClass' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CostPerUnitClassColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CostPerUnitFull() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CostPerUnitFullColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CostPerUnitFull' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CostPerUnitFullColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WDVAsset() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.WDVAssetColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WDVAsset' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.WDVAssetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WDVBlock() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.WDVBlockColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WDVBlock' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.WDVBlockColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WDVClass() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.WDVClassColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WDVClass' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.WDVClassColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WDVFull() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.WDVFullColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WDVFull' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.WDVFullColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MktStartAsset() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.MktStartAssetColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MktStartAsset' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.MktStartAssetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MktStartBlock() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.MktStartBlockColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MktStartBlock' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.MktStartBlockColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MktStartClass() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.MktStartClassColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MktStartClass' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.MktStartClassColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MktStartFull() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.MktStartFullColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MktStartFull' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.MktStartFullColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MktEndAsset() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.MktEndAssetColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MktEndAsset' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.MktEndAssetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MktEndBlock() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.MktEndBlockColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MktEndBlock' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.MktEndBlockColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MktEndClass() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.MktEndClassColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MktEndClass' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.MktEndClassColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MktEndFull() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.MktEndFullColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MktEndFull' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.MktEndFullColumn) = value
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
        Public Property IncomeBlock() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.IncomeBlockColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IncomeBlock' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.IncomeBlockColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IncomeClass() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.IncomeClassColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IncomeClass' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.IncomeClassColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IncomeFull() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.IncomeFullColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IncomeFull' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.IncomeFullColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ExpenseAsset() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ExpenseAssetColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ExpenseAsset' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ExpenseAssetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ExpenseBlock() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ExpenseBlockColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ExpenseBlock' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ExpenseBlockColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ExpenseClass() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ExpenseClassColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ExpenseClass' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ExpenseClassColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ExpenseFull() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ExpenseFullColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ExpenseFull' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ExpenseFullColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NetEarningsAsset() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.NetEarningsAssetColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NetEarningsAsset' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.NetEarningsAssetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NetEarningsBlock() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.NetEarningsBlockColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NetEarningsBlock' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.NetEarningsBlockColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NetEarningsClass() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.NetEarningsClassColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NetEarningsClass' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.NetEarningsClassColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NetEarningsFull() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.NetEarningsFullColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NetEarningsFull' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.NetEarningsFullColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IncreaseInValueAsset() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.IncreaseInValueAssetColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IncreaseInValueAsset' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.IncreaseInValueAssetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IncreaseInValueBlock() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.IncreaseInValueBlockColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IncreaseInValueBlock' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.IncreaseInValueBlockColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IncreaseInValueClass() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.IncreaseInValueClassColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IncreaseInValueClass' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.IncreaseInValueClassColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IncreaseInValueFull() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.IncreaseInValueFullColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IncreaseInValueFull' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.IncreaseInValueFullColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ReturnDollarCostAsset() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ReturnDollarCostAssetColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReturnDollarCostAsset' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ReturnDollarCostAssetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ReturnDollarCostBlock() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ReturnDollarCostBlockColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReturnDollarCostBlock' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ReturnDollarCostBlockColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ReturnDollarCostClass() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ReturnDollarCostClassColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReturnDollarCostClass' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ReturnDollarCostClassColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ReturnDollarCostFull() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ReturnDollarCostFullColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReturnDollarCostFull' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ReturnDollarCostFullColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ReturnPctCostAsset() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ReturnPctCostAssetColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReturnPctCostAsset' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ReturnPctCostAssetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ReturnPctCostBlock() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ReturnPctCostBlockColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReturnPctCostBlock' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ReturnPctCostBlockColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ReturnPctCostClass() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ReturnPctCostClassColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReturnPctCostClass' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ReturnPctCostClassColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ReturnPctCostFull() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ReturnPctCostFullColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReturnPctCostFull' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ReturnPctCostFullColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CostTotalAsset() As String
            Get
                Return CType(Me(Me.tableAssetTable.CostTotalAssetColumn),String)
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
        Public Property CostTotalFull() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CostTotalFullColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CostTotalFull' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CostTotalFullColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CostAverageAsset() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CostAverageAssetColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CostAverageAsset' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CostAverageAssetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CostAverageBlock() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CostAverageBlockColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CostAverageBlock' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CostAverageBlockColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CostAverageClass() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CostAverageClassColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CostAverageClass' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CostAverageClassColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CostAverageFull() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.CostAverageFullColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CostAverageFull' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.CostAverageFullColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MktStartAssetUnit() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.MktStartAssetUnitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MktStartAssetUnit' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.MktStartAssetUnitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MktEndAssetUnit() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.MktEndAssetUnitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MktEndAssetUnit' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.MktEndAssetUnitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ReturnDollarStartAsset() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ReturnDollarStartAssetColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReturnDollarStartAsset' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ReturnDollarStartAssetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ReturnDollarStartBlock() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ReturnDollarStartBlockColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReturnDollarStartBlock' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ReturnDollarStartBlockColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ReturnDollarStartClass() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ReturnDollarStartClassColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReturnDollarStartClass' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ReturnDollarStartClassColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ReturnDollarStartFull() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ReturnDollarStartFullColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReturnDollarStartFull' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ReturnDollarStartFullColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ReturnPctStartAsset() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ReturnPctStartAssetColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReturnPctStartAsset' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ReturnPctStartAssetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ReturnPctStartBlock() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ReturnPctStartBlockColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReturnPctStartBlock' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ReturnPctStartBlockColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ReturnPctStartClass() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ReturnPctStartClassColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReturnPctStartClass' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ReturnPctStartClassColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ReturnPctStartFull() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetTable.ReturnPctStartFullColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReturnPctStartFull' in table 'AssetTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAssetTable.ReturnPctStartFullColumn) = value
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
        Public Function IsAssetClassNameNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.AssetClassNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAssetClassNameNull()
            Me(Me.tableAssetTable.AssetClassNameColumn) = Global.System.Convert.DBNull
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
        Public Function IsBlockDescriptorNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.BlockDescriptorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBlockDescriptorNull()
            Me(Me.tableAssetTable.BlockDescriptorColumn) = Global.System.Convert.DBNull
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
        Public Function IsQtyOwnedBlockNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.QtyOwnedBlockColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQtyOwnedBlockNull()
            Me(Me.tableAssetTable.QtyOwnedBlockColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQtyOwnedClassNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.QtyOwnedClassColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQtyOwnedClassNull()
            Me(Me.tableAssetTable.QtyOwnedClassColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQtyOwnedFullNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.QtyOwnedFullColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQtyOwnedFullNull()
            Me(Me.tableAssetTable.QtyOwnedFullColumn) = Global.System.Convert.DBNull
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
        Public Function IsCostPerUnitBlockNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CostPerUnitBlockColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCostPerUnitBlockNull()
            Me(Me.tableAssetTable.CostPerUnitBlockColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCostPerUnitClassNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CostPerUnitClassColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCostPerUnitClassNull()
            Me(Me.tableAssetTable.CostPerUnitClassColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCostPerUnitFullNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CostPerUnitFullColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCostPerUnitFullNull()
            Me(Me.tableAssetTable.CostPerUnitFullColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWDVAssetNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.WDVAssetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWDVAssetNull()
            Me(Me.tableAssetTable.WDVAssetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWDVBlockNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.WDVBlockColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWDVBlockNull()
            Me(Me.tableAssetTable.WDVBlockColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWDVClassNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.WDVClassColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWDVClassNull()
            Me(Me.tableAssetTable.WDVClassColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWDVFullNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.WDVFullColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWDVFullNull()
            Me(Me.tableAssetTable.WDVFullColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMktStartAssetNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.MktStartAssetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMktStartAssetNull()
            Me(Me.tableAssetTable.MktStartAssetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMktStartBlockNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.MktStartBlockColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMktStartBlockNull()
            Me(Me.tableAssetTable.MktStartBlockColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMktStartClassNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.MktStartClassColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMktStartClassNull()
            Me(Me.tableAssetTable.MktStartClassColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMktStartFullNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.MktStartFullColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMktStartFullNull()
            Me(Me.tableAssetTable.MktStartFullColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMktEndAssetNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.MktEndAssetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMktEndAssetNull()
            Me(Me.tableAssetTable.MktEndAssetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMktEndBlockNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.MktEndBlockColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMktEndBlockNull()
            Me(Me.tableAssetTable.MktEndBlockColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMktEndClassNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.MktEndClassColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMktEndClassNull()
            Me(Me.tableAssetTable.MktEndClassColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMktEndFullNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.MktEndFullColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMktEndFullNull()
            Me(Me.tableAssetTable.MktEndFullColumn) = Global.System.Convert.DBNull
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
        Public Function IsIncomeBlockNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.IncomeBlockColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIncomeBlockNull()
            Me(Me.tableAssetTable.IncomeBlockColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIncomeClassNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.IncomeClassColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIncomeClassNull()
            Me(Me.tableAssetTable.IncomeClassColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIncomeFullNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.IncomeFullColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIncomeFullNull()
            Me(Me.tableAssetTable.IncomeFullColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsExpenseAssetNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ExpenseAssetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetExpenseAssetNull()
            Me(Me.tableAssetTable.ExpenseAssetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsExpenseBlockNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ExpenseBlockColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetExpenseBlockNull()
            Me(Me.tableAssetTable.ExpenseBlockColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsExpenseClassNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ExpenseClassColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetExpenseClassNull()
            Me(Me.tableAssetTable.ExpenseClassColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsExpenseFullNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ExpenseFullColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetExpenseFullNull()
            Me(Me.tableAssetTable.ExpenseFullColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNetEarningsAssetNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.NetEarningsAssetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNetEarningsAssetNull()
            Me(Me.tableAssetTable.NetEarningsAssetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNetEarningsBlockNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.NetEarningsBlockColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNetEarningsBlockNull()
            Me(Me.tableAssetTable.NetEarningsBlockColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNetEarningsClassNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.NetEarningsClassColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNetEarningsClassNull()
            Me(Me.tableAssetTable.NetEarningsClassColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNetEarningsFullNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.NetEarningsFullColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNetEarningsFullNull()
            Me(Me.tableAssetTable.NetEarningsFullColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIncreaseInValueAssetNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.IncreaseInValueAssetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIncreaseInValueAssetNull()
            Me(Me.tableAssetTable.IncreaseInValueAssetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIncreaseInValueBlockNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.IncreaseInValueBlockColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIncreaseInValueBlockNull()
            Me(Me.tableAssetTable.IncreaseInValueBlockColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIncreaseInValueClassNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.IncreaseInValueClassColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIncreaseInValueClassNull()
            Me(Me.tableAssetTable.IncreaseInValueClassColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIncreaseInValueFullNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.IncreaseInValueFullColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIncreaseInValueFullNull()
            Me(Me.tableAssetTable.IncreaseInValueFullColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsReturnDollarCostAssetNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ReturnDollarCostAssetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetReturnDollarCostAssetNull()
            Me(Me.tableAssetTable.ReturnDollarCostAssetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsReturnDollarCostBlockNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ReturnDollarCostBlockColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetReturnDollarCostBlockNull()
            Me(Me.tableAssetTable.ReturnDollarCostBlockColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsReturnDollarCostClassNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ReturnDollarCostClassColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetReturnDollarCostClassNull()
            Me(Me.tableAssetTable.ReturnDollarCostClassColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsReturnDollarCostFullNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ReturnDollarCostFullColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetReturnDollarCostFullNull()
            Me(Me.tableAssetTable.ReturnDollarCostFullColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsReturnPctCostAssetNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ReturnPctCostAssetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetReturnPctCostAssetNull()
            Me(Me.tableAssetTable.ReturnPctCostAssetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsReturnPctCostBlockNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ReturnPctCostBlockColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetReturnPctCostBlockNull()
            Me(Me.tableAssetTable.ReturnPctCostBlockColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsReturnPctCostClassNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ReturnPctCostClassColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetReturnPctCostClassNull()
            Me(Me.tableAssetTable.ReturnPctCostClassColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsReturnPctCostFullNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ReturnPctCostFullColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetReturnPctCostFullNull()
            Me(Me.tableAssetTable.ReturnPctCostFullColumn) = Global.System.Convert.DBNull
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
        Public Function IsCostTotalFullNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CostTotalFullColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCostTotalFullNull()
            Me(Me.tableAssetTable.CostTotalFullColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCostAverageAssetNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CostAverageAssetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCostAverageAssetNull()
            Me(Me.tableAssetTable.CostAverageAssetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCostAverageBlockNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CostAverageBlockColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCostAverageBlockNull()
            Me(Me.tableAssetTable.CostAverageBlockColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCostAverageClassNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CostAverageClassColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCostAverageClassNull()
            Me(Me.tableAssetTable.CostAverageClassColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCostAverageFullNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.CostAverageFullColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCostAverageFullNull()
            Me(Me.tableAssetTable.CostAverageFullColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMktStartAssetUnitNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.MktStartAssetUnitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMktStartAssetUnitNull()
            Me(Me.tableAssetTable.MktStartAssetUnitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMktEndAssetUnitNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.MktEndAssetUnitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMktEndAssetUnitNull()
            Me(Me.tableAssetTable.MktEndAssetUnitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsReturnDollarStartAssetNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ReturnDollarStartAssetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetReturnDollarStartAssetNull()
            Me(Me.tableAssetTable.ReturnDollarStartAssetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsReturnDollarStartBlockNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ReturnDollarStartBlockColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetReturnDollarStartBlockNull()
            Me(Me.tableAssetTable.ReturnDollarStartBlockColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsReturnDollarStartClassNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ReturnDollarStartClassColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetReturnDollarStartClassNull()
            Me(Me.tableAssetTable.ReturnDollarStartClassColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsReturnDollarStartFullNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ReturnDollarStartFullColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetReturnDollarStartFullNull()
            Me(Me.tableAssetTable.ReturnDollarStartFullColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsReturnPctStartAssetNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ReturnPctStartAssetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetReturnPctStartAssetNull()
            Me(Me.tableAssetTable.ReturnPctStartAssetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsReturnPctStartBlockNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ReturnPctStartBlockColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetReturnPctStartBlockNull()
            Me(Me.tableAssetTable.ReturnPctStartBlockColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsReturnPctStartClassNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ReturnPctStartClassColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetReturnPctStartClassNull()
            Me(Me.tableAssetTable.ReturnPctStartClassColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsReturnPctStartFullNull() As Boolean
            Return Me.IsNull(Me.tableAssetTable.ReturnPctStartFullColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetReturnPctStartFullNull()
            Me(Me.tableAssetTable.ReturnPctStartFullColumn) = Global.System.Convert.DBNull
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
