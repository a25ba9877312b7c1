'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("CashFlowSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class CashFlowSet
    Inherits Global.System.Data.DataSet
    
    Private tableCashFlow As CashFlowDataTable
    
    Private tableGroupDetails As GroupDetailsDataTable
    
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
            If (Not (ds.Tables("CashFlow")) Is Nothing) Then
                MyBase.Tables.Add(New CashFlowDataTable(ds.Tables("CashFlow")))
            End If
            If (Not (ds.Tables("GroupDetails")) Is Nothing) Then
                MyBase.Tables.Add(New GroupDetailsDataTable(ds.Tables("GroupDetails")))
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
    Public ReadOnly Property CashFlow() As CashFlowDataTable
        Get
            Return Me.tableCashFlow
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property GroupDetails() As GroupDetailsDataTable
        Get
            Return Me.tableGroupDetails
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
        Dim cln As CashFlowSet = CType(MyBase.Clone,CashFlowSet)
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
            If (Not (ds.Tables("CashFlow")) Is Nothing) Then
                MyBase.Tables.Add(New CashFlowDataTable(ds.Tables("CashFlow")))
            End If
            If (Not (ds.Tables("GroupDetails")) Is Nothing) Then
                MyBase.Tables.Add(New GroupDetailsDataTable(ds.Tables("GroupDetails")))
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
        Me.tableCashFlow = CType(MyBase.Tables("CashFlow"),CashFlowDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCashFlow) Is Nothing) Then
                Me.tableCashFlow.InitVars
            End If
        End If
        Me.tableGroupDetails = CType(MyBase.Tables("GroupDetails"),GroupDetailsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableGroupDetails) Is Nothing) Then
                Me.tableGroupDetails.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "CashFlowSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/CashFlowSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableCashFlow = New CashFlowDataTable()
        MyBase.Tables.Add(Me.tableCashFlow)
        Me.tableGroupDetails = New GroupDetailsDataTable()
        MyBase.Tables.Add(Me.tableGroupDetails)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeCashFlow() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeGroupDetails() As Boolean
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
        Dim ds As CashFlowSet = New CashFlowSet()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    
    Public Delegate Sub CashFlowRowChangeEventHandler(ByVal sender As Object, ByVal e As CashFlowRowChangeEvent)
    
    Public Delegate Sub GroupDetailsRowChangeEventHandler(ByVal sender As Object, ByVal e As GroupDetailsRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class CashFlowDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnGrpID As Global.System.Data.DataColumn
        
        Private columnGrpTransBankID As Global.System.Data.DataColumn
        
        Private columnGrpTransBankDetail As Global.System.Data.DataColumn
        
        Private columnGrpTransBankDesc As Global.System.Data.DataColumn
        
        Private columnGrpTransBankRefNo As Global.System.Data.DataColumn
        
        Private columnGrpTransBankDate As Global.System.Data.DataColumn
        
        Private columnConsolidatedCurrAmount As Global.System.Data.DataColumn
        
        Private columnConsolidatedPastAmount As Global.System.Data.DataColumn
        
        Private columnEntityCurrAmount As Global.System.Data.DataColumn
        
        Private columnEntityPastAmount As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "CashFlow"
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
        Public ReadOnly Property GrpIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGrpID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GrpTransBankIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGrpTransBankID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GrpTransBankDetailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGrpTransBankDetail
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GrpTransBankDescColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGrpTransBankDesc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GrpTransBankRefNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGrpTransBankRefNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GrpTransBankDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGrpTransBankDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ConsolidatedCurrAmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnConsolidatedCurrAmount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ConsolidatedPastAmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnConsolidatedPastAmount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EntityCurrAmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEntityCurrAmount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EntityPastAmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEntityPastAmount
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As CashFlowRow
            Get
                Return CType(Me.Rows(index),CashFlowRow)
            End Get
        End Property
        
        Public Event CashFlowRowChanging As CashFlowRowChangeEventHandler
        
        Public Event CashFlowRowChanged As CashFlowRowChangeEventHandler
        
        Public Event CashFlowRowDeleting As CashFlowRowChangeEventHandler
        
        Public Event CashFlowRowDeleted As CashFlowRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddCashFlowRow(ByVal row As CashFlowRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddCashFlowRow(ByVal GrpID As String, ByVal GrpTransBankID As String, ByVal GrpTransBankDetail As String, ByVal GrpTransBankDesc As String, ByVal GrpTransBankRefNo As String, ByVal GrpTransBankDate As String, ByVal ConsolidatedCurrAmount As String, ByVal ConsolidatedPastAmount As String, ByVal EntityCurrAmount As String, ByVal EntityPastAmount As String) As CashFlowRow
            Dim rowCashFlowRow As CashFlowRow = CType(Me.NewRow,CashFlowRow)
            Dim columnValuesArray() As Object = New Object() {GrpID, GrpTransBankID, GrpTransBankDetail, GrpTransBankDesc, GrpTransBankRefNo, GrpTransBankDate, ConsolidatedCurrAmount, ConsolidatedPastAmount, EntityCurrAmount, EntityPastAmount}
            rowCashFlowRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowCashFlowRow)
            Return rowCashFlowRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As CashFlowDataTable = CType(MyBase.Clone,CashFlowDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New CashFlowDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnGrpID = MyBase.Columns("GrpID")
            Me.columnGrpTransBankID = MyBase.Columns("GrpTransBankID")
            Me.columnGrpTransBankDetail = MyBase.Columns("GrpTransBankDetail")
            Me.columnGrpTransBankDesc = MyBase.Columns("GrpTransBankDesc")
            Me.columnGrpTransBankRefNo = MyBase.Columns("GrpTransBankRefNo")
            Me.columnGrpTransBankDate = MyBase.Columns("GrpTransBankDate")
            Me.columnConsolidatedCurrAmount = MyBase.Columns("ConsolidatedCurrAmount")
            Me.columnConsolidatedPastAmount = MyBase.Columns("ConsolidatedPastAmount")
            Me.columnEntityCurrAmount = MyBase.Columns("EntityCurrAmount")
            Me.columnEntityPastAmount = MyBase.Columns("EntityPastAmount")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnGrpID = New Global.System.Data.DataColumn("GrpID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGrpID)
            Me.columnGrpTransBankID = New Global.System.Data.DataColumn("GrpTransBankID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGrpTransBankID)
            Me.columnGrpTransBankDetail = New Global.System.Data.DataColumn("GrpTransBankDetail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGrpTransBankDetail)
            Me.columnGrpTransBankDesc = New Global.System.Data.DataColumn("GrpTransBankDesc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGrpTransBankDesc)
            Me.columnGrpTransBankRefNo = New Global.System.Data.DataColumn("GrpTransBankRefNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGrpTransBankRefNo)
            Me.columnGrpTransBankDate = New Global.System.Data.DataColumn("GrpTransBankDate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGrpTransBankDate)
            Me.columnConsolidatedCurrAmount = New Global.System.Data.DataColumn("ConsolidatedCurrAmount", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConsolidatedCurrAmount)
            Me.columnConsolidatedPastAmount = New Global.System.Data.DataColumn("ConsolidatedPastAmount", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConsolidatedPastAmount)
            Me.columnEntityCurrAmount = New Global.System.Data.DataColumn("EntityCurrAmount", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEntityCurrAmount)
            Me.columnEntityPastAmount = New Global.System.Data.DataColumn("EntityPastAmount", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEntityPastAmount)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewCashFlowRow() As CashFlowRow
            Return CType(Me.NewRow,CashFlowRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New CashFlowRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(CashFlowRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.CashFlowRowChangedEvent) Is Nothing) Then
                RaiseEvent CashFlowRowChanged(Me, New CashFlowRowChangeEvent(CType(e.Row,CashFlowRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.CashFlowRowChangingEvent) Is Nothing) Then
                RaiseEvent CashFlowRowChanging(Me, New CashFlowRowChangeEvent(CType(e.Row,CashFlowRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.CashFlowRowDeletedEvent) Is Nothing) Then
                RaiseEvent CashFlowRowDeleted(Me, New CashFlowRowChangeEvent(CType(e.Row,CashFlowRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.CashFlowRowDeletingEvent) Is Nothing) Then
                RaiseEvent CashFlowRowDeleting(Me, New CashFlowRowChangeEvent(CType(e.Row,CashFlowRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveCashFlowRow(ByVal row As CashFlowRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As CashFlowSet = New CashFlowSet()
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
            attribute2.FixedValue = "CashFlowDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class GroupDetailsDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnGrpID As Global.System.Data.DataColumn
        
        Private columnGrpName As Global.System.Data.DataColumn
        
        Private columnCurrPeriod As Global.System.Data.DataColumn
        
        Private columnPastPeriod As Global.System.Data.DataColumn
        
        Private columnGrpConsolidatedCurrTotal As Global.System.Data.DataColumn
        
        Private columnGrpConsolidatedPastTotal As Global.System.Data.DataColumn
        
        Private columnGrpEntityCurrTotal As Global.System.Data.DataColumn
        
        Private columnGrpEntityPastTotal As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "GroupDetails"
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
        Public ReadOnly Property GrpIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGrpID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GrpNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGrpName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CurrPeriodColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCurrPeriod
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PastPeriodColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPastPeriod
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GrpConsolidatedCurrTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGrpConsolidatedCurrTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GrpConsolidatedPastTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGrpConsolidatedPastTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GrpEntityCurrTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGrpEntityCurrTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GrpEntityPastTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGrpEntityPastTotal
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As GroupDetailsRow
            Get
                Return CType(Me.Rows(index),GroupDetailsRow)
            End Get
        End Property
        
        Public Event GroupDetailsRowChanging As GroupDetailsRowChangeEventHandler
        
        Public Event GroupDetailsRowChanged As GroupDetailsRowChangeEventHandler
        
        Public Event GroupDetailsRowDeleting As GroupDetailsRowChangeEventHandler
        
        Public Event GroupDetailsRowDeleted As GroupDetailsRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddGroupDetailsRow(ByVal row As GroupDetailsRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddGroupDetailsRow(ByVal GrpID As String, ByVal GrpName As String, ByVal CurrPeriod As String, ByVal PastPeriod As String, ByVal GrpConsolidatedCurrTotal As String, ByVal GrpConsolidatedPastTotal As String, ByVal GrpEntityCurrTotal As String, ByVal GrpEntityPastTotal As String) As GroupDetailsRow
            Dim rowGroupDetailsRow As GroupDetailsRow = CType(Me.NewRow,GroupDetailsRow)
            Dim columnValuesArray() As Object = New Object() {GrpID, GrpName, CurrPeriod, PastPeriod, GrpConsolidatedCurrTotal, GrpConsolidatedPastTotal, GrpEntityCurrTotal, GrpEntityPastTotal}
            rowGroupDetailsRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowGroupDetailsRow)
            Return rowGroupDetailsRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As GroupDetailsDataTable = CType(MyBase.Clone,GroupDetailsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New GroupDetailsDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnGrpID = MyBase.Columns("GrpID")
            Me.columnGrpName = MyBase.Columns("GrpName")
            Me.columnCurrPeriod = MyBase.Columns("CurrPeriod")
            Me.columnPastPeriod = MyBase.Columns("PastPeriod")
            Me.columnGrpConsolidatedCurrTotal = MyBase.Columns("GrpConsolidatedCurrTotal")
            Me.columnGrpConsolidatedPastTotal = MyBase.Columns("GrpConsolidatedPastTotal")
            Me.columnGrpEntityCurrTotal = MyBase.Columns("GrpEntityCurrTotal")
            Me.columnGrpEntityPastTotal = MyBase.Columns("GrpEntityPastTotal")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnGrpID = New Global.System.Data.DataColumn("GrpID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGrpID)
            Me.columnGrpName = New Global.System.Data.DataColumn("GrpName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGrpName)
            Me.columnCurrPeriod = New Global.System.Data.DataColumn("CurrPeriod", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCurrPeriod)
            Me.columnPastPeriod = New Global.System.Data.DataColumn("PastPeriod", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPastPeriod)
            Me.columnGrpConsolidatedCurrTotal = New Global.System.Data.DataColumn("GrpConsolidatedCurrTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGrpConsolidatedCurrTotal)
            Me.columnGrpConsolidatedPastTotal = New Global.System.Data.DataColumn("GrpConsolidatedPastTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGrpConsolidatedPastTotal)
            Me.columnGrpEntityCurrTotal = New Global.System.Data.DataColumn("GrpEntityCurrTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGrpEntityCurrTotal)
            Me.columnGrpEntityPastTotal = New Global.System.Data.DataColumn("GrpEntityPastTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGrpEntityPastTotal)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewGroupDetailsRow() As GroupDetailsRow
            Return CType(Me.NewRow,GroupDetailsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New GroupDetailsRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(GroupDetailsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.GroupDetailsRowChangedEvent) Is Nothing) Then
                RaiseEvent GroupDetailsRowChanged(Me, New GroupDetailsRowChangeEvent(CType(e.Row,GroupDetailsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.GroupDetailsRowChangingEvent) Is Nothing) Then
                RaiseEvent GroupDetailsRowChanging(Me, New GroupDetailsRowChangeEvent(CType(e.Row,GroupDetailsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.GroupDetailsRowDeletedEvent) Is Nothing) Then
                RaiseEvent GroupDetailsRowDeleted(Me, New GroupDetailsRowChangeEvent(CType(e.Row,GroupDetailsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.GroupDetailsRowDeletingEvent) Is Nothing) Then
                RaiseEvent GroupDetailsRowDeleting(Me, New GroupDetailsRowChangeEvent(CType(e.Row,GroupDetailsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveGroupDetailsRow(ByVal row As GroupDetailsRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As CashFlowSet = New CashFlowSet()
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
            attribute2.FixedValue = "GroupDetailsDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class CashFlowRow
        Inherits Global.System.Data.DataRow
        
        Private tableCashFlow As CashFlowDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCashFlow = CType(Me.Table,CashFlowDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GrpID() As String
            Get
                Try
                    Return CType(Me(Me.tableCashFlow.GrpIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GrpID' in table 'CashFlow' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCashFlow.GrpIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GrpTransBankID() As String
            Get
                Try
                    Return CType(Me(Me.tableCashFlow.GrpTransBankIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GrpTransBankID' in table 'CashFlow' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCashFlow.GrpTransBankIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GrpTransBankDetail() As String
            Get
                Try
                    Return CType(Me(Me.tableCashFlow.GrpTransBankDetailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GrpTransBankDetail' in table 'CashFlow' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCashFlow.GrpTransBankDetailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GrpTransBankDesc() As String
            Get
                Try
                    Return CType(Me(Me.tableCashFlow.GrpTransBankDescColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GrpTransBankDesc' in table 'CashFlow' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCashFlow.GrpTransBankDescColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GrpTransBankRefNo() As String
            Get
                Try
                    Return CType(Me(Me.tableCashFlow.GrpTransBankRefNoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GrpTransBankRefNo' in table 'CashFlow' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCashFlow.GrpTransBankRefNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GrpTransBankDate() As String
            Get
                Try
                    Return CType(Me(Me.tableCashFlow.GrpTransBankDateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GrpTransBankDate' in table 'CashFlow' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCashFlow.GrpTransBankDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ConsolidatedCurrAmount() As String
            Get
                Try
                    Return CType(Me(Me.tableCashFlow.ConsolidatedCurrAmountColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ConsolidatedCurrAmount' in table 'CashFlow' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCashFlow.ConsolidatedCurrAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ConsolidatedPastAmount() As String
            Get
                Try
                    Return CType(Me(Me.tableCashFlow.ConsolidatedPastAmountColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ConsolidatedPastAmount' in table 'CashFlow' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCashFlow.ConsolidatedPastAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EntityCurrAmount() As String
            Get
                Try
                    Return CType(Me(Me.tableCashFlow.EntityCurrAmountColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EntityCurrAmount' in table 'CashFlow' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCashFlow.EntityCurrAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EntityPastAmount() As String
            Get
                Try
                    Return CType(Me(Me.tableCashFlow.EntityPastAmountColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EntityPastAmount' in table 'CashFlow' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCashFlow.EntityPastAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGrpIDNull() As Boolean
            Return Me.IsNull(Me.tableCashFlow.GrpIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGrpIDNull()
            Me(Me.tableCashFlow.GrpIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGrpTransBankIDNull() As Boolean
            Return Me.IsNull(Me.tableCashFlow.GrpTransBankIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGrpTransBankIDNull()
            Me(Me.tableCashFlow.GrpTransBankIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGrpTransBankDetailNull() As Boolean
            Return Me.IsNull(Me.tableCashFlow.GrpTransBankDetailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGrpTransBankDetailNull()
            Me(Me.tableCashFlow.GrpTransBankDetailColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGrpTransBankDescNull() As Boolean
            Return Me.IsNull(Me.tableCashFlow.GrpTransBankDescColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGrpTransBankDescNull()
            Me(Me.tableCashFlow.GrpTransBankDescColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGrpTransBankRefNoNull() As Boolean
            Return Me.IsNull(Me.tableCashFlow.GrpTransBankRefNoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGrpTransBankRefNoNull()
            Me(Me.tableCashFlow.GrpTransBankRefNoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGrpTransBankDateNull() As Boolean
            Return Me.IsNull(Me.tableCashFlow.GrpTransBankDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGrpTransBankDateNull()
            Me(Me.tableCashFlow.GrpTransBankDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsConsolidatedCurrAmountNull() As Boolean
            Return Me.IsNull(Me.tableCashFlow.ConsolidatedCurrAmountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetConsolidatedCurrAmountNull()
            Me(Me.tableCashFlow.ConsolidatedCurrAmountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsConsolidatedPastAmountNull() As Boolean
            Return Me.IsNull(Me.tableCashFlow.ConsolidatedPastAmountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetConsolidatedPastAmountNull()
            Me(Me.tableCashFlow.ConsolidatedPastAmountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEntityCurrAmountNull() As Boolean
            Return Me.IsNull(Me.tableCashFlow.EntityCurrAmountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEntityCurrAmountNull()
            Me(Me.tableCashFlow.EntityCurrAmountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEntityPastAmountNull() As Boolean
            Return Me.IsNull(Me.tableCashFlow.EntityPastAmountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEntityPastAmountNull()
            Me(Me.tableCashFlow.EntityPastAmountColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class GroupDetailsRow
        Inherits Global.System.Data.DataRow
        
        Private tableGroupDetails As GroupDetailsDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableGroupDetails = CType(Me.Table,GroupDetailsDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GrpID() As String
            Get
                Try
                    Return CType(Me(Me.tableGroupDetails.GrpIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GrpID' in table 'GroupDetails' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGroupDetails.GrpIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GrpName() As String
            Get
                Try
                    Return CType(Me(Me.tableGroupDetails.GrpNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GrpName' in table 'GroupDetails' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGroupDetails.GrpNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CurrPeriod() As String
            Get
                Try
                    Return CType(Me(Me.tableGroupDetails.CurrPeriodColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CurrPeriod' in table 'GroupDetails' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGroupDetails.CurrPeriodColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PastPeriod() As String
            Get
                Try
                    Return CType(Me(Me.tableGroupDetails.PastPeriodColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PastPeriod' in table 'GroupDetails' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGroupDetails.PastPeriodColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GrpConsolidatedCurrTotal() As String
            Get
                Try
                    Return CType(Me(Me.tableGroupDetails.GrpConsolidatedCurrTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GrpConsolidatedCurrTotal' in table 'GroupDetails' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableGroupDetails.GrpConsolidatedCurrTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GrpConsolidatedPastTotal() As String
            Get
                Try
                    Return CType(Me(Me.tableGroupDetails.GrpConsolidatedPastTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GrpConsolidatedPastTotal' in table 'GroupDetails' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableGroupDetails.GrpConsolidatedPastTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GrpEntityCurrTotal() As String
            Get
                Try
                    Return CType(Me(Me.tableGroupDetails.GrpEntityCurrTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GrpEntityCurrTotal' in table 'GroupDetails' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGroupDetails.GrpEntityCurrTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GrpEntityPastTotal() As String
            Get
                Try
                    Return CType(Me(Me.tableGroupDetails.GrpEntityPastTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GrpEntityPastTotal' in table 'GroupDetails' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGroupDetails.GrpEntityPastTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGrpIDNull() As Boolean
            Return Me.IsNull(Me.tableGroupDetails.GrpIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGrpIDNull()
            Me(Me.tableGroupDetails.GrpIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGrpNameNull() As Boolean
            Return Me.IsNull(Me.tableGroupDetails.GrpNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGrpNameNull()
            Me(Me.tableGroupDetails.GrpNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCurrPeriodNull() As Boolean
            Return Me.IsNull(Me.tableGroupDetails.CurrPeriodColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCurrPeriodNull()
            Me(Me.tableGroupDetails.CurrPeriodColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPastPeriodNull() As Boolean
            Return Me.IsNull(Me.tableGroupDetails.PastPeriodColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPastPeriodNull()
            Me(Me.tableGroupDetails.PastPeriodColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGrpConsolidatedCurrTotalNull() As Boolean
            Return Me.IsNull(Me.tableGroupDetails.GrpConsolidatedCurrTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGrpConsolidatedCurrTotalNull()
            Me(Me.tableGroupDetails.GrpConsolidatedCurrTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGrpConsolidatedPastTotalNull() As Boolean
            Return Me.IsNull(Me.tableGroupDetails.GrpConsolidatedPastTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGrpConsolidatedPastTotalNull()
            Me(Me.tableGroupDetails.GrpConsolidatedPastTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGrpEntityCurrTotalNull() As Boolean
            Return Me.IsNull(Me.tableGroupDetails.GrpEntityCurrTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGrpEntityCurrTotalNull()
            Me(Me.tableGroupDetails.GrpEntityCurrTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGrpEntityPastTotalNull() As Boolean
            Return Me.IsNull(Me.tableGroupDetails.GrpEntityPastTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGrpEntityPastTotalNull()
            Me(Me.tableGroupDetails.GrpEntityPastTotalColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class CashFlowRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As CashFlowRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As CashFlowRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As CashFlowRow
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
    Public Class GroupDetailsRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As GroupDetailsRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As GroupDetailsRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As GroupDetailsRow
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
