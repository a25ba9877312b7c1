Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("BalanceSheet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class BalanceSheet
    Inherits Global.System.Data.DataSet
    
    Private tableBalanceSheet As BalanceSheetDataTable
    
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
            If (Not (ds.Tables("BalanceSheet")) Is Nothing) Then
                MyBase.Tables.Add(New BalanceSheetDataTable(ds.Tables("BalanceSheet")))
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
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content),  _
     Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property _BalanceSheet() As BalanceSheetDataTable
        Get
            Return Me.tableBalanceSheet
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute( _
         Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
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
        Dim cln As BalanceSheet = CType(MyBase.Clone,BalanceSheet)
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
            If (Not (ds.Tables("BalanceSheet")) Is Nothing) Then
                MyBase.Tables.Add(New BalanceSheetDataTable(ds.Tables("BalanceSheet")))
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
        Me.tableBalanceSheet = CType(MyBase.Tables("BalanceSheet"),BalanceSheetDataTable)
        If (initTable = true) Then
            If (Not (Me.tableBalanceSheet) Is Nothing) Then
                Me.tableBalanceSheet.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "BalanceSheet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/BalanceSheet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableBalanceSheet = New BalanceSheetDataTable()
        MyBase.Tables.Add(Me.tableBalanceSheet)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerialize_BalanceSheet() As Boolean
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
        Dim ds As BalanceSheet = New BalanceSheet()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    
    Public Delegate Sub BalanceSheetRowChangeEventHandler(ByVal sender As Object, ByVal e As BalanceSheetRowChangeEvent)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class BalanceSheetDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnCategory As Global.System.Data.DataColumn
        
        Private columnHeading As Global.System.Data.DataColumn
        
        Private columnTitle As Global.System.Data.DataColumn
        
        Private columnNotes As Global.System.Data.DataColumn
        
        Private columnConsolidatedCurrent As Global.System.Data.DataColumn
        
        Private columnConsolidatedPast As Global.System.Data.DataColumn
        
        Private columnEntityCurrent As Global.System.Data.DataColumn
        
        Private columnEntityPast As Global.System.Data.DataColumn
        
        Private columnHeadingTotalLabel As Global.System.Data.DataColumn
        
        Private columnHeadingTotalConsolidatedCurrent As Global.System.Data.DataColumn
        
        Private columnHeadingTotalConsolidatedPast As Global.System.Data.DataColumn
        
        Private columnHeadingTotalEntityCurrent As Global.System.Data.DataColumn
        
        Private columnHeadingTotalEntityPast As Global.System.Data.DataColumn
        
        Private columnCategoryTotalLabel As Global.System.Data.DataColumn
        
        Private columnCategoryTotalConsolidatedCurrent As Global.System.Data.DataColumn
        
        Private columnCategoryTotalConsolidatedPast As Global.System.Data.DataColumn
        
        Private columnCategoryTotalEntityCurrent As Global.System.Data.DataColumn
        
        Private columnCategoryTotalEntityPast As Global.System.Data.DataColumn
        
        Private columnCategoryNumber As Global.System.Data.DataColumn
        
        Private columnHeadingNumber As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "BalanceSheet"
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
        Public ReadOnly Property CategoryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCategory
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property HeadingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHeading
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TitleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTitle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NotesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNotes
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ConsolidatedCurrentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnConsolidatedCurrent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ConsolidatedPastColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnConsolidatedPast
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EntityCurrentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEntityCurrent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EntityPastColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEntityPast
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property HeadingTotalLabelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHeadingTotalLabel
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property HeadingTotalConsolidatedCurrentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHeadingTotalConsolidatedCurrent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property HeadingTotalConsolidatedPastColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHeadingTotalConsolidatedPast
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property HeadingTotalEntityCurrentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHeadingTotalEntityCurrent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property HeadingTotalEntityPastColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHeadingTotalEntityPast
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CategoryTotalLabelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCategoryTotalLabel
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CategoryTotalConsolidatedCurrentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCategoryTotalConsolidatedCurrent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CategoryTotalConsolidatedPastColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCategoryTotalConsolidatedPast
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CategoryTotalEntityCurrentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCategoryTotalEntityCurrent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CategoryTotalEntityPastColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCategoryTotalEntityPast
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CategoryNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCategoryNumber
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property HeadingNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHeadingNumber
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As BalanceSheetRow
            Get
                Return CType(Me.Rows(index),BalanceSheetRow)
            End Get
        End Property
        
        Public Event BalanceSheetRowChanging As BalanceSheetRowChangeEventHandler
        
        Public Event BalanceSheetRowChanged As BalanceSheetRowChangeEventHandler
        
        Public Event BalanceSheetRowDeleting As BalanceSheetRowChangeEventHandler
        
        Public Event BalanceSheetRowDeleted As BalanceSheetRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddBalanceSheetRow(ByVal row As BalanceSheetRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddBalanceSheetRow(ByVal Category As String, ByVal Heading As String, ByVal Title As String, ByVal Notes As String, ByVal ConsolidatedCurrent As String, ByVal ConsolidatedPast As String, ByVal EntityCurrent As String, ByVal EntityPast As String, ByVal HeadingTotalLabel As String, ByVal HeadingTotalConsolidatedCurrent As String, ByVal HeadingTotalConsolidatedPast As String, ByVal HeadingTotalEntityCurrent As String, ByVal HeadingTotalEntityPast As String, ByVal CategoryTotalLabel As String, ByVal CategoryTotalConsolidatedCurrent As String, ByVal CategoryTotalConsolidatedPast As String, ByVal CategoryTotalEntityCurrent As String, ByVal CategoryTotalEntityPast As String, ByVal CategoryNumber As String, ByVal HeadingNumber As String) As BalanceSheetRow
            Dim rowBalanceSheetRow As BalanceSheetRow = CType(Me.NewRow,BalanceSheetRow)
            Dim columnValuesArray() As Object = New Object() {Category, Heading, Title, Notes, ConsolidatedCurrent, ConsolidatedPast, EntityCurrent, EntityPast, HeadingTotalLabel, HeadingTotalConsolidatedCurrent, HeadingTotalConsolidatedPast, HeadingTotalEntityCurrent, HeadingTotalEntityPast, CategoryTotalLabel, CategoryTotalConsolidatedCurrent, CategoryTotalConsolidatedPast, CategoryTotalEntityCurrent, CategoryTotalEntityPast, CategoryNumber, HeadingNumber}
            rowBalanceSheetRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowBalanceSheetRow)
            Return rowBalanceSheetRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As BalanceSheetDataTable = CType(MyBase.Clone,BalanceSheetDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New BalanceSheetDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnCategory = MyBase.Columns("Category")
            Me.columnHeading = MyBase.Columns("Heading")
            Me.columnTitle = MyBase.Columns("Title")
            Me.columnNotes = MyBase.Columns("Notes")
            Me.columnConsolidatedCurrent = MyBase.Columns("ConsolidatedCurrent")
            Me.columnConsolidatedPast = MyBase.Columns("ConsolidatedPast")
            Me.columnEntityCurrent = MyBase.Columns("EntityCurrent")
            Me.columnEntityPast = MyBase.Columns("EntityPast")
            Me.columnHeadingTotalLabel = MyBase.Columns("HeadingTotalLabel")
            Me.columnHeadingTotalConsolidatedCurrent = MyBase.Columns("HeadingTotalConsolidatedCurrent")
            Me.columnHeadingTotalConsolidatedPast = MyBase.Columns("HeadingTotalConsolidatedPast")
            Me.columnHeadingTotalEntityCurrent = MyBase.Columns("HeadingTotalEntityCurrent")
            Me.columnHeadingTotalEntityPast = MyBase.Columns("HeadingTotalEntityPast")
            Me.columnCategoryTotalLabel = MyBase.Columns("CategoryTotalLabel")
            Me.columnCategoryTotalConsolidatedCurrent = MyBase.Columns("CategoryTotalConsolidatedCurrent")
            Me.columnCategoryTotalConsolidatedPast = MyBase.Columns("CategoryTotalConsolidatedPast")
            Me.columnCategoryTotalEntityCurrent = MyBase.Columns("CategoryTotalEntityCurrent")
            Me.columnCategoryTotalEntityPast = MyBase.Columns("CategoryTotalEntityPast")
            Me.columnCategoryNumber = MyBase.Columns("CategoryNumber")
            Me.columnHeadingNumber = MyBase.Columns("HeadingNumber")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCategory = New Global.System.Data.DataColumn("Category", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCategory)
            Me.columnHeading = New Global.System.Data.DataColumn("Heading", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHeading)
            Me.columnTitle = New Global.System.Data.DataColumn("Title", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTitle)
            Me.columnNotes = New Global.System.Data.DataColumn("Notes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNotes)
            Me.columnConsolidatedCurrent = New Global.System.Data.DataColumn("ConsolidatedCurrent", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConsolidatedCurrent)
            Me.columnConsolidatedPast = New Global.System.Data.DataColumn("ConsolidatedPast", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConsolidatedPast)
            Me.columnEntityCurrent = New Global.System.Data.DataColumn("EntityCurrent", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEntityCurrent)
            Me.columnEntityPast = New Global.System.Data.DataColumn("EntityPast", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEntityPast)
            Me.columnHeadingTotalLabel = New Global.System.Data.DataColumn("HeadingTotalLabel", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHeadingTotalLabel)
            Me.columnHeadingTotalConsolidatedCurrent = New Global.System.Data.DataColumn("HeadingTotalConsolidatedCurrent", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHeadingTotalConsolidatedCurrent)
            Me.columnHeadingTotalConsolidatedPast = New Global.System.Data.DataColumn("HeadingTotalConsolidatedPast", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHeadingTotalConsolidatedPast)
            Me.columnHeadingTotalEntityCurrent = New Global.System.Data.DataColumn("HeadingTotalEntityCurrent", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHeadingTotalEntityCurrent)
            Me.columnHeadingTotalEntityPast = New Global.System.Data.DataColumn("HeadingTotalEntityPast", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHeadingTotalEntityPast)
            Me.columnCategoryTotalLabel = New Global.System.Data.DataColumn("CategoryTotalLabel", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCategoryTotalLabel)
            Me.columnCategoryTotalConsolidatedCurrent = New Global.System.Data.DataColumn("CategoryTotalConsolidatedCurrent", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCategoryTotalConsolidatedCurrent)
            Me.columnCategoryTotalConsolidatedPast = New Global.System.Data.DataColumn("CategoryTotalConsolidatedPast", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCategoryTotalConsolidatedPast)
            Me.columnCategoryTotalEntityCurrent = New Global.System.Data.DataColumn("CategoryTotalEntityCurrent", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCategoryTotalEntityCurrent)
            Me.columnCategoryTotalEntityPast = New Global.System.Data.DataColumn("CategoryTotalEntityPast", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCategoryTotalEntityPast)
            Me.columnCategoryNumber = New Global.System.Data.DataColumn("CategoryNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCategoryNumber)
            Me.columnHeadingNumber = New Global.System.Data.DataColumn("HeadingNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHeadingNumber)
            Me.columnHeadingTotalConsolidatedPast.Caption = "HeadingTotalConsolidatedCurrent"
            Me.columnHeadingTotalEntityCurrent.Caption = "HeadingTotalConsolidatedCurrent"
            Me.ExtendedProperties.Add("Generator_TablePropName", "_BalanceSheet")
            Me.ExtendedProperties.Add("Generator_UserTableName", "BalanceSheet")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewBalanceSheetRow() As BalanceSheetRow
            Return CType(Me.NewRow,BalanceSheetRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New BalanceSheetRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(BalanceSheetRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent BalanceSheetRowChanged(Me, New BalanceSheetRowChangeEvent(CType(e.Row,BalanceSheetRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent BalanceSheetRowChanging(Me, New BalanceSheetRowChangeEvent(CType(e.Row,BalanceSheetRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent BalanceSheetRowDeleted(Me, New BalanceSheetRowChangeEvent(CType(e.Row,BalanceSheetRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent BalanceSheetRowDeleting(Me, New BalanceSheetRowChangeEvent(CType(e.Row,BalanceSheetRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveBalanceSheetRow(ByVal row As BalanceSheetRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As BalanceSheet = New BalanceSheet()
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
            attribute2.FixedValue = "BalanceSheetDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class BalanceSheetRow
        Inherits Global.System.Data.DataRow
        
        Private tableBalanceSheet As BalanceSheetDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableBalanceSheet = CType(Me.Table,BalanceSheetDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Category() As String
            Get
                Try 
                    Return CType(Me(Me.tableBalanceSheet.CategoryColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Category' in table 'BalanceSheet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBalanceSheet.CategoryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Heading() As String
            Get
                Try 
                    Return CType(Me(Me.tableBalanceSheet.HeadingColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Heading' in table 'BalanceSheet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBalanceSheet.HeadingColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Title() As String
            Get
                Try 
                    Return CType(Me(Me.tableBalanceSheet.TitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Title' in table 'BalanceSheet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBalanceSheet.TitleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Notes() As String
            Get
                Try 
                    Return CType(Me(Me.tableBalanceSheet.NotesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Notes' in table 'BalanceSheet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBalanceSheet.NotesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ConsolidatedCurrent() As String
            Get
                Try 
                    Return CType(Me(Me.tableBalanceSheet.ConsolidatedCurrentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ConsolidatedCurrent' in table 'BalanceSheet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBalanceSheet.ConsolidatedCurrentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ConsolidatedPast() As String
            Get
                Try 
                    Return CType(Me(Me.tableBalanceSheet.ConsolidatedPastColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ConsolidatedPast' in table 'BalanceSheet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBalanceSheet.ConsolidatedPastColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EntityCurrent() As String
            Get
                Try 
                    Return CType(Me(Me.tableBalanceSheet.EntityCurrentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EntityCurrent' in table 'BalanceSheet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBalanceSheet.EntityCurrentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EntityPast() As String
            Get
                Try 
                    Return CType(Me(Me.tableBalanceSheet.EntityPastColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EntityPast' in table 'BalanceSheet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBalanceSheet.EntityPastColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property HeadingTotalLabel() As String
            Get
                Try 
                    Return CType(Me(Me.tableBalanceSheet.HeadingTotalLabelColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HeadingTotalLabel' in table 'BalanceSheet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBalanceSheet.HeadingTotalLabelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property HeadingTotalConsolidatedCurrent() As String
            Get
                Try 
                    Return CType(Me(Me.tableBalanceSheet.HeadingTotalConsolidatedCurrentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HeadingTotalConsolidatedCurrent' in table 'BalanceSheet' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBalanceSheet.HeadingTotalConsolidatedCurrentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property HeadingTotalConsolidatedPast() As String
            Get
                Try 
                    Return CType(Me(Me.tableBalanceSheet.HeadingTotalConsolidatedPastColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HeadingTotalConsolidatedPast' in table 'BalanceSheet' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableBalanceSheet.HeadingTotalConsolidatedPastColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property HeadingTotalEntityCurrent() As String
            Get
                Try 
                    Return CType(Me(Me.tableBalanceSheet.HeadingTotalEntityCurrentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HeadingTotalEntityCurrent' in table 'BalanceSheet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBalanceSheet.HeadingTotalEntityCurrentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property HeadingTotalEntityPast() As String
            Get
                Try 
                    Return CType(Me(Me.tableBalanceSheet.HeadingTotalEntityPastColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HeadingTotalEntityPast' in table 'BalanceSheet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBalanceSheet.HeadingTotalEntityPastColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CategoryTotalLabel() As String
            Get
                Try 
                    Return CType(Me(Me.tableBalanceSheet.CategoryTotalLabelColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CategoryTotalLabel' in table 'BalanceSheet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBalanceSheet.CategoryTotalLabelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CategoryTotalConsolidatedCurrent() As String
            Get
                Try 
                    Return CType(Me(Me.tableBalanceSheet.CategoryTotalConsolidatedCurrentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CategoryTotalConsolidatedCurrent' in table 'BalanceSheet' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBalanceSheet.CategoryTotalConsolidatedCurrentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CategoryTotalConsolidatedPast() As String
            Get
                Try 
                    Return CType(Me(Me.tableBalanceSheet.CategoryTotalConsolidatedPastColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CategoryTotalConsolidatedPast' in table 'BalanceSheet' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableBalanceSheet.CategoryTotalConsolidatedPastColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CategoryTotalEntityCurrent() As String
            Get
                Try 
                    Return CType(Me(Me.tableBalanceSheet.CategoryTotalEntityCurrentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CategoryTotalEntityCurrent' in table 'BalanceSheet' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableBalanceSheet.CategoryTotalEntityCurrentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CategoryTotalEntityPast() As String
            Get
                Try 
                    Return CType(Me(Me.tableBalanceSheet.CategoryTotalEntityPastColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CategoryTotalEntityPast' in table 'BalanceSheet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBalanceSheet.CategoryTotalEntityPastColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CategoryNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableBalanceSheet.CategoryNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CategoryNumber' in table 'BalanceSheet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBalanceSheet.CategoryNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property HeadingNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableBalanceSheet.HeadingNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HeadingNumber' in table 'BalanceSheet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBalanceSheet.HeadingNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCategoryNull() As Boolean
            Return Me.IsNull(Me.tableBalanceSheet.CategoryColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCategoryNull()
            Me(Me.tableBalanceSheet.CategoryColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsHeadingNull() As Boolean
            Return Me.IsNull(Me.tableBalanceSheet.HeadingColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetHeadingNull()
            Me(Me.tableBalanceSheet.HeadingColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTitleNull() As Boolean
            Return Me.IsNull(Me.tableBalanceSheet.TitleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTitleNull()
            Me(Me.tableBalanceSheet.TitleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNotesNull() As Boolean
            Return Me.IsNull(Me.tableBalanceSheet.NotesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNotesNull()
            Me(Me.tableBalanceSheet.NotesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsConsolidatedCurrentNull() As Boolean
            Return Me.IsNull(Me.tableBalanceSheet.ConsolidatedCurrentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetConsolidatedCurrentNull()
            Me(Me.tableBalanceSheet.ConsolidatedCurrentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsConsolidatedPastNull() As Boolean
            Return Me.IsNull(Me.tableBalanceSheet.ConsolidatedPastColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetConsolidatedPastNull()
            Me(Me.tableBalanceSheet.ConsolidatedPastColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEntityCurrentNull() As Boolean
            Return Me.IsNull(Me.tableBalanceSheet.EntityCurrentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEntityCurrentNull()
            Me(Me.tableBalanceSheet.EntityCurrentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEntityPastNull() As Boolean
            Return Me.IsNull(Me.tableBalanceSheet.EntityPastColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEntityPastNull()
            Me(Me.tableBalanceSheet.EntityPastColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsHeadingTotalLabelNull() As Boolean
            Return Me.IsNull(Me.tableBalanceSheet.HeadingTotalLabelColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetHeadingTotalLabelNull()
            Me(Me.tableBalanceSheet.HeadingTotalLabelColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsHeadingTotalConsolidatedCurrentNull() As Boolean
            Return Me.IsNull(Me.tableBalanceSheet.HeadingTotalConsolidatedCurrentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetHeadingTotalConsolidatedCurrentNull()
            Me(Me.tableBalanceSheet.HeadingTotalConsolidatedCurrentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsHeadingTotalConsolidatedPastNull() As Boolean
            Return Me.IsNull(Me.tableBalanceSheet.HeadingTotalConsolidatedPastColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetHeadingTotalConsolidatedPastNull()
            Me(Me.tableBalanceSheet.HeadingTotalConsolidatedPastColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsHeadingTotalEntityCurrentNull() As Boolean
            Return Me.IsNull(Me.tableBalanceSheet.HeadingTotalEntityCurrentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetHeadingTotalEntityCurrentNull()
            Me(Me.tableBalanceSheet.HeadingTotalEntityCurrentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsHeadingTotalEntityPastNull() As Boolean
            Return Me.IsNull(Me.tableBalanceSheet.HeadingTotalEntityPastColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetHeadingTotalEntityPastNull()
            Me(Me.tableBalanceSheet.HeadingTotalEntityPastColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCategoryTotalLabelNull() As Boolean
            Return Me.IsNull(Me.tableBalanceSheet.CategoryTotalLabelColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCategoryTotalLabelNull()
            Me(Me.tableBalanceSheet.CategoryTotalLabelColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCategoryTotalConsolidatedCurrentNull() As Boolean
            Return Me.IsNull(Me.tableBalanceSheet.CategoryTotalConsolidatedCurrentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCategoryTotalConsolidatedCurrentNull()
            Me(Me.tableBalanceSheet.CategoryTotalConsolidatedCurrentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCategoryTotalConsolidatedPastNull() As Boolean
            Return Me.IsNull(Me.tableBalanceSheet.CategoryTotalConsolidatedPastColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCategoryTotalConsolidatedPastNull()
            Me(Me.tableBalanceSheet.CategoryTotalConsolidatedPastColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCategoryTotalEntityCurrentNull() As Boolean
            Return Me.IsNull(Me.tableBalanceSheet.CategoryTotalEntityCurrentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCategoryTotalEntityCurrentNull()
            Me(Me.tableBalanceSheet.CategoryTotalEntityCurrentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCategoryTotalEntityPastNull() As Boolean
            Return Me.IsNull(Me.tableBalanceSheet.CategoryTotalEntityPastColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCategoryTotalEntityPastNull()
            Me(Me.tableBalanceSheet.CategoryTotalEntityPastColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCategoryNumberNull() As Boolean
            Return Me.IsNull(Me.tableBalanceSheet.CategoryNumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCategoryNumberNull()
            Me(Me.tableBalanceSheet.CategoryNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsHeadingNumberNull() As Boolean
            Return Me.IsNull(Me.tableBalanceSheet.HeadingNumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetHeadingNumberNull()
            Me(Me.tableBalanceSheet.HeadingNumberColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class BalanceSheetRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As BalanceSheetRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As BalanceSheetRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As BalanceSheetRow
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
