Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(), _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.ComponentModel.ToolboxItem(True), _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"), _
 Global.System.Xml.Serialization.XmlRootAttribute("ChangeInMarketValueSet"), _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"), _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
Public Class ChangeInMarketValueSet
    Inherits Global.System.Data.DataSet

    Private tableAsset As AssetDataTable

    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("Asset")) Is Nothing) Then
                Me.Tables.Add(New AssetDataTable(ds.Tables("Asset")))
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
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.Browsable(False), _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Asset() As AssetDataTable
        Get
            Return Me.tableAsset
        End Get
    End Property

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

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As ChangeInMarketValueSet = CType(MyBase.Clone, ChangeInMarketValueSet)
        cln.InitVars()
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset()
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("Asset")) Is Nothing) Then
                Me.Tables.Add(New AssetDataTable(ds.Tables("Asset")))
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
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableAsset = CType(Me.Tables("Asset"), AssetDataTable)
        If (initTable = True) Then
            If (Not (Me.tableAsset) Is Nothing) Then
                Me.tableAsset.InitVars()
            End If
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitClass()
        Me.DataSetName = "ChangeInMarketValueSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/ChangeInMarketValueSet.xsd"
        Me.EnforceConstraints = True
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableAsset = New AssetDataTable()
        Me.Tables.Add(Me.tableAsset)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeAsset() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As ChangeInMarketValueSet = New ChangeInMarketValueSet()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function

    Public Delegate Sub AssetRowChangeEventHandler(ByVal sender As Object, ByVal e As AssetRowChangeEvent)

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"), _
     Global.System.Serializable(), _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")> _
    Public Class AssetDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        Private columnAssetClassNumber As Global.System.Data.DataColumn
        Private columnAssetClassName As Global.System.Data.DataColumn
        Private columnAssetClassDescriptor As Global.System.Data.DataColumn
        Private columnAssetCode As Global.System.Data.DataColumn
        Private columnAssetName As Global.System.Data.DataColumn
        Private columnAssetDescriptor As Global.System.Data.DataColumn
        Private columnAssetNumberOfUnits As Global.System.Data.DataColumn
        Private columnAssetStartDate As Global.System.Data.DataColumn
        Private columnAssetStartValue As Global.System.Data.DataColumn
        Private columnAssetEndDate As Global.System.Data.DataColumn
        Private columnAssetEndValue As Global.System.Data.DataColumn
        Private columnAssetChangePerc As Global.System.Data.DataColumn
        Private columnAssetChangeDollar As Global.System.Data.DataColumn
        Private columnAssetClassNumberOfUnits As Global.System.Data.DataColumn
        Private columnAssetClassStartValue As Global.System.Data.DataColumn
        Private columnAssetClassEndValue As Global.System.Data.DataColumn
        Private columnAssetClassChangePerc As Global.System.Data.DataColumn
        Private columnAssetClassChangeDollart As Global.System.Data.DataColumn
        Private columnBlockCode As Global.System.Data.DataColumn
        Private columnBlockName As Global.System.Data.DataColumn
        Private columnBlockDescriptor As Global.System.Data.DataColumn
        Private columnBlockNumberOfUnits As Global.System.Data.DataColumn
        Private columnBlockStartValue As Global.System.Data.DataColumn
        Private columnBlockEndValue As Global.System.Data.DataColumn
        Private columnBlockChangePerc As Global.System.Data.DataColumn
        Private columnBlockChangeDollar As Global.System.Data.DataColumn
        Private columnTotalStartValue As Global.System.Data.DataColumn
        Private columnTotalEndValue As Global.System.Data.DataColumn
        Private columnTotalChangePerc As Global.System.Data.DataColumn
        Private columnTotalChangeDollar As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "Asset"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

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

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AssetClassNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetClassNumber
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AssetClassNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetClassName
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AssetClassDescriptorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetClassDescriptor
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AssetCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetCode
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AssetNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetName
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AssetDescriptorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetDescriptor
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AssetNumberOfUnitsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetNumberOfUnits
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AssetStartDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetStartDate
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AssetStartValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetStartValue
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AssetEndDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetEndDate
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AssetEndValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetEndValue
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AssetChangePercColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetChangePerc
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AssetChangeDollarColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetChangeDollar
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AssetClassNumberOfUnitsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetClassNumberOfUnits
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AssetClassStartValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetClassStartValue
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AssetClassEndValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetClassEndValue
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AssetClassChangePercColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetClassChangePerc
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AssetClassChangeDollartColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetClassChangeDollart
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property BlockCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBlockCode
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property BlockNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBlockName
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property BlockDescriptorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBlockDescriptor
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property BlockNumberOfUnitsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBlockNumberOfUnits
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property BlockStartValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBlockStartValue
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property BlockEndValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBlockEndValue
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property BlockChangePercColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBlockChangePerc
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property BlockChangeDollarColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBlockChangeDollar
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property TotalStartValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalStartValue
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property TotalEndValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalEndValue
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property TotalChangePercColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalChangePerc
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property TotalChangeDollarColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalChangeDollar
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Default Public ReadOnly Property Item(ByVal index As Integer) As AssetRow
            Get
                Return CType(Me.Rows(index), AssetRow)
            End Get
        End Property

        Public Event AssetRowChanging As AssetRowChangeEventHandler

        Public Event AssetRowChanged As AssetRowChangeEventHandler

        Public Event AssetRowDeleting As AssetRowChangeEventHandler

        Public Event AssetRowDeleted As AssetRowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub AddAssetRow(ByVal row As AssetRow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function AddAssetRow(ByVal AssetClassNumber As String, ByVal AssetClassName As String, ByVal AssetClassDescriptor As String, ByVal AssetCode As String, ByVal AssetName As String, ByVal AssetDescriptor As String, ByVal AssetNumberOfUnits As String, ByVal AssetStartDate As String, ByVal AssetStartValue As String, ByVal AssetEndDate As String, ByVal AssetEndValue As String, ByVal AssetChangePerc As String, ByVal AssetChangeDollar As String, ByVal AssetClassNumberOfUnits As String, ByVal AssetClassStartValue As String, ByVal AssetClassEndValue As String, ByVal AssetClassChangePerc As String, ByVal AssetClassChangeDollart As String, ByVal BlockCode As String, ByVal BlockName As String, ByVal BlockDescriptor As String, ByVal BlockNumberOfUnits As String, ByVal BlockStartValue As String, ByVal BlockEndValue As String, ByVal BlockChangePerc As String, ByVal BlockChangeDollar As String, ByVal TotalStartValue As String, ByVal TotalEndValue As String, ByVal TotalChangePerc As String, ByVal TotalChangeDollar As String) As AssetRow
            Dim rowAssetRow As AssetRow = CType(Me.NewRow, AssetRow)
            Dim columnValuesArray() As Object = New Object() {AssetClassNumber, AssetClassName, AssetClassDescriptor, AssetCode, AssetName, AssetDescriptor, AssetNumberOfUnits, AssetStartDate, AssetStartValue, AssetEndDate, AssetEndValue, AssetChangePerc, AssetChangeDollar, AssetClassNumberOfUnits, AssetClassStartValue, AssetClassEndValue, AssetClassChangePerc, AssetClassChangeDollart, BlockCode, BlockName, BlockDescriptor, BlockNumberOfUnits, BlockStartValue, BlockEndValue, BlockChangePerc, BlockChangeDollar, TotalStartValue, TotalEndValue, TotalChangePerc, TotalChangeDollar}
            rowAssetRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowAssetRow)
            Return rowAssetRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As AssetDataTable = CType(MyBase.Clone, AssetDataTable)
            cln.InitVars()
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New AssetDataTable()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            Me.columnAssetClassNumber = MyBase.Columns("AssetClassNumber")
            Me.columnAssetClassName = MyBase.Columns("AssetClassName")
            Me.columnAssetClassDescriptor = MyBase.Columns("AssetClassDescriptor")
            Me.columnAssetCode = MyBase.Columns("AssetCode")
            Me.columnAssetName = MyBase.Columns("AssetName")
            Me.columnAssetDescriptor = MyBase.Columns("AssetDescriptor")
            Me.columnAssetNumberOfUnits = MyBase.Columns("AssetNumberOfUnits")
            Me.columnAssetStartDate = MyBase.Columns("AssetStartDate")
            Me.columnAssetStartValue = MyBase.Columns("AssetStartValue")
            Me.columnAssetEndDate = MyBase.Columns("AssetEndDate")
            Me.columnAssetEndValue = MyBase.Columns("AssetEndValue")
            Me.columnAssetChangePerc = MyBase.Columns("AssetChangePerc")
            Me.columnAssetChangeDollar = MyBase.Columns("AssetChangeDollar")
            Me.columnAssetClassNumberOfUnits = MyBase.Columns("AssetClassNumberOfUnits")
            Me.columnAssetClassStartValue = MyBase.Columns("AssetClassStartValue")
            Me.columnAssetClassEndValue = MyBase.Columns("AssetClassEndValue")
            Me.columnAssetClassChangePerc = MyBase.Columns("AssetClassChangePerc")
            Me.columnAssetClassChangeDollart = MyBase.Columns("AssetClassChangeDollart")
            Me.columnBlockCode = MyBase.Columns("BlockCode")
            Me.columnBlockName = MyBase.Columns("BlockName")
            Me.columnBlockDescriptor = MyBase.Columns("BlockDescriptor")
            Me.columnBlockNumberOfUnits = MyBase.Columns("BlockNumberOfUnits")
            Me.columnBlockStartValue = MyBase.Columns("BlockStartValue")
            Me.columnBlockEndValue = MyBase.Columns("BlockEndValue")
            Me.columnBlockChangePerc = MyBase.Columns("BlockChangePerc")
            Me.columnBlockChangeDollar = MyBase.Columns("BlockChangeDollar")
            Me.columnTotalStartValue = MyBase.Columns("TotalStartValue")
            Me.columnTotalEndValue = MyBase.Columns("TotalEndValue")
            Me.columnTotalChangePerc = MyBase.Columns("TotalChangePerc")
            Me.columnTotalChangeDollar = MyBase.Columns("TotalChangeDollar")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            Me.columnAssetClassNumber = New Global.System.Data.DataColumn("AssetClassNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetClassNumber)
            Me.columnAssetClassName = New Global.System.Data.DataColumn("AssetClassName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetClassName)
            Me.columnAssetClassDescriptor = New Global.System.Data.DataColumn("AssetClassDescriptor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetClassDescriptor)
            Me.columnAssetCode = New Global.System.Data.DataColumn("AssetCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetCode)
            Me.columnAssetName = New Global.System.Data.DataColumn("AssetName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetName)
            Me.columnAssetDescriptor = New Global.System.Data.DataColumn("AssetDescriptor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetDescriptor)
            Me.columnAssetNumberOfUnits = New Global.System.Data.DataColumn("AssetNumberOfUnits", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetNumberOfUnits)
            Me.columnAssetStartDate = New Global.System.Data.DataColumn("AssetStartDate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetStartDate)
            Me.columnAssetStartValue = New Global.System.Data.DataColumn("AssetStartValue", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetStartValue)
            Me.columnAssetEndDate = New Global.System.Data.DataColumn("AssetEndDate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetEndDate)
            Me.columnAssetEndValue = New Global.System.Data.DataColumn("AssetEndValue", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetEndValue)
            Me.columnAssetChangePerc = New Global.System.Data.DataColumn("AssetChangePerc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetChangePerc)
            Me.columnAssetChangeDollar = New Global.System.Data.DataColumn("AssetChangeDollar", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetChangeDollar)
            Me.columnAssetClassNumberOfUnits = New Global.System.Data.DataColumn("AssetClassNumberOfUnits", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetClassNumberOfUnits)
            Me.columnAssetClassStartValue = New Global.System.Data.DataColumn("AssetClassStartValue", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetClassStartValue)
            Me.columnAssetClassEndValue = New Global.System.Data.DataColumn("AssetClassEndValue", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetClassEndValue)
            Me.columnAssetClassChangePerc = New Global.System.Data.DataColumn("AssetClassChangePerc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetClassChangePerc)
            Me.columnAssetClassChangeDollart = New Global.System.Data.DataColumn("AssetClassChangeDollart", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetClassChangeDollart)
            Me.columnBlockCode = New Global.System.Data.DataColumn("BlockCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBlockCode)
            Me.columnBlockName = New Global.System.Data.DataColumn("BlockName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBlockName)
            Me.columnBlockDescriptor = New Global.System.Data.DataColumn("BlockDescriptor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBlockDescriptor)
            Me.columnBlockNumberOfUnits = New Global.System.Data.DataColumn("BlockNumberOfUnits", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBlockNumberOfUnits)
            Me.columnBlockStartValue = New Global.System.Data.DataColumn("BlockStartValue", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBlockStartValue)
            Me.columnBlockEndValue = New Global.System.Data.DataColumn("BlockEndValue", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBlockEndValue)
            Me.columnBlockChangePerc = New Global.System.Data.DataColumn("BlockChangePerc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBlockChangePerc)
            Me.columnBlockChangeDollar = New Global.System.Data.DataColumn("BlockChangeDollar", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBlockChangeDollar)
            Me.columnTotalStartValue = New Global.System.Data.DataColumn("TotalStartValue", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalStartValue)
            Me.columnTotalEndValue = New Global.System.Data.DataColumn("TotalEndValue", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalEndValue)
            Me.columnTotalChangePerc = New Global.System.Data.DataColumn("TotalChangePerc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalChangePerc)
            Me.columnTotalChangeDollar = New Global.System.Data.DataColumn("TotalChangeDollar", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalChangeDollar)
            Me.columnAssetClassDescriptor.Caption = "Descriptor"
            Me.columnAssetDescriptor.Caption = "AssetQty"
            Me.columnAssetNumberOfUnits.Caption = "BlockQty"
            Me.columnAssetStartDate.Caption = "ClassQty"
            Me.columnAssetStartValue.Caption = "FullQty"
            Me.columnAssetEndDate.Caption = "AssetCostAvg"
            Me.columnAssetEndValue.Caption = "BlockCostAvg"
            Me.columnAssetChangePerc.Caption = "ClassCostAvg"
            Me.columnAssetChangeDollar.Caption = "FullCostAvg"
            Me.columnAssetClassNumberOfUnits.Caption = "AssetMarketAvg"
            Me.columnAssetClassStartValue.Caption = "BlockMarketAvg"
            Me.columnAssetClassEndValue.Caption = "ClassMarketAvg"
            Me.columnAssetClassChangePerc.Caption = "FullMarketAvg"
            Me.columnAssetClassChangeDollart.Caption = "AssetCost"
            Me.columnBlockCode.Caption = "BlockCost"
            Me.columnBlockName.Caption = "ClassCost"
            Me.columnBlockDescriptor.Caption = "FullCost"
            Me.columnBlockNumberOfUnits.Caption = "AssetMarket"
            Me.columnBlockStartValue.Caption = "BlockMarket"
            Me.columnBlockEndValue.Caption = "ClassMarket"
            Me.columnBlockChangePerc.Caption = "FullMarket"
            Me.columnBlockChangeDollar.Caption = "AssetUnrealGainLoss"
            Me.columnTotalStartValue.Caption = "BlockUnrealGainLoss"
            Me.columnTotalChangeDollar.Caption = "ClassUnrealGainLoss"
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function NewAssetRow() As AssetRow
            Return CType(Me.NewRow, AssetRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New AssetRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(AssetRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent AssetRowChanged(Me, New AssetRowChangeEvent(CType(e.Row, AssetRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent AssetRowChanging(Me, New AssetRowChangeEvent(CType(e.Row, AssetRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent AssetRowDeleted(Me, New AssetRowChangeEvent(CType(e.Row, AssetRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent AssetRowDeleting(Me, New AssetRowChangeEvent(CType(e.Row, AssetRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemoveAssetRow(ByVal row As AssetRow)
            Me.Rows.Remove(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As ChangeInMarketValueSet = New ChangeInMarketValueSet()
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
            attribute2.FixedValue = "AssetDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class AssetRow
        Inherits Global.System.Data.DataRow

        Private tableAsset As AssetDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAsset = CType(Me.Table, AssetDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AssetClassNumber() As String
            Get
                Try
                    Return CType(Me(Me.tableAsset.AssetClassNumberColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetClassNumber' in table 'Asset' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAsset.AssetClassNumberColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AssetClassName() As String
            Get
                Try
                    Return CType(Me(Me.tableAsset.AssetClassNameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetClassName' in table 'Asset' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAsset.AssetClassNameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AssetClassDescriptor() As String
            Get
                Try
                    Return CType(Me(Me.tableAsset.AssetClassDescriptorColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetClassDescriptor' in table 'Asset' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAsset.AssetClassDescriptorColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AssetCode() As String
            Get
                Try
                    Return CType(Me(Me.tableAsset.AssetCodeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetCode' in table 'Asset' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAsset.AssetCodeColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AssetName() As String
            Get
                Try
                    Return CType(Me(Me.tableAsset.AssetNameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetName' in table 'Asset' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAsset.AssetNameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AssetDescriptor() As String
            Get
                Try
                    Return CType(Me(Me.tableAsset.AssetDescriptorColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetDescriptor' in table 'Asset' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAsset.AssetDescriptorColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AssetNumberOfUnits() As String
            Get
                Try
                    Return CType(Me(Me.tableAsset.AssetNumberOfUnitsColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetNumberOfUnits' in table 'Asset' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAsset.AssetNumberOfUnitsColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AssetStartDate() As String
            Get
                Try
                    Return CType(Me(Me.tableAsset.AssetStartDateColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetStartDate' in table 'Asset' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAsset.AssetStartDateColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AssetStartValue() As String
            Get
                Try
                    Return CType(Me(Me.tableAsset.AssetStartValueColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetStartValue' in table 'Asset' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAsset.AssetStartValueColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AssetEndDate() As String
            Get
                Try
                    Return CType(Me(Me.tableAsset.AssetEndDateColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetEndDate' in table 'Asset' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAsset.AssetEndDateColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AssetEndValue() As String
            Get
                Try
                    Return CType(Me(Me.tableAsset.AssetEndValueColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetEndValue' in table 'Asset' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAsset.AssetEndValueColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AssetChangePerc() As String
            Get
                Try
                    Return CType(Me(Me.tableAsset.AssetChangePercColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetChangePerc' in table 'Asset' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAsset.AssetChangePercColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AssetChangeDollar() As String
            Get
                Try
                    Return CType(Me(Me.tableAsset.AssetChangeDollarColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetChangeDollar' in table 'Asset' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAsset.AssetChangeDollarColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AssetClassNumberOfUnits() As String
            Get
                Try
                    Return CType(Me(Me.tableAsset.AssetClassNumberOfUnitsColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetClassNumberOfUnits' in table 'Asset' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAsset.AssetClassNumberOfUnitsColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AssetClassStartValue() As String
            Get
                Try
                    Return CType(Me(Me.tableAsset.AssetClassStartValueColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetClassStartValue' in table 'Asset' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAsset.AssetClassStartValueColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AssetClassEndValue() As String
            Get
                Try
                    Return CType(Me(Me.tableAsset.AssetClassEndValueColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetClassEndValue' in table 'Asset' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAsset.AssetClassEndValueColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AssetClassChangePerc() As String
            Get
                Try
                    Return CType(Me(Me.tableAsset.AssetClassChangePercColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetClassChangePerc' in table 'Asset' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAsset.AssetClassChangePercColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AssetClassChangeDollart() As String
            Get
                Try
                    Return CType(Me(Me.tableAsset.AssetClassChangeDollartColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetClassChangeDollart' in table 'Asset' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAsset.AssetClassChangeDollartColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property BlockCode() As String
            Get
                Try
                    Return CType(Me(Me.tableAsset.BlockCodeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BlockCode' in table 'Asset' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAsset.BlockCodeColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property BlockName() As String
            Get
                Try
                    Return CType(Me(Me.tableAsset.BlockNameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BlockName' in table 'Asset' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAsset.BlockNameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property BlockDescriptor() As String
            Get
                Try
                    Return CType(Me(Me.tableAsset.BlockDescriptorColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BlockDescriptor' in table 'Asset' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAsset.BlockDescriptorColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property BlockNumberOfUnits() As String
            Get
                Try
                    Return CType(Me(Me.tableAsset.BlockNumberOfUnitsColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BlockNumberOfUnits' in table 'Asset' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAsset.BlockNumberOfUnitsColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property BlockStartValue() As String
            Get
                Try
                    Return CType(Me(Me.tableAsset.BlockStartValueColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BlockStartValue' in table 'Asset' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAsset.BlockStartValueColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property BlockEndValue() As String
            Get
                Try
                    Return CType(Me(Me.tableAsset.BlockEndValueColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BlockEndValue' in table 'Asset' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAsset.BlockEndValueColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property BlockChangePerc() As String
            Get
                Try
                    Return CType(Me(Me.tableAsset.BlockChangePercColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BlockChangePerc' in table 'Asset' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAsset.BlockChangePercColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property BlockChangeDollar() As String
            Get
                Try
                    Return CType(Me(Me.tableAsset.BlockChangeDollarColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BlockChangeDollar' in table 'Asset' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAsset.BlockChangeDollarColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property TotalStartValue() As String
            Get
                Try
                    Return CType(Me(Me.tableAsset.TotalStartValueColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalStartValue' in table 'Asset' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAsset.TotalStartValueColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property TotalEndValue() As String
            Get
                Try
                    Return CType(Me(Me.tableAsset.TotalEndValueColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalEndValue' in table 'Asset' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAsset.TotalEndValueColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property TotalChangePerc() As String
            Get
                Try
                    Return CType(Me(Me.tableAsset.TotalChangePercColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalChangePerc' in table 'Asset' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAsset.TotalChangePercColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property TotalChangeDollar() As String
            Get
                Try
                    Return CType(Me(Me.tableAsset.TotalChangeDollarColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalChangeDollar' in table 'Asset' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAsset.TotalChangeDollarColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsAssetClassNumberNull() As Boolean
            Return Me.IsNull(Me.tableAsset.AssetClassNumberColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetAssetClassNumberNull()
            Me(Me.tableAsset.AssetClassNumberColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsAssetClassNameNull() As Boolean
            Return Me.IsNull(Me.tableAsset.AssetClassNameColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetAssetClassNameNull()
            Me(Me.tableAsset.AssetClassNameColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsAssetClassDescriptorNull() As Boolean
            Return Me.IsNull(Me.tableAsset.AssetClassDescriptorColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetAssetClassDescriptorNull()
            Me(Me.tableAsset.AssetClassDescriptorColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsAssetCodeNull() As Boolean
            Return Me.IsNull(Me.tableAsset.AssetCodeColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetAssetCodeNull()
            Me(Me.tableAsset.AssetCodeColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsAssetNameNull() As Boolean
            Return Me.IsNull(Me.tableAsset.AssetNameColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetAssetNameNull()
            Me(Me.tableAsset.AssetNameColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsAssetDescriptorNull() As Boolean
            Return Me.IsNull(Me.tableAsset.AssetDescriptorColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetAssetDescriptorNull()
            Me(Me.tableAsset.AssetDescriptorColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsAssetNumberOfUnitsNull() As Boolean
            Return Me.IsNull(Me.tableAsset.AssetNumberOfUnitsColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetAssetNumberOfUnitsNull()
            Me(Me.tableAsset.AssetNumberOfUnitsColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsAssetStartDateNull() As Boolean
            Return Me.IsNull(Me.tableAsset.AssetStartDateColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetAssetStartDateNull()
            Me(Me.tableAsset.AssetStartDateColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsAssetStartValueNull() As Boolean
            Return Me.IsNull(Me.tableAsset.AssetStartValueColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetAssetStartValueNull()
            Me(Me.tableAsset.AssetStartValueColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsAssetEndDateNull() As Boolean
            Return Me.IsNull(Me.tableAsset.AssetEndDateColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetAssetEndDateNull()
            Me(Me.tableAsset.AssetEndDateColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsAssetEndValueNull() As Boolean
            Return Me.IsNull(Me.tableAsset.AssetEndValueColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetAssetEndValueNull()
            Me(Me.tableAsset.AssetEndValueColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsAssetChangePercNull() As Boolean
            Return Me.IsNull(Me.tableAsset.AssetChangePercColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetAssetChangePercNull()
            Me(Me.tableAsset.AssetChangePercColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsAssetChangeDollarNull() As Boolean
            Return Me.IsNull(Me.tableAsset.AssetChangeDollarColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetAssetChangeDollarNull()
            Me(Me.tableAsset.AssetChangeDollarColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsAssetClassNumberOfUnitsNull() As Boolean
            Return Me.IsNull(Me.tableAsset.AssetClassNumberOfUnitsColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetAssetClassNumberOfUnitsNull()
            Me(Me.tableAsset.AssetClassNumberOfUnitsColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsAssetClassStartValueNull() As Boolean
            Return Me.IsNull(Me.tableAsset.AssetClassStartValueColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetAssetClassStartValueNull()
            Me(Me.tableAsset.AssetClassStartValueColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsAssetClassEndValueNull() As Boolean
            Return Me.IsNull(Me.tableAsset.AssetClassEndValueColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetAssetClassEndValueNull()
            Me(Me.tableAsset.AssetClassEndValueColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsAssetClassChangePercNull() As Boolean
            Return Me.IsNull(Me.tableAsset.AssetClassChangePercColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetAssetClassChangePercNull()
            Me(Me.tableAsset.AssetClassChangePercColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsAssetClassChangeDollartNull() As Boolean
            Return Me.IsNull(Me.tableAsset.AssetClassChangeDollartColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetAssetClassChangeDollartNull()
            Me(Me.tableAsset.AssetClassChangeDollartColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsBlockCodeNull() As Boolean
            Return Me.IsNull(Me.tableAsset.BlockCodeColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetBlockCodeNull()
            Me(Me.tableAsset.BlockCodeColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsBlockNameNull() As Boolean
            Return Me.IsNull(Me.tableAsset.BlockNameColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetBlockNameNull()
            Me(Me.tableAsset.BlockNameColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsBlockDescriptorNull() As Boolean
            Return Me.IsNull(Me.tableAsset.BlockDescriptorColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetBlockDescriptorNull()
            Me(Me.tableAsset.BlockDescriptorColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsBlockNumberOfUnitsNull() As Boolean
            Return Me.IsNull(Me.tableAsset.BlockNumberOfUnitsColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetBlockNumberOfUnitsNull()
            Me(Me.tableAsset.BlockNumberOfUnitsColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsBlockStartValueNull() As Boolean
            Return Me.IsNull(Me.tableAsset.BlockStartValueColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetBlockStartValueNull()
            Me(Me.tableAsset.BlockStartValueColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsBlockEndValueNull() As Boolean
            Return Me.IsNull(Me.tableAsset.BlockEndValueColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetBlockEndValueNull()
            Me(Me.tableAsset.BlockEndValueColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsBlockChangePercNull() As Boolean
            Return Me.IsNull(Me.tableAsset.BlockChangePercColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetBlockChangePercNull()
            Me(Me.tableAsset.BlockChangePercColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsBlockChangeDollarNull() As Boolean
            Return Me.IsNull(Me.tableAsset.BlockChangeDollarColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetBlockChangeDollarNull()
            Me(Me.tableAsset.BlockChangeDollarColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsTotalStartValueNull() As Boolean
            Return Me.IsNull(Me.tableAsset.TotalStartValueColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetTotalStartValueNull()
            Me(Me.tableAsset.TotalStartValueColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsTotalEndValueNull() As Boolean
            Return Me.IsNull(Me.tableAsset.TotalEndValueColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetTotalEndValueNull()
            Me(Me.tableAsset.TotalEndValueColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsTotalChangePercNull() As Boolean
            Return Me.IsNull(Me.tableAsset.TotalChangePercColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetTotalChangePercNull()
            Me(Me.tableAsset.TotalChangePercColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsTotalChangeDollarNull() As Boolean
            Return Me.IsNull(Me.tableAsset.TotalChangeDollarColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetTotalChangeDollarNull()
            Me(Me.tableAsset.TotalChangeDollarColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class AssetRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As AssetRow

        Private eventAction As Global.System.Data.DataRowAction

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As AssetRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As AssetRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
