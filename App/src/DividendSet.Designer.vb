'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DividendSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class DividendSet
    Inherits Global.System.Data.DataSet
    
    Private tableDividendTable As DividendTableDataTable
    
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
            If (Not (ds.Tables("DividendTable")) Is Nothing) Then
                MyBase.Tables.Add(New DividendTableDataTable(ds.Tables("DividendTable")))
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
    Public ReadOnly Property DividendTable() As DividendTableDataTable
        Get
            Return Me.tableDividendTable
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
            Me._schemaSerializationMode = Value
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
        Dim cln As DividendSet = CType(MyBase.Clone,DividendSet)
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
            If (Not (ds.Tables("DividendTable")) Is Nothing) Then
                MyBase.Tables.Add(New DividendTableDataTable(ds.Tables("DividendTable")))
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
        Me.tableDividendTable = CType(MyBase.Tables("DividendTable"),DividendTableDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDividendTable) Is Nothing) Then
                Me.tableDividendTable.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DividendSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DividendSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableDividendTable = New DividendTableDataTable()
        MyBase.Tables.Add(Me.tableDividendTable)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDividendTable() As Boolean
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
        Dim ds As DividendSet = New DividendSet()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    
    Public Delegate Sub DividendTableRowChangeEventHandler(ByVal sender As Object, ByVal e As DividendTableRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class DividendTableDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnDate As Global.System.Data.DataColumn
        
        Private columnAssetCode As Global.System.Data.DataColumn
        
        Private columnAssetID As Global.System.Data.DataColumn
        
        Private columnAssetDisplay As Global.System.Data.DataColumn
        
        Private columnGroupNumber As Global.System.Data.DataColumn
        
        Private columnGroupDisplay As Global.System.Data.DataColumn
        
        Private columnColumn1Header As Global.System.Data.DataColumn
        
        Private columnColumn1Value As Global.System.Data.DataColumn
        
        Private columnColumn2Header As Global.System.Data.DataColumn
        
        Private columnColumn2Value As Global.System.Data.DataColumn
        
        Private columnColumn3Header As Global.System.Data.DataColumn
        
        Private columnColumn3Value As Global.System.Data.DataColumn
        
        Private columnColumn4Header As Global.System.Data.DataColumn
        
        Private columnColumn4Value As Global.System.Data.DataColumn
        
        Private columnColumn5Header As Global.System.Data.DataColumn
        
        Private columnColumn5Value As Global.System.Data.DataColumn
        
        Private columnColumn6Header As Global.System.Data.DataColumn
        
        Private columnColumn6Value As Global.System.Data.DataColumn
        
        Private columnColumn7Header As Global.System.Data.DataColumn
        
        Private columnColumn7Value As Global.System.Data.DataColumn
        
        Private columnColumn8Header As Global.System.Data.DataColumn
        
        Private columnColumn8Value As Global.System.Data.DataColumn
        
        Private columnColumn1Total As Global.System.Data.DataColumn
        
        Private columnColumn2Total As Global.System.Data.DataColumn
        
        Private columnColumn3Total As Global.System.Data.DataColumn
        
        Private columnColumn4Total As Global.System.Data.DataColumn
        
        Private columnColumn5Total As Global.System.Data.DataColumn
        
        Private columnColumn6Total As Global.System.Data.DataColumn
        
        Private columnColumn7Total As Global.System.Data.DataColumn
        
        Private columnColumn8Total As Global.System.Data.DataColumn
        
        Private columnColumn1SubTotal As Global.System.Data.DataColumn
        
        Private columnColumn2SubTotal As Global.System.Data.DataColumn
        
        Private columnColumn3SubTotal As Global.System.Data.DataColumn
        
        Private columnColumn4SubTotal As Global.System.Data.DataColumn
        
        Private columnColumn5SubTotal As Global.System.Data.DataColumn
        
        Private columnColumn6SubTotal As Global.System.Data.DataColumn
        
        Private columnColumn7SubTotal As Global.System.Data.DataColumn
        
        Private columnColumn8SubTotal As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "DividendTable"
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
        Public ReadOnly Property DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AssetCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetCode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AssetIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AssetDisplayColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetDisplay
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GroupNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGroupNumber
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GroupDisplayColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGroupDisplay
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column1HeaderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn1Header
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column1ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn1Value
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column2HeaderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn2Header
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column2ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn2Value
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column3HeaderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn3Header
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column3ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn3Value
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column4HeaderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn4Header
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column4ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn4Value
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column5HeaderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn5Header
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column5ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn5Value
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column6HeaderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn6Header
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column6ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn6Value
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column7HeaderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn7Header
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column7ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn7Value
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column8HeaderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn8Header
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column8ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn8Value
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column1TotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn1Total
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column2TotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn2Total
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column3TotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn3Total
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column4TotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn4Total
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column5TotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn5Total
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column6TotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn6Total
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column7TotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn7Total
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column8TotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn8Total
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column1SubTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn1SubTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column2SubTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn2SubTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column3SubTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn3SubTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column4SubTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn4SubTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column5SubTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn5SubTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column6SubTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn6SubTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column7SubTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn7SubTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column8SubTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn8SubTotal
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As DividendTableRow
            Get
                Return CType(Me.Rows(index),DividendTableRow)
            End Get
        End Property
        
        Public Event DividendTableRowChanging As DividendTableRowChangeEventHandler
        
        Public Event DividendTableRowChanged As DividendTableRowChangeEventHandler
        
        Public Event DividendTableRowDeleting As DividendTableRowChangeEventHandler
        
        Public Event DividendTableRowDeleted As DividendTableRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddDividendTableRow(ByVal row As DividendTableRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddDividendTableRow( _
                    ByVal _Date As String,  _
                    ByVal AssetCode As String,  _
                    ByVal AssetID As String,  _
                    ByVal AssetDisplay As String,  _
                    ByVal GroupNumber As String,  _
                    ByVal GroupDisplay As String,  _
                    ByVal Column1Header As String,  _
                    ByVal Column1Value As String,  _
                    ByVal Column2Header As String,  _
                    ByVal Column2Value As String,  _
                    ByVal Column3Header As String,  _
                    ByVal Column3Value As String,  _
                    ByVal Column4Header As String,  _
                    ByVal Column4Value As String,  _
                    ByVal Column5Header As String,  _
                    ByVal Column5Value As String,  _
                    ByVal Column6Header As String,  _
                    ByVal Column6Value As String,  _
                    ByVal Column7Header As String,  _
                    ByVal Column7Value As String,  _
                    ByVal Column8Header As String,  _
                    ByVal Column8Value As String,  _
                    ByVal Column1Total As String,  _
                    ByVal Column2Total As String,  _
                    ByVal Column3Total As String,  _
                    ByVal Column4Total As String,  _
                    ByVal Column5Total As String,  _
                    ByVal Column6Total As String,  _
                    ByVal Column7Total As String,  _
                    ByVal Column8Total As String,  _
                    ByVal Column1SubTotal As String,  _
                    ByVal Column2SubTotal As String,  _
                    ByVal Column3SubTotal As String,  _
                    ByVal Column4SubTotal As String,  _
                    ByVal Column5SubTotal As String,  _
                    ByVal Column6SubTotal As String,  _
                    ByVal Column7SubTotal As String,  _
                    ByVal Column8SubTotal As String) As DividendTableRow
            Dim rowDividendTableRow As DividendTableRow = CType(Me.NewRow,DividendTableRow)
            rowDividendTableRow.ItemArray = New Object() {_Date, AssetCode, AssetID, AssetDisplay, GroupNumber, GroupDisplay, Column1Header, Column1Value, Column2Header, Column2Value, Column3Header, Column3Value, Column4Header, Column4Value, Column5Header, Column5Value, Column6Header, Column6Value, Column7Header, Column7Value, Column8Header, Column8Value, Column1Total, Column2Total, Column3Total, Column4Total, Column5Total, Column6Total, Column7Total, Column8Total, Column1SubTotal, Column2SubTotal, Column3SubTotal, Column4SubTotal, Column5SubTotal, Column6SubTotal, Column7SubTotal, Column8SubTotal}
            Me.Rows.Add(rowDividendTableRow)
            Return rowDividendTableRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DividendTableDataTable = CType(MyBase.Clone,DividendTableDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DividendTableDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnDate = MyBase.Columns("Date")
            Me.columnAssetCode = MyBase.Columns("AssetCode")
            Me.columnAssetID = MyBase.Columns("AssetID")
            Me.columnAssetDisplay = MyBase.Columns("AssetDisplay")
            Me.columnGroupNumber = MyBase.Columns("GroupNumber")
            Me.columnGroupDisplay = MyBase.Columns("GroupDisplay")
            Me.columnColumn1Header = MyBase.Columns("Column1Header")
            Me.columnColumn1Value = MyBase.Columns("Column1Value")
            Me.columnColumn2Header = MyBase.Columns("Column2Header")
            Me.columnColumn2Value = MyBase.Columns("Column2Value")
            Me.columnColumn3Header = MyBase.Columns("Column3Header")
            Me.columnColumn3Value = MyBase.Columns("Column3Value")
            Me.columnColumn4Header = MyBase.Columns("Column4Header")
            Me.columnColumn4Value = MyBase.Columns("Column4Value")
            Me.columnColumn5Header = MyBase.Columns("Column5Header")
            Me.columnColumn5Value = MyBase.Columns("Column5Value")
            Me.columnColumn6Header = MyBase.Columns("Column6Header")
            Me.columnColumn6Value = MyBase.Columns("Column6Value")
            Me.columnColumn7Header = MyBase.Columns("Column7Header")
            Me.columnColumn7Value = MyBase.Columns("Column7Value")
            Me.columnColumn8Header = MyBase.Columns("Column8Header")
            Me.columnColumn8Value = MyBase.Columns("Column8Value")
            Me.columnColumn1Total = MyBase.Columns("Column1Total")
            Me.columnColumn2Total = MyBase.Columns("Column2Total")
            Me.columnColumn3Total = MyBase.Columns("Column3Total")
            Me.columnColumn4Total = MyBase.Columns("Column4Total")
            Me.columnColumn5Total = MyBase.Columns("Column5Total")
            Me.columnColumn6Total = MyBase.Columns("Column6Total")
            Me.columnColumn7Total = MyBase.Columns("Column7Total")
            Me.columnColumn8Total = MyBase.Columns("Column8Total")
            Me.columnColumn1SubTotal = MyBase.Columns("Column1SubTotal")
            Me.columnColumn2SubTotal = MyBase.Columns("Column2SubTotal")
            Me.columnColumn3SubTotal = MyBase.Columns("Column3SubTotal")
            Me.columnColumn4SubTotal = MyBase.Columns("Column4SubTotal")
            Me.columnColumn5SubTotal = MyBase.Columns("Column5SubTotal")
            Me.columnColumn6SubTotal = MyBase.Columns("Column6SubTotal")
            Me.columnColumn7SubTotal = MyBase.Columns("Column7SubTotal")
            Me.columnColumn8SubTotal = MyBase.Columns("Column8SubTotal")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnDate = New Global.System.Data.DataColumn("Date", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.columnDate.ExtendedProperties.Add("Generator_ColumnPropNameInRow", "_Date")
            Me.columnDate.ExtendedProperties.Add("Generator_UserColumnName", "Date")
            MyBase.Columns.Add(Me.columnDate)
            Me.columnAssetCode = New Global.System.Data.DataColumn("AssetCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetCode)
            Me.columnAssetID = New Global.System.Data.DataColumn("AssetID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetID)
            Me.columnAssetDisplay = New Global.System.Data.DataColumn("AssetDisplay", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetDisplay)
            Me.columnGroupNumber = New Global.System.Data.DataColumn("GroupNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGroupNumber)
            Me.columnGroupDisplay = New Global.System.Data.DataColumn("GroupDisplay", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGroupDisplay)
            Me.columnColumn1Header = New Global.System.Data.DataColumn("Column1Header", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn1Header)
            Me.columnColumn1Value = New Global.System.Data.DataColumn("Column1Value", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn1Value)
            Me.columnColumn2Header = New Global.System.Data.DataColumn("Column2Header", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn2Header)
            Me.columnColumn2Value = New Global.System.Data.DataColumn("Column2Value", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn2Value)
            Me.columnColumn3Header = New Global.System.Data.DataColumn("Column3Header", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn3Header)
            Me.columnColumn3Value = New Global.System.Data.DataColumn("Column3Value", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn3Value)
            Me.columnColumn4Header = New Global.System.Data.DataColumn("Column4Header", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn4Header)
            Me.columnColumn4Value = New Global.System.Data.DataColumn("Column4Value", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn4Value)
            Me.columnColumn5Header = New Global.System.Data.DataColumn("Column5Header", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn5Header)
            Me.columnColumn5Value = New Global.System.Data.DataColumn("Column5Value", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn5Value)
            Me.columnColumn6Header = New Global.System.Data.DataColumn("Column6Header", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn6Header)
            Me.columnColumn6Value = New Global.System.Data.DataColumn("Column6Value", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn6Value)
            Me.columnColumn7Header = New Global.System.Data.DataColumn("Column7Header", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn7Header)
            Me.columnColumn7Value = New Global.System.Data.DataColumn("Column7Value", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn7Value)
            Me.columnColumn8Header = New Global.System.Data.DataColumn("Column8Header", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn8Header)
            Me.columnColumn8Value = New Global.System.Data.DataColumn("Column8Value", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn8Value)
            Me.columnColumn1Total = New Global.System.Data.DataColumn("Column1Total", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn1Total)
            Me.columnColumn2Total = New Global.System.Data.DataColumn("Column2Total", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn2Total)
            Me.columnColumn3Total = New Global.System.Data.DataColumn("Column3Total", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn3Total)
            Me.columnColumn4Total = New Global.System.Data.DataColumn("Column4Total", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn4Total)
            Me.columnColumn5Total = New Global.System.Data.DataColumn("Column5Total", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn5Total)
            Me.columnColumn6Total = New Global.System.Data.DataColumn("Column6Total", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn6Total)
            Me.columnColumn7Total = New Global.System.Data.DataColumn("Column7Total", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn7Total)
            Me.columnColumn8Total = New Global.System.Data.DataColumn("Column8Total", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn8Total)
            Me.columnColumn1SubTotal = New Global.System.Data.DataColumn("Column1SubTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn1SubTotal)
            Me.columnColumn2SubTotal = New Global.System.Data.DataColumn("Column2SubTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn2SubTotal)
            Me.columnColumn3SubTotal = New Global.System.Data.DataColumn("Column3SubTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn3SubTotal)
            Me.columnColumn4SubTotal = New Global.System.Data.DataColumn("Column4SubTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn4SubTotal)
            Me.columnColumn5SubTotal = New Global.System.Data.DataColumn("Column5SubTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn5SubTotal)
            Me.columnColumn6SubTotal = New Global.System.Data.DataColumn("Column6SubTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn6SubTotal)
            Me.columnColumn7SubTotal = New Global.System.Data.DataColumn("Column7SubTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn7SubTotal)
            Me.columnColumn8SubTotal = New Global.System.Data.DataColumn("Column8SubTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn8SubTotal)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewDividendTableRow() As DividendTableRow
            Return CType(Me.NewRow,DividendTableRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DividendTableRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DividendTableRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent DividendTableRowChanged(Me, New DividendTableRowChangeEvent(CType(e.Row,DividendTableRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent DividendTableRowChanging(Me, New DividendTableRowChangeEvent(CType(e.Row,DividendTableRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent DividendTableRowDeleted(Me, New DividendTableRowChangeEvent(CType(e.Row,DividendTableRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent DividendTableRowDeleting(Me, New DividendTableRowChangeEvent(CType(e.Row,DividendTableRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveDividendTableRow(ByVal row As DividendTableRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DividendSet = New DividendSet()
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
            attribute2.FixedValue = "DividendTableDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class DividendTableRow
        Inherits Global.System.Data.DataRow
        
        Private tableDividendTable As DividendTableDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDividendTable = CType(Me.Table,DividendTableDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _Date() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.DateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Date' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AssetCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.AssetCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetCode' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.AssetCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AssetID() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.AssetIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetID' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.AssetIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AssetDisplay() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.AssetDisplayColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetDisplay' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.AssetDisplayColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GroupNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.GroupNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GroupNumber' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.GroupNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GroupDisplay() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.GroupDisplayColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GroupDisplay' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.GroupDisplayColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column1Header() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.Column1HeaderColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column1Header' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.Column1HeaderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column1Value() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.Column1ValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column1Value' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.Column1ValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column2Header() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.Column2HeaderColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column2Header' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.Column2HeaderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column2Value() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.Column2ValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column2Value' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.Column2ValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column3Header() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.Column3HeaderColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column3Header' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.Column3HeaderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column3Value() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.Column3ValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column3Value' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.Column3ValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column4Header() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.Column4HeaderColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column4Header' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.Column4HeaderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column4Value() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.Column4ValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column4Value' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.Column4ValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column5Header() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.Column5HeaderColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column5Header' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.Column5HeaderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column5Value() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.Column5ValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column5Value' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.Column5ValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column6Header() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.Column6HeaderColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column6Header' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.Column6HeaderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column6Value() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.Column6ValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column6Value' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.Column6ValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column7Header() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.Column7HeaderColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column7Header' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.Column7HeaderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column7Value() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.Column7ValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column7Value' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.Column7ValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column8Header() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.Column8HeaderColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column8Header' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.Column8HeaderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column8Value() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.Column8ValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column8Value' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.Column8ValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column1Total() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.Column1TotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column1Total' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.Column1TotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column2Total() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.Column2TotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column2Total' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.Column2TotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column3Total() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.Column3TotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column3Total' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.Column3TotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column4Total() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.Column4TotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column4Total' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.Column4TotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column5Total() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.Column5TotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column5Total' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.Column5TotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column6Total() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.Column6TotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column6Total' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.Column6TotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column7Total() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.Column7TotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column7Total' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.Column7TotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column8Total() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.Column8TotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column8Total' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.Column8TotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column1SubTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.Column1SubTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column1SubTotal' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.Column1SubTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column2SubTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.Column2SubTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column2SubTotal' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.Column2SubTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column3SubTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.Column3SubTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column3SubTotal' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.Column3SubTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column4SubTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.Column4SubTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column4SubTotal' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.Column4SubTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column5SubTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.Column5SubTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column5SubTotal' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.Column5SubTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column6SubTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.Column6SubTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column6SubTotal' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.Column6SubTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column7SubTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.Column7SubTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column7SubTotal' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.Column7SubTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column8SubTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tableDividendTable.Column8SubTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column8SubTotal' in table 'DividendTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDividendTable.Column8SubTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_DateNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_DateNull()
            Me(Me.tableDividendTable.DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAssetCodeNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.AssetCodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAssetCodeNull()
            Me(Me.tableDividendTable.AssetCodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAssetIDNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.AssetIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAssetIDNull()
            Me(Me.tableDividendTable.AssetIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAssetDisplayNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.AssetDisplayColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAssetDisplayNull()
            Me(Me.tableDividendTable.AssetDisplayColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGroupNumberNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.GroupNumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGroupNumberNull()
            Me(Me.tableDividendTable.GroupNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGroupDisplayNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.GroupDisplayColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGroupDisplayNull()
            Me(Me.tableDividendTable.GroupDisplayColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn1HeaderNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.Column1HeaderColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn1HeaderNull()
            Me(Me.tableDividendTable.Column1HeaderColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn1ValueNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.Column1ValueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn1ValueNull()
            Me(Me.tableDividendTable.Column1ValueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn2HeaderNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.Column2HeaderColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn2HeaderNull()
            Me(Me.tableDividendTable.Column2HeaderColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn2ValueNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.Column2ValueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn2ValueNull()
            Me(Me.tableDividendTable.Column2ValueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn3HeaderNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.Column3HeaderColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn3HeaderNull()
            Me(Me.tableDividendTable.Column3HeaderColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn3ValueNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.Column3ValueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn3ValueNull()
            Me(Me.tableDividendTable.Column3ValueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn4HeaderNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.Column4HeaderColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn4HeaderNull()
            Me(Me.tableDividendTable.Column4HeaderColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn4ValueNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.Column4ValueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn4ValueNull()
            Me(Me.tableDividendTable.Column4ValueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn5HeaderNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.Column5HeaderColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn5HeaderNull()
            Me(Me.tableDividendTable.Column5HeaderColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn5ValueNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.Column5ValueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn5ValueNull()
            Me(Me.tableDividendTable.Column5ValueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn6HeaderNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.Column6HeaderColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn6HeaderNull()
            Me(Me.tableDividendTable.Column6HeaderColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn6ValueNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.Column6ValueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn6ValueNull()
            Me(Me.tableDividendTable.Column6ValueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn7HeaderNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.Column7HeaderColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn7HeaderNull()
            Me(Me.tableDividendTable.Column7HeaderColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn7ValueNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.Column7ValueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn7ValueNull()
            Me(Me.tableDividendTable.Column7ValueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn8HeaderNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.Column8HeaderColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn8HeaderNull()
            Me(Me.tableDividendTable.Column8HeaderColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn8ValueNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.Column8ValueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn8ValueNull()
            Me(Me.tableDividendTable.Column8ValueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn1TotalNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.Column1TotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn1TotalNull()
            Me(Me.tableDividendTable.Column1TotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn2TotalNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.Column2TotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn2TotalNull()
            Me(Me.tableDividendTable.Column2TotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn3TotalNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.Column3TotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn3TotalNull()
            Me(Me.tableDividendTable.Column3TotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn4TotalNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.Column4TotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn4TotalNull()
            Me(Me.tableDividendTable.Column4TotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn5TotalNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.Column5TotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn5TotalNull()
            Me(Me.tableDividendTable.Column5TotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn6TotalNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.Column6TotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn6TotalNull()
            Me(Me.tableDividendTable.Column6TotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn7TotalNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.Column7TotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn7TotalNull()
            Me(Me.tableDividendTable.Column7TotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn8TotalNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.Column8TotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn8TotalNull()
            Me(Me.tableDividendTable.Column8TotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn1SubTotalNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.Column1SubTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn1SubTotalNull()
            Me(Me.tableDividendTable.Column1SubTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn2SubTotalNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.Column2SubTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn2SubTotalNull()
            Me(Me.tableDividendTable.Column2SubTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn3SubTotalNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.Column3SubTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn3SubTotalNull()
            Me(Me.tableDividendTable.Column3SubTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn4SubTotalNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.Column4SubTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn4SubTotalNull()
            Me(Me.tableDividendTable.Column4SubTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn5SubTotalNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.Column5SubTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn5SubTotalNull()
            Me(Me.tableDividendTable.Column5SubTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn6SubTotalNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.Column6SubTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn6SubTotalNull()
            Me(Me.tableDividendTable.Column6SubTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn7SubTotalNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.Column7SubTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn7SubTotalNull()
            Me(Me.tableDividendTable.Column7SubTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn8SubTotalNull() As Boolean
            Return Me.IsNull(Me.tableDividendTable.Column8SubTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn8SubTotalNull()
            Me(Me.tableDividendTable.Column8SubTotalColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class DividendTableRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As DividendTableRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As DividendTableRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As DividendTableRow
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
