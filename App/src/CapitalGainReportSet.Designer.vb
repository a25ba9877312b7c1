Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("CapitalGainReportSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class CapitalGainReportSet
    Inherits Global.System.Data.DataSet
    
    Private tableCapitalGainTable As CapitalGainTableDataTable
    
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
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("CapitalGainTable")) Is Nothing) Then
                MyBase.Tables.Add(New CapitalGainTableDataTable(ds.Tables("CapitalGainTable")))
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
    Public ReadOnly Property CapitalGainTable() As CapitalGainTableDataTable
        Get
            Return Me.tableCapitalGainTable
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
        Dim cln As CapitalGainReportSet = CType(MyBase.Clone,CapitalGainReportSet)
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
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXml(reader)
            If (Not (ds.Tables("CapitalGainTable")) Is Nothing) Then
                MyBase.Tables.Add(New CapitalGainTableDataTable(ds.Tables("CapitalGainTable")))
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
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
        Me.tableCapitalGainTable = CType(MyBase.Tables("CapitalGainTable"),CapitalGainTableDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCapitalGainTable) Is Nothing) Then
                Me.tableCapitalGainTable.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "CapitalGainReportSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/CapitalGainReportSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableCapitalGainTable = New CapitalGainTableDataTable
        MyBase.Tables.Add(Me.tableCapitalGainTable)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeCapitalGainTable() As Boolean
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
        Dim ds As CapitalGainReportSet = New CapitalGainReportSet
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    
    Public Delegate Sub CapitalGainTableRowChangeEventHandler(ByVal sender As Object, ByVal e As CapitalGainTableRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class CapitalGainTableDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSaleGroupNumber As Global.System.Data.DataColumn
        
        Private columnSaleGroupName As Global.System.Data.DataColumn
        
        Private columnSaleGroupTotalGain As Global.System.Data.DataColumn
        
        Private columnSaleGroupTaxableGain As Global.System.Data.DataColumn
        
        Private columnSaleGroupNonTaxableGain As Global.System.Data.DataColumn
        
        Private columnCodeGroupNumber As Global.System.Data.DataColumn
        
        Private columnCodeGroupName As Global.System.Data.DataColumn
        
        Private columnCodeGroupTotalGain As Global.System.Data.DataColumn
        
        Private columnCodeGroupTaxableGain As Global.System.Data.DataColumn
        
        Private columnCodeGroupNonTaxableGain As Global.System.Data.DataColumn
        
        Private columnClassGroupNumber As Global.System.Data.DataColumn
        
        Private columnClassGroupName As Global.System.Data.DataColumn
        
        Private columnClassGroupTotalGain As Global.System.Data.DataColumn
        
        Private columnClassGroupTaxableGain As Global.System.Data.DataColumn
        
        Private columnClassGroupNonTaxableGain As Global.System.Data.DataColumn
        
        Private columnClassTypeGroupNumber As Global.System.Data.DataColumn
        
        Private columnClassTypeGroupName As Global.System.Data.DataColumn
        
        Private columnClassTypeGroupTotalGain As Global.System.Data.DataColumn
        
        Private columnClassTypeGroupTaxableGain As Global.System.Data.DataColumn
        
        Private columnClassTypeGroupNonTaxableGain As Global.System.Data.DataColumn
        
        Private columnFinalTotalGain As Global.System.Data.DataColumn
        
        Private columnFinalTaxableGain As Global.System.Data.DataColumn
        
        Private columnFinalNonTaxableGain As Global.System.Data.DataColumn
        
        Private columnLineTotalGain As Global.System.Data.DataColumn
        
        Private columnLineTaxableGain As Global.System.Data.DataColumn
        
        Private columnLineNonTaxableGain As Global.System.Data.DataColumn
        
        Private columnAssetDisplay As Global.System.Data.DataColumn
        
        Private columnPurchaseDate As Global.System.Data.DataColumn
        
        Private columnCostBase As Global.System.Data.DataColumn
        
        Private columnSalePricePerUnit As Global.System.Data.DataColumn
        
        Private columnQuantitySold As Global.System.Data.DataColumn
        
        Private columnCapitalGainRuleApplied As Global.System.Data.DataColumn
        
        Private columnSaleDate As Global.System.Data.DataColumn
        
        Private columnSaleGroupCapGainRuleHeader As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "CapitalGainTable"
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
        Public ReadOnly Property SaleGroupNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSaleGroupNumber
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SaleGroupNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSaleGroupName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SaleGroupTotalGainColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSaleGroupTotalGain
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SaleGroupTaxableGainColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSaleGroupTaxableGain
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SaleGroupNonTaxableGainColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSaleGroupNonTaxableGain
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CodeGroupNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodeGroupNumber
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CodeGroupNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodeGroupName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CodeGroupTotalGainColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodeGroupTotalGain
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CodeGroupTaxableGainColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodeGroupTaxableGain
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CodeGroupNonTaxableGainColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodeGroupNonTaxableGain
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClassGroupNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClassGroupNumber
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClassGroupNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClassGroupName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClassGroupTotalGainColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClassGroupTotalGain
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClassGroupTaxableGainColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClassGroupTaxableGain
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClassGroupNonTaxableGainColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClassGroupNonTaxableGain
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClassTypeGroupNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClassTypeGroupNumber
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClassTypeGroupNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClassTypeGroupName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClassTypeGroupTotalGainColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClassTypeGroupTotalGain
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClassTypeGroupTaxableGainColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClassTypeGroupTaxableGain
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClassTypeGroupNonTaxableGainColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClassTypeGroupNonTaxableGain
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FinalTotalGainColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFinalTotalGain
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FinalTaxableGainColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFinalTaxableGain
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FinalNonTaxableGainColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFinalNonTaxableGain
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LineTotalGainColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLineTotalGain
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LineTaxableGainColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLineTaxableGain
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LineNonTaxableGainColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLineNonTaxableGain
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AssetDisplayColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetDisplay
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PurchaseDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPurchaseDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostBaseColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostBase
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SalePricePerUnitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSalePricePerUnit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QuantitySoldColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQuantitySold
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CapitalGainRuleAppliedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCapitalGainRuleApplied
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SaleDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSaleDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SaleGroupCapGainRuleHeaderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSaleGroupCapGainRuleHeader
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As CapitalGainTableRow
            Get
                Return CType(Me.Rows(index),CapitalGainTableRow)
            End Get
        End Property
        
        Public Event CapitalGainTableRowChanging As CapitalGainTableRowChangeEventHandler
        
        Public Event CapitalGainTableRowChanged As CapitalGainTableRowChangeEventHandler
        
        Public Event CapitalGainTableRowDeleting As CapitalGainTableRowChangeEventHandler
        
        Public Event CapitalGainTableRowDeleted As CapitalGainTableRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddCapitalGainTableRow(ByVal row As CapitalGainTableRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddCapitalGainTableRow( _
                    ByVal SaleGroupNumber As String,  _
                    ByVal SaleGroupName As String,  _
                    ByVal SaleGroupTotalGain As String,  _
                    ByVal SaleGroupTaxableGain As String,  _
                    ByVal SaleGroupNonTaxableGain As String,  _
                    ByVal CodeGroupNumber As String,  _
                    ByVal CodeGroupName As String,  _
                    ByVal CodeGroupTotalGain As String,  _
                    ByVal CodeGroupTaxableGain As String,  _
                    ByVal CodeGroupNonTaxableGain As String,  _
                    ByVal ClassGroupNumber As String,  _
                    ByVal ClassGroupName As String,  _
                    ByVal ClassGroupTotalGain As String,  _
                    ByVal ClassGroupTaxableGain As String,  _
                    ByVal ClassGroupNonTaxableGain As String,  _
                    ByVal ClassTypeGroupNumber As String,  _
                    ByVal ClassTypeGroupName As String,  _
                    ByVal ClassTypeGroupTotalGain As String,  _
                    ByVal ClassTypeGroupTaxableGain As String,  _
                    ByVal ClassTypeGroupNonTaxableGain As String,  _
                    ByVal FinalTotalGain As String,  _
                    ByVal FinalTaxableGain As String,  _
                    ByVal FinalNonTaxableGain As String,  _
                    ByVal LineTotalGain As String,  _
                    ByVal LineTaxableGain As String,  _
                    ByVal LineNonTaxableGain As String,  _
                    ByVal AssetDisplay As String,  _
                    ByVal PurchaseDate As String,  _
                    ByVal CostBase As String,  _
                    ByVal SalePricePerUnit As String,  _
                    ByVal QuantitySold As String,  _
                    ByVal CapitalGainRuleApplied As String,  _
                    ByVal SaleDate As String,  _
                    ByVal SaleGroupCapGainRuleHeader As String) As CapitalGainTableRow
            Dim rowCapitalGainTableRow As CapitalGainTableRow = CType(Me.NewRow,CapitalGainTableRow)
            Dim columnValuesArray() As Object = New Object() {SaleGroupNumber, SaleGroupName, SaleGroupTotalGain, SaleGroupTaxableGain, SaleGroupNonTaxableGain, CodeGroupNumber, CodeGroupName, CodeGroupTotalGain, CodeGroupTaxableGain, CodeGroupNonTaxableGain, ClassGroupNumber, ClassGroupName, ClassGroupTotalGain, ClassGroupTaxableGain, ClassGroupNonTaxableGain, ClassTypeGroupNumber, ClassTypeGroupName, ClassTypeGroupTotalGain, ClassTypeGroupTaxableGain, ClassTypeGroupNonTaxableGain, FinalTotalGain, FinalTaxableGain, FinalNonTaxableGain, LineTotalGain, LineTaxableGain, LineNonTaxableGain, AssetDisplay, PurchaseDate, CostBase, SalePricePerUnit, QuantitySold, CapitalGainRuleApplied, SaleDate, SaleGroupCapGainRuleHeader}
            rowCapitalGainTableRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowCapitalGainTableRow)
            Return rowCapitalGainTableRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As CapitalGainTableDataTable = CType(MyBase.Clone,CapitalGainTableDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New CapitalGainTableDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSaleGroupNumber = MyBase.Columns("SaleGroupNumber")
            Me.columnSaleGroupName = MyBase.Columns("SaleGroupName")
            Me.columnSaleGroupTotalGain = MyBase.Columns("SaleGroupTotalGain")
            Me.columnSaleGroupTaxableGain = MyBase.Columns("SaleGroupTaxableGain")
            Me.columnSaleGroupNonTaxableGain = MyBase.Columns("SaleGroupNonTaxableGain")
            Me.columnCodeGroupNumber = MyBase.Columns("CodeGroupNumber")
            Me.columnCodeGroupName = MyBase.Columns("CodeGroupName")
            Me.columnCodeGroupTotalGain = MyBase.Columns("CodeGroupTotalGain")
            Me.columnCodeGroupTaxableGain = MyBase.Columns("CodeGroupTaxableGain")
            Me.columnCodeGroupNonTaxableGain = MyBase.Columns("CodeGroupNonTaxableGain")
            Me.columnClassGroupNumber = MyBase.Columns("ClassGroupNumber")
            Me.columnClassGroupName = MyBase.Columns("ClassGroupName")
            Me.columnClassGroupTotalGain = MyBase.Columns("ClassGroupTotalGain")
            Me.columnClassGroupTaxableGain = MyBase.Columns("ClassGroupTaxableGain")
            Me.columnClassGroupNonTaxableGain = MyBase.Columns("ClassGroupNonTaxableGain")
            Me.columnClassTypeGroupNumber = MyBase.Columns("ClassTypeGroupNumber")
            Me.columnClassTypeGroupName = MyBase.Columns("ClassTypeGroupName")
            Me.columnClassTypeGroupTotalGain = MyBase.Columns("ClassTypeGroupTotalGain")
            Me.columnClassTypeGroupTaxableGain = MyBase.Columns("ClassTypeGroupTaxableGain")
            Me.columnClassTypeGroupNonTaxableGain = MyBase.Columns("ClassTypeGroupNonTaxableGain")
            Me.columnFinalTotalGain = MyBase.Columns("FinalTotalGain")
            Me.columnFinalTaxableGain = MyBase.Columns("FinalTaxableGain")
            Me.columnFinalNonTaxableGain = MyBase.Columns("FinalNonTaxableGain")
            Me.columnLineTotalGain = MyBase.Columns("LineTotalGain")
            Me.columnLineTaxableGain = MyBase.Columns("LineTaxableGain")
            Me.columnLineNonTaxableGain = MyBase.Columns("LineNonTaxableGain")
            Me.columnAssetDisplay = MyBase.Columns("AssetDisplay")
            Me.columnPurchaseDate = MyBase.Columns("PurchaseDate")
            Me.columnCostBase = MyBase.Columns("CostBase")
            Me.columnSalePricePerUnit = MyBase.Columns("SalePricePerUnit")
            Me.columnQuantitySold = MyBase.Columns("QuantitySold")
            Me.columnCapitalGainRuleApplied = MyBase.Columns("CapitalGainRuleApplied")
            Me.columnSaleDate = MyBase.Columns("SaleDate")
            Me.columnSaleGroupCapGainRuleHeader = MyBase.Columns("SaleGroupCapGainRuleHeader")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSaleGroupNumber = New Global.System.Data.DataColumn("SaleGroupNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSaleGroupNumber)
            Me.columnSaleGroupName = New Global.System.Data.DataColumn("SaleGroupName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSaleGroupName)
            Me.columnSaleGroupTotalGain = New Global.System.Data.DataColumn("SaleGroupTotalGain", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSaleGroupTotalGain)
            Me.columnSaleGroupTaxableGain = New Global.System.Data.DataColumn("SaleGroupTaxableGain", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSaleGroupTaxableGain)
            Me.columnSaleGroupNonTaxableGain = New Global.System.Data.DataColumn("SaleGroupNonTaxableGain", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSaleGroupNonTaxableGain)
            Me.columnCodeGroupNumber = New Global.System.Data.DataColumn("CodeGroupNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodeGroupNumber)
            Me.columnCodeGroupName = New Global.System.Data.DataColumn("CodeGroupName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodeGroupName)
            Me.columnCodeGroupTotalGain = New Global.System.Data.DataColumn("CodeGroupTotalGain", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodeGroupTotalGain)
            Me.columnCodeGroupTaxableGain = New Global.System.Data.DataColumn("CodeGroupTaxableGain", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodeGroupTaxableGain)
            Me.columnCodeGroupNonTaxableGain = New Global.System.Data.DataColumn("CodeGroupNonTaxableGain", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodeGroupNonTaxableGain)
            Me.columnClassGroupNumber = New Global.System.Data.DataColumn("ClassGroupNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClassGroupNumber)
            Me.columnClassGroupName = New Global.System.Data.DataColumn("ClassGroupName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClassGroupName)
            Me.columnClassGroupTotalGain = New Global.System.Data.DataColumn("ClassGroupTotalGain", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClassGroupTotalGain)
            Me.columnClassGroupTaxableGain = New Global.System.Data.DataColumn("ClassGroupTaxableGain", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClassGroupTaxableGain)
            Me.columnClassGroupNonTaxableGain = New Global.System.Data.DataColumn("ClassGroupNonTaxableGain", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClassGroupNonTaxableGain)
            Me.columnClassTypeGroupNumber = New Global.System.Data.DataColumn("ClassTypeGroupNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClassTypeGroupNumber)
            Me.columnClassTypeGroupName = New Global.System.Data.DataColumn("ClassTypeGroupName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClassTypeGroupName)
            Me.columnClassTypeGroupTotalGain = New Global.System.Data.DataColumn("ClassTypeGroupTotalGain", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClassTypeGroupTotalGain)
            Me.columnClassTypeGroupTaxableGain = New Global.System.Data.DataColumn("ClassTypeGroupTaxableGain", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClassTypeGroupTaxableGain)
            Me.columnClassTypeGroupNonTaxableGain = New Global.System.Data.DataColumn("ClassTypeGroupNonTaxableGain", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClassTypeGroupNonTaxableGain)
            Me.columnFinalTotalGain = New Global.System.Data.DataColumn("FinalTotalGain", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFinalTotalGain)
            Me.columnFinalTaxableGain = New Global.System.Data.DataColumn("FinalTaxableGain", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFinalTaxableGain)
            Me.columnFinalNonTaxableGain = New Global.System.Data.DataColumn("FinalNonTaxableGain", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFinalNonTaxableGain)
            Me.columnLineTotalGain = New Global.System.Data.DataColumn("LineTotalGain", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLineTotalGain)
            Me.columnLineTaxableGain = New Global.System.Data.DataColumn("LineTaxableGain", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLineTaxableGain)
            Me.columnLineNonTaxableGain = New Global.System.Data.DataColumn("LineNonTaxableGain", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLineNonTaxableGain)
            Me.columnAssetDisplay = New Global.System.Data.DataColumn("AssetDisplay", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetDisplay)
            Me.columnPurchaseDate = New Global.System.Data.DataColumn("PurchaseDate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPurchaseDate)
            Me.columnCostBase = New Global.System.Data.DataColumn("CostBase", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostBase)
            Me.columnSalePricePerUnit = New Global.System.Data.DataColumn("SalePricePerUnit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSalePricePerUnit)
            Me.columnQuantitySold = New Global.System.Data.DataColumn("QuantitySold", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQuantitySold)
            Me.columnCapitalGainRuleApplied = New Global.System.Data.DataColumn("CapitalGainRuleApplied", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCapitalGainRuleApplied)
            Me.columnSaleDate = New Global.System.Data.DataColumn("SaleDate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSaleDate)
            Me.columnSaleGroupCapGainRuleHeader = New Global.System.Data.DataColumn("SaleGroupCapGainRuleHeader", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSaleGroupCapGainRuleHeader)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewCapitalGainTableRow() As CapitalGainTableRow
            Return CType(Me.NewRow,CapitalGainTableRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New CapitalGainTableRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(CapitalGainTableRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.CapitalGainTableRowChangedEvent) Is Nothing) Then
                RaiseEvent CapitalGainTableRowChanged(Me, New CapitalGainTableRowChangeEvent(CType(e.Row,CapitalGainTableRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.CapitalGainTableRowChangingEvent) Is Nothing) Then
                RaiseEvent CapitalGainTableRowChanging(Me, New CapitalGainTableRowChangeEvent(CType(e.Row,CapitalGainTableRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.CapitalGainTableRowDeletedEvent) Is Nothing) Then
                RaiseEvent CapitalGainTableRowDeleted(Me, New CapitalGainTableRowChangeEvent(CType(e.Row,CapitalGainTableRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.CapitalGainTableRowDeletingEvent) Is Nothing) Then
                RaiseEvent CapitalGainTableRowDeleting(Me, New CapitalGainTableRowChangeEvent(CType(e.Row,CapitalGainTableRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveCapitalGainTableRow(ByVal row As CapitalGainTableRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As CapitalGainReportSet = New CapitalGainReportSet
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "CapitalGainTableDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class CapitalGainTableRow
        Inherits Global.System.Data.DataRow
        
        Private tableCapitalGainTable As CapitalGainTableDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCapitalGainTable = CType(Me.Table,CapitalGainTableDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SaleGroupNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableCapitalGainTable.SaleGroupNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SaleGroupNumber' in table 'CapitalGainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCapitalGainTable.SaleGroupNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SaleGroupName() As String
            Get
                Try 
                    Return CType(Me(Me.tableCapitalGainTable.SaleGroupNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SaleGroupName' in table 'CapitalGainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCapitalGainTable.SaleGroupNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SaleGroupTotalGain() As String
            Get
                Try 
                    Return CType(Me(Me.tableCapitalGainTable.SaleGroupTotalGainColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SaleGroupTotalGain' in table 'CapitalGainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCapitalGainTable.SaleGroupTotalGainColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SaleGroupTaxableGain() As String
            Get
                Try 
                    Return CType(Me(Me.tableCapitalGainTable.SaleGroupTaxableGainColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SaleGroupTaxableGain' in table 'CapitalGainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCapitalGainTable.SaleGroupTaxableGainColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SaleGroupNonTaxableGain() As String
            Get
                Try 
                    Return CType(Me(Me.tableCapitalGainTable.SaleGroupNonTaxableGainColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SaleGroupNonTaxableGain' in table 'CapitalGainTable' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableCapitalGainTable.SaleGroupNonTaxableGainColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodeGroupNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableCapitalGainTable.CodeGroupNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CodeGroupNumber' in table 'CapitalGainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCapitalGainTable.CodeGroupNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodeGroupName() As String
            Get
                Try 
                    Return CType(Me(Me.tableCapitalGainTable.CodeGroupNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CodeGroupName' in table 'CapitalGainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCapitalGainTable.CodeGroupNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodeGroupTotalGain() As String
            Get
                Try 
                    Return CType(Me(Me.tableCapitalGainTable.CodeGroupTotalGainColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CodeGroupTotalGain' in table 'CapitalGainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCapitalGainTable.CodeGroupTotalGainColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodeGroupTaxableGain() As String
            Get
                Try 
                    Return CType(Me(Me.tableCapitalGainTable.CodeGroupTaxableGainColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CodeGroupTaxableGain' in table 'CapitalGainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCapitalGainTable.CodeGroupTaxableGainColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodeGroupNonTaxableGain() As String
            Get
                Try 
                    Return CType(Me(Me.tableCapitalGainTable.CodeGroupNonTaxableGainColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CodeGroupNonTaxableGain' in table 'CapitalGainTable' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableCapitalGainTable.CodeGroupNonTaxableGainColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClassGroupNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableCapitalGainTable.ClassGroupNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClassGroupNumber' in table 'CapitalGainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCapitalGainTable.ClassGroupNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClassGroupName() As String
            Get
                Try 
                    Return CType(Me(Me.tableCapitalGainTable.ClassGroupNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClassGroupName' in table 'CapitalGainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCapitalGainTable.ClassGroupNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClassGroupTotalGain() As String
            Get
                Try 
                    Return CType(Me(Me.tableCapitalGainTable.ClassGroupTotalGainColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClassGroupTotalGain' in table 'CapitalGainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCapitalGainTable.ClassGroupTotalGainColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClassGroupTaxableGain() As String
            Get
                Try 
                    Return CType(Me(Me.tableCapitalGainTable.ClassGroupTaxableGainColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClassGroupTaxableGain' in table 'CapitalGainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCapitalGainTable.ClassGroupTaxableGainColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClassGroupNonTaxableGain() As String
            Get
                Try 
                    Return CType(Me(Me.tableCapitalGainTable.ClassGroupNonTaxableGainColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClassGroupNonTaxableGain' in table 'CapitalGainTable' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableCapitalGainTable.ClassGroupNonTaxableGainColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClassTypeGroupNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableCapitalGainTable.ClassTypeGroupNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClassTypeGroupNumber' in table 'CapitalGainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCapitalGainTable.ClassTypeGroupNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClassTypeGroupName() As String
            Get
                Try 
                    Return CType(Me(Me.tableCapitalGainTable.ClassTypeGroupNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClassTypeGroupName' in table 'CapitalGainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCapitalGainTable.ClassTypeGroupNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClassTypeGroupTotalGain() As String
            Get
                Try 
                    Return CType(Me(Me.tableCapitalGainTable.ClassTypeGroupTotalGainColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClassTypeGroupTotalGain' in table 'CapitalGainTable' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableCapitalGainTable.ClassTypeGroupTotalGainColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClassTypeGroupTaxableGain() As String
            Get
                Try 
                    Return CType(Me(Me.tableCapitalGainTable.ClassTypeGroupTaxableGainColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClassTypeGroupTaxableGain' in table 'CapitalGainTable' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCapitalGainTable.ClassTypeGroupTaxableGainColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClassTypeGroupNonTaxableGain() As String
            Get
                Try 
                    Return CType(Me(Me.tableCapitalGainTable.ClassTypeGroupNonTaxableGainColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClassTypeGroupNonTaxableGain' in table 'CapitalGainTable' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCapitalGainTable.ClassTypeGroupNonTaxableGainColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FinalTotalGain() As String
            Get
                Try 
                    Return CType(Me(Me.tableCapitalGainTable.FinalTotalGainColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FinalTotalGain' in table 'CapitalGainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCapitalGainTable.FinalTotalGainColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FinalTaxableGain() As String
            Get
                Try 
                    Return CType(Me(Me.tableCapitalGainTable.FinalTaxableGainColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FinalTaxableGain' in table 'CapitalGainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCapitalGainTable.FinalTaxableGainColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FinalNonTaxableGain() As String
            Get
                Try 
                    Return CType(Me(Me.tableCapitalGainTable.FinalNonTaxableGainColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FinalNonTaxableGain' in table 'CapitalGainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCapitalGainTable.FinalNonTaxableGainColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LineTotalGain() As String
            Get
                Try 
                    Return CType(Me(Me.tableCapitalGainTable.LineTotalGainColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LineTotalGain' in table 'CapitalGainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCapitalGainTable.LineTotalGainColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LineTaxableGain() As String
            Get
                Try 
                    Return CType(Me(Me.tableCapitalGainTable.LineTaxableGainColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LineTaxableGain' in table 'CapitalGainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCapitalGainTable.LineTaxableGainColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LineNonTaxableGain() As String
            Get
                Try 
                    Return CType(Me(Me.tableCapitalGainTable.LineNonTaxableGainColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LineNonTaxableGain' in table 'CapitalGainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCapitalGainTable.LineNonTaxableGainColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AssetDisplay() As String
            Get
                Try 
                    Return CType(Me(Me.tableCapitalGainTable.AssetDisplayColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetDisplay' in table 'CapitalGainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCapitalGainTable.AssetDisplayColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PurchaseDate() As String
            Get
                Try 
                    Return CType(Me(Me.tableCapitalGainTable.PurchaseDateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PurchaseDate' in table 'CapitalGainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCapitalGainTable.PurchaseDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CostBase() As String
            Get
                Try 
                    Return CType(Me(Me.tableCapitalGainTable.CostBaseColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CostBase' in table 'CapitalGainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCapitalGainTable.CostBaseColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SalePricePerUnit() As String
            Get
                Try 
                    Return CType(Me(Me.tableCapitalGainTable.SalePricePerUnitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SalePricePerUnit' in table 'CapitalGainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCapitalGainTable.SalePricePerUnitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QuantitySold() As String
            Get
                Try 
                    Return CType(Me(Me.tableCapitalGainTable.QuantitySoldColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'QuantitySold' in table 'CapitalGainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCapitalGainTable.QuantitySoldColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CapitalGainRuleApplied() As String
            Get
                Try 
                    Return CType(Me(Me.tableCapitalGainTable.CapitalGainRuleAppliedColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CapitalGainRuleApplied' in table 'CapitalGainTable' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableCapitalGainTable.CapitalGainRuleAppliedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SaleDate() As String
            Get
                Try 
                    Return CType(Me(Me.tableCapitalGainTable.SaleDateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SaleDate' in table 'CapitalGainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCapitalGainTable.SaleDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SaleGroupCapGainRuleHeader() As String
            Get
                Try 
                    Return CType(Me(Me.tableCapitalGainTable.SaleGroupCapGainRuleHeaderColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SaleGroupCapGainRuleHeader' in table 'CapitalGainTable' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCapitalGainTable.SaleGroupCapGainRuleHeaderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSaleGroupNumberNull() As Boolean
            Return Me.IsNull(Me.tableCapitalGainTable.SaleGroupNumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSaleGroupNumberNull()
            Me(Me.tableCapitalGainTable.SaleGroupNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSaleGroupNameNull() As Boolean
            Return Me.IsNull(Me.tableCapitalGainTable.SaleGroupNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSaleGroupNameNull()
            Me(Me.tableCapitalGainTable.SaleGroupNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSaleGroupTotalGainNull() As Boolean
            Return Me.IsNull(Me.tableCapitalGainTable.SaleGroupTotalGainColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSaleGroupTotalGainNull()
            Me(Me.tableCapitalGainTable.SaleGroupTotalGainColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSaleGroupTaxableGainNull() As Boolean
            Return Me.IsNull(Me.tableCapitalGainTable.SaleGroupTaxableGainColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSaleGroupTaxableGainNull()
            Me(Me.tableCapitalGainTable.SaleGroupTaxableGainColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSaleGroupNonTaxableGainNull() As Boolean
            Return Me.IsNull(Me.tableCapitalGainTable.SaleGroupNonTaxableGainColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSaleGroupNonTaxableGainNull()
            Me(Me.tableCapitalGainTable.SaleGroupNonTaxableGainColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodeGroupNumberNull() As Boolean
            Return Me.IsNull(Me.tableCapitalGainTable.CodeGroupNumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodeGroupNumberNull()
            Me(Me.tableCapitalGainTable.CodeGroupNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodeGroupNameNull() As Boolean
            Return Me.IsNull(Me.tableCapitalGainTable.CodeGroupNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodeGroupNameNull()
            Me(Me.tableCapitalGainTable.CodeGroupNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodeGroupTotalGainNull() As Boolean
            Return Me.IsNull(Me.tableCapitalGainTable.CodeGroupTotalGainColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodeGroupTotalGainNull()
            Me(Me.tableCapitalGainTable.CodeGroupTotalGainColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodeGroupTaxableGainNull() As Boolean
            Return Me.IsNull(Me.tableCapitalGainTable.CodeGroupTaxableGainColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodeGroupTaxableGainNull()
            Me(Me.tableCapitalGainTable.CodeGroupTaxableGainColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodeGroupNonTaxableGainNull() As Boolean
            Return Me.IsNull(Me.tableCapitalGainTable.CodeGroupNonTaxableGainColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodeGroupNonTaxableGainNull()
            Me(Me.tableCapitalGainTable.CodeGroupNonTaxableGainColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClassGroupNumberNull() As Boolean
            Return Me.IsNull(Me.tableCapitalGainTable.ClassGroupNumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClassGroupNumberNull()
            Me(Me.tableCapitalGainTable.ClassGroupNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClassGroupNameNull() As Boolean
            Return Me.IsNull(Me.tableCapitalGainTable.ClassGroupNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClassGroupNameNull()
            Me(Me.tableCapitalGainTable.ClassGroupNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClassGroupTotalGainNull() As Boolean
            Return Me.IsNull(Me.tableCapitalGainTable.ClassGroupTotalGainColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClassGroupTotalGainNull()
            Me(Me.tableCapitalGainTable.ClassGroupTotalGainColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClassGroupTaxableGainNull() As Boolean
            Return Me.IsNull(Me.tableCapitalGainTable.ClassGroupTaxableGainColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClassGroupTaxableGainNull()
            Me(Me.tableCapitalGainTable.ClassGroupTaxableGainColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClassGroupNonTaxableGainNull() As Boolean
            Return Me.IsNull(Me.tableCapitalGainTable.ClassGroupNonTaxableGainColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClassGroupNonTaxableGainNull()
            Me(Me.tableCapitalGainTable.ClassGroupNonTaxableGainColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClassTypeGroupNumberNull() As Boolean
            Return Me.IsNull(Me.tableCapitalGainTable.ClassTypeGroupNumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClassTypeGroupNumberNull()
            Me(Me.tableCapitalGainTable.ClassTypeGroupNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClassTypeGroupNameNull() As Boolean
            Return Me.IsNull(Me.tableCapitalGainTable.ClassTypeGroupNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClassTypeGroupNameNull()
            Me(Me.tableCapitalGainTable.ClassTypeGroupNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClassTypeGroupTotalGainNull() As Boolean
            Return Me.IsNull(Me.tableCapitalGainTable.ClassTypeGroupTotalGainColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClassTypeGroupTotalGainNull()
            Me(Me.tableCapitalGainTable.ClassTypeGroupTotalGainColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClassTypeGroupTaxableGainNull() As Boolean
            Return Me.IsNull(Me.tableCapitalGainTable.ClassTypeGroupTaxableGainColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClassTypeGroupTaxableGainNull()
            Me(Me.tableCapitalGainTable.ClassTypeGroupTaxableGainColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClassTypeGroupNonTaxableGainNull() As Boolean
            Return Me.IsNull(Me.tableCapitalGainTable.ClassTypeGroupNonTaxableGainColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClassTypeGroupNonTaxableGainNull()
            Me(Me.tableCapitalGainTable.ClassTypeGroupNonTaxableGainColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFinalTotalGainNull() As Boolean
            Return Me.IsNull(Me.tableCapitalGainTable.FinalTotalGainColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFinalTotalGainNull()
            Me(Me.tableCapitalGainTable.FinalTotalGainColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFinalTaxableGainNull() As Boolean
            Return Me.IsNull(Me.tableCapitalGainTable.FinalTaxableGainColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFinalTaxableGainNull()
            Me(Me.tableCapitalGainTable.FinalTaxableGainColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFinalNonTaxableGainNull() As Boolean
            Return Me.IsNull(Me.tableCapitalGainTable.FinalNonTaxableGainColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFinalNonTaxableGainNull()
            Me(Me.tableCapitalGainTable.FinalNonTaxableGainColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLineTotalGainNull() As Boolean
            Return Me.IsNull(Me.tableCapitalGainTable.LineTotalGainColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLineTotalGainNull()
            Me(Me.tableCapitalGainTable.LineTotalGainColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLineTaxableGainNull() As Boolean
            Return Me.IsNull(Me.tableCapitalGainTable.LineTaxableGainColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLineTaxableGainNull()
            Me(Me.tableCapitalGainTable.LineTaxableGainColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLineNonTaxableGainNull() As Boolean
            Return Me.IsNull(Me.tableCapitalGainTable.LineNonTaxableGainColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLineNonTaxableGainNull()
            Me(Me.tableCapitalGainTable.LineNonTaxableGainColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAssetDisplayNull() As Boolean
            Return Me.IsNull(Me.tableCapitalGainTable.AssetDisplayColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAssetDisplayNull()
            Me(Me.tableCapitalGainTable.AssetDisplayColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPurchaseDateNull() As Boolean
            Return Me.IsNull(Me.tableCapitalGainTable.PurchaseDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPurchaseDateNull()
            Me(Me.tableCapitalGainTable.PurchaseDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCostBaseNull() As Boolean
            Return Me.IsNull(Me.tableCapitalGainTable.CostBaseColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCostBaseNull()
            Me(Me.tableCapitalGainTable.CostBaseColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSalePricePerUnitNull() As Boolean
            Return Me.IsNull(Me.tableCapitalGainTable.SalePricePerUnitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSalePricePerUnitNull()
            Me(Me.tableCapitalGainTable.SalePricePerUnitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQuantitySoldNull() As Boolean
            Return Me.IsNull(Me.tableCapitalGainTable.QuantitySoldColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQuantitySoldNull()
            Me(Me.tableCapitalGainTable.QuantitySoldColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCapitalGainRuleAppliedNull() As Boolean
            Return Me.IsNull(Me.tableCapitalGainTable.CapitalGainRuleAppliedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCapitalGainRuleAppliedNull()
            Me(Me.tableCapitalGainTable.CapitalGainRuleAppliedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSaleDateNull() As Boolean
            Return Me.IsNull(Me.tableCapitalGainTable.SaleDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSaleDateNull()
            Me(Me.tableCapitalGainTable.SaleDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSaleGroupCapGainRuleHeaderNull() As Boolean
            Return Me.IsNull(Me.tableCapitalGainTable.SaleGroupCapGainRuleHeaderColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSaleGroupCapGainRuleHeaderNull()
            Me(Me.tableCapitalGainTable.SaleGroupCapGainRuleHeaderColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class CapitalGainTableRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As CapitalGainTableRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As CapitalGainTableRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As CapitalGainTableRow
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
