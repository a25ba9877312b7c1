<System.Serializable(),  _
 System.Xml.Serialization.XmlRoot("ProfitAndLoss"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 System.ComponentModel.Design.HelpKeyword("vs.data.DataSet"),  _
 System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 System.ComponentModel.ToolboxItem(true),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class ProfitAndLoss
    Inherits System.Data.DataSet
    
    Private tableProfitAndLoss As ProfitAndLossDataTable
    
    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As System.Data.DataSet = New System.Data.DataSet()
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("ProfitAndLoss")) Is Nothing) Then
                MyBase.Tables.Add(New ProfitAndLossDataTable(ds.Tables("ProfitAndLoss")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property _ProfitAndLoss() As ProfitAndLossDataTable
        Get
            Return Me.tableProfitAndLoss
        End Get
    End Property
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.BrowsableAttribute(true),  _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As System.Data.DataSet
        Dim cln As ProfitAndLoss = CType(MyBase.Clone,ProfitAndLoss)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As System.Data.DataSet = New System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("ProfitAndLoss")) Is Nothing) Then
                MyBase.Tables.Add(New ProfitAndLossDataTable(ds.Tables("ProfitAndLoss")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
        Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableProfitAndLoss = CType(MyBase.Tables("ProfitAndLoss"),ProfitAndLossDataTable)
        If (initTable = true) Then
            If (Not (Me.tableProfitAndLoss) Is Nothing) Then
                Me.tableProfitAndLoss.InitVars
            End If
        End If
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "ProfitAndLoss"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/ProfitAndLoss.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableProfitAndLoss = New ProfitAndLossDataTable()
        MyBase.Tables.Add(Me.tableProfitAndLoss)
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerialize_ProfitAndLoss() As Boolean
        Return false
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As ProfitAndLoss = New ProfitAndLoss()
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    
    Public Delegate Sub ProfitAndLossRowChangeEventHandler(ByVal sender As Object, ByVal e As ProfitAndLossRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class ProfitAndLossDataTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable
        
        Private columnCategory As System.Data.DataColumn
        
        Private columnTitle As System.Data.DataColumn
        
        Private columnNotes As System.Data.DataColumn
        
        Private columnConsolidatedCurrent As System.Data.DataColumn
        
        Private columnConsolidatedPast As System.Data.DataColumn
        
        Private columnEntityCurrent As System.Data.DataColumn
        
        Private columnEntityPast As System.Data.DataColumn
        
        Private columnTotalConsolidatedCurrent As System.Data.DataColumn
        
        Private columnTotalConsolidatedPast As System.Data.DataColumn
        
        Private columnTotalEntityCurrent As System.Data.DataColumn
        
        Private columnTotalEntityPast As System.Data.DataColumn
        
        Private columnTotalTitle As System.Data.DataColumn
        
        Private columnProfitBeforeTaxTitle As System.Data.DataColumn
        
        Private columnProfitBeforeTaxConsolidatedCurrent As System.Data.DataColumn
        
        Private columnProfitBeforeTaxConsolidatedPast As System.Data.DataColumn
        
        Private columnProfitBeforeTaxEntityCurrent As System.Data.DataColumn
        
        Private columnProfitBeforeTaxEntityPast As System.Data.DataColumn
        
        Private columnProfitAfterTaxTitle As System.Data.DataColumn
        
        Private columnProfitAfterTaxConsolidatedCurrent As System.Data.DataColumn
        
        Private columnProfitAfterTaxConsolidatedPast As System.Data.DataColumn
        
        Private columnProfitAfterTaxEntityCurrent As System.Data.DataColumn
        
        Private columnProfitAfterTaxEntityPast As System.Data.DataColumn
        
        Private columnProvisionForTaxEntityCurrent As System.Data.DataColumn
        
        Private columnProvisionForTaxEntityPast As System.Data.DataColumn
        
        Private columnProvisionForTaxConsolidatedCurrent As System.Data.DataColumn
        
        Private columnProvisionForTaxConsolidatedPast As System.Data.DataColumn
        
        Private columnProvisionForTaxTitle As System.Data.DataColumn
        
        Private columnTaxPaidEntityCurrent As System.Data.DataColumn
        
        Private columnTaxPaidEntityPast As System.Data.DataColumn
        
        Private columnTaxPaidConsolidatedCurrent As System.Data.DataColumn
        
        Private columnTaxPaidConsolidatedPast As System.Data.DataColumn
        
        Private columnTaxPaidTitle As System.Data.DataColumn
        
        Private columnTaxRebatesEntityCurrent As System.Data.DataColumn
        
        Private columnTaxRebatesEntityPast As System.Data.DataColumn
        
        Private columnTaxRebatesConsolidatedCurrent As System.Data.DataColumn
        
        Private columnTaxRebatesConsolidatedPast As System.Data.DataColumn
        
        Private columnTaxRebateTitle As System.Data.DataColumn
        
        Private columnTaxDeferredEntityCurrent As System.Data.DataColumn
        
        Private columnTaxDeferredEntityPast As System.Data.DataColumn
        
        Private columnTaxDeferredConsolidatedCurrent As System.Data.DataColumn
        
        Private columnTaxDeferredConsolidatedPast As System.Data.DataColumn
        
        Private columnForeignTaxCreditEntityPast As System.Data.DataColumn
        
        Private columnForeignTaxCreditEntityCurrent As System.Data.DataColumn
        
        Private columnForeignTaxCreditConsolidatedCurrent As System.Data.DataColumn
        
        Private columnForeignTaxCreditConsolidatedPast As System.Data.DataColumn
        
        Private columnForeignTaxCreditTitle As System.Data.DataColumn
        
        Private columnImputationTaxCreditEntityCurrent As System.Data.DataColumn
        
        Private columnImputationTaxCreditEntityPast As System.Data.DataColumn
        
        Private columnImputationTaxCreditConsolidatedCurrent As System.Data.DataColumn
        
        Private columnImputationTaxCreditConsolidatedPast As System.Data.DataColumn
        
        Private columnImputationTaxCreditTitle As System.Data.DataColumn
        
        Private columnForeignTaxRebateEntityCurrent As System.Data.DataColumn
        
        Private columnForeignTaxRebateEntityPast As System.Data.DataColumn
        
        Private columnForeignTaxRebateConsolidatedCurrent As System.Data.DataColumn
        
        Private columnForeignTaxRebateConsolidatedPast As System.Data.DataColumn
        
        Private columnForeignTaxRabateTitle As System.Data.DataColumn
        
        Private columnOtherTaxRebateEntityPast As System.Data.DataColumn
        
        Private columnOtherTaxRebateEntityCurrent As System.Data.DataColumn
        
        Private columnOtherTaxRebateConsolidatedCurrent As System.Data.DataColumn
        
        Private columnOtherTaxRebateConsolidatedPast As System.Data.DataColumn
        
        Private columnOtherTaxRebateTitle As System.Data.DataColumn
        
        Private columnTaxDeferredTitle As System.Data.DataColumn
        
        Private columnTotalTaxPayableConsolidatedCurrent As System.Data.DataColumn
        
        Private columnTotaltaxPayableConsolidatedPast As System.Data.DataColumn
        
        Private columnTotalTaxPayableEntityPast As System.Data.DataColumn
        
        Private columnTotaltaxPayableTitle As System.Data.DataColumn
        
        Private columnTotalTaxPayableEntityCurrent As System.Data.DataColumn
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "ProfitAndLoss"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As System.Data.DataTable)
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
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CategoryColumn() As System.Data.DataColumn
            Get
                Return Me.columnCategory
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TitleColumn() As System.Data.DataColumn
            Get
                Return Me.columnTitle
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NotesColumn() As System.Data.DataColumn
            Get
                Return Me.columnNotes
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ConsolidatedCurrentColumn() As System.Data.DataColumn
            Get
                Return Me.columnConsolidatedCurrent
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ConsolidatedPastColumn() As System.Data.DataColumn
            Get
                Return Me.columnConsolidatedPast
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EntityCurrentColumn() As System.Data.DataColumn
            Get
                Return Me.columnEntityCurrent
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EntityPastColumn() As System.Data.DataColumn
            Get
                Return Me.columnEntityPast
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TotalConsolidatedCurrentColumn() As System.Data.DataColumn
            Get
                Return Me.columnTotalConsolidatedCurrent
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TotalConsolidatedPastColumn() As System.Data.DataColumn
            Get
                Return Me.columnTotalConsolidatedPast
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TotalEntityCurrentColumn() As System.Data.DataColumn
            Get
                Return Me.columnTotalEntityCurrent
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TotalEntityPastColumn() As System.Data.DataColumn
            Get
                Return Me.columnTotalEntityPast
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TotalTitleColumn() As System.Data.DataColumn
            Get
                Return Me.columnTotalTitle
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProfitBeforeTaxTitleColumn() As System.Data.DataColumn
            Get
                Return Me.columnProfitBeforeTaxTitle
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProfitBeforeTaxConsolidatedCurrentColumn() As System.Data.DataColumn
            Get
                Return Me.columnProfitBeforeTaxConsolidatedCurrent
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProfitBeforeTaxConsolidatedPastColumn() As System.Data.DataColumn
            Get
                Return Me.columnProfitBeforeTaxConsolidatedPast
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProfitBeforeTaxEntityCurrentColumn() As System.Data.DataColumn
            Get
                Return Me.columnProfitBeforeTaxEntityCurrent
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProfitBeforeTaxEntityPastColumn() As System.Data.DataColumn
            Get
                Return Me.columnProfitBeforeTaxEntityPast
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProfitAfterTaxTitleColumn() As System.Data.DataColumn
            Get
                Return Me.columnProfitAfterTaxTitle
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProfitAfterTaxConsolidatedCurrentColumn() As System.Data.DataColumn
            Get
                Return Me.columnProfitAfterTaxConsolidatedCurrent
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProfitAfterTaxConsolidatedPastColumn() As System.Data.DataColumn
            Get
                Return Me.columnProfitAfterTaxConsolidatedPast
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProfitAfterTaxEntityCurrentColumn() As System.Data.DataColumn
            Get
                Return Me.columnProfitAfterTaxEntityCurrent
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProfitAfterTaxEntityPastColumn() As System.Data.DataColumn
            Get
                Return Me.columnProfitAfterTaxEntityPast
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProvisionForTaxEntityCurrentColumn() As System.Data.DataColumn
            Get
                Return Me.columnProvisionForTaxEntityCurrent
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProvisionForTaxEntityPastColumn() As System.Data.DataColumn
            Get
                Return Me.columnProvisionForTaxEntityPast
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProvisionForTaxConsolidatedCurrentColumn() As System.Data.DataColumn
            Get
                Return Me.columnProvisionForTaxConsolidatedCurrent
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProvisionForTaxConsolidatedPastColumn() As System.Data.DataColumn
            Get
                Return Me.columnProvisionForTaxConsolidatedPast
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProvisionForTaxTitleColumn() As System.Data.DataColumn
            Get
                Return Me.columnProvisionForTaxTitle
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TaxPaidEntityCurrentColumn() As System.Data.DataColumn
            Get
                Return Me.columnTaxPaidEntityCurrent
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TaxPaidEntityPastColumn() As System.Data.DataColumn
            Get
                Return Me.columnTaxPaidEntityPast
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TaxPaidConsolidatedCurrentColumn() As System.Data.DataColumn
            Get
                Return Me.columnTaxPaidConsolidatedCurrent
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TaxPaidConsolidatedPastColumn() As System.Data.DataColumn
            Get
                Return Me.columnTaxPaidConsolidatedPast
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TaxPaidTitleColumn() As System.Data.DataColumn
            Get
                Return Me.columnTaxPaidTitle
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TaxRebatesEntityCurrentColumn() As System.Data.DataColumn
            Get
                Return Me.columnTaxRebatesEntityCurrent
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TaxRebatesEntityPastColumn() As System.Data.DataColumn
            Get
                Return Me.columnTaxRebatesEntityPast
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TaxRebatesConsolidatedCurrentColumn() As System.Data.DataColumn
            Get
                Return Me.columnTaxRebatesConsolidatedCurrent
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TaxRebatesConsolidatedPastColumn() As System.Data.DataColumn
            Get
                Return Me.columnTaxRebatesConsolidatedPast
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TaxRebateTitleColumn() As System.Data.DataColumn
            Get
                Return Me.columnTaxRebateTitle
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TaxDeferredEntityCurrentColumn() As System.Data.DataColumn
            Get
                Return Me.columnTaxDeferredEntityCurrent
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TaxDeferredEntityPastColumn() As System.Data.DataColumn
            Get
                Return Me.columnTaxDeferredEntityPast
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TaxDeferredConsolidatedCurrentColumn() As System.Data.DataColumn
            Get
                Return Me.columnTaxDeferredConsolidatedCurrent
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TaxDeferredConsolidatedPastColumn() As System.Data.DataColumn
            Get
                Return Me.columnTaxDeferredConsolidatedPast
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ForeignTaxCreditEntityPastColumn() As System.Data.DataColumn
            Get
                Return Me.columnForeignTaxCreditEntityPast
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ForeignTaxCreditEntityCurrentColumn() As System.Data.DataColumn
            Get
                Return Me.columnForeignTaxCreditEntityCurrent
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ForeignTaxCreditConsolidatedCurrentColumn() As System.Data.DataColumn
            Get
                Return Me.columnForeignTaxCreditConsolidatedCurrent
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ForeignTaxCreditConsolidatedPastColumn() As System.Data.DataColumn
            Get
                Return Me.columnForeignTaxCreditConsolidatedPast
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ForeignTaxCreditTitleColumn() As System.Data.DataColumn
            Get
                Return Me.columnForeignTaxCreditTitle
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImputationTaxCreditEntityCurrentColumn() As System.Data.DataColumn
            Get
                Return Me.columnImputationTaxCreditEntityCurrent
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImputationTaxCreditEntityPastColumn() As System.Data.DataColumn
            Get
                Return Me.columnImputationTaxCreditEntityPast
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImputationTaxCreditConsolidatedCurrentColumn() As System.Data.DataColumn
            Get
                Return Me.columnImputationTaxCreditConsolidatedCurrent
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImputationTaxCreditConsolidatedPastColumn() As System.Data.DataColumn
            Get
                Return Me.columnImputationTaxCreditConsolidatedPast
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImputationTaxCreditTitleColumn() As System.Data.DataColumn
            Get
                Return Me.columnImputationTaxCreditTitle
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ForeignTaxRebateEntityCurrentColumn() As System.Data.DataColumn
            Get
                Return Me.columnForeignTaxRebateEntityCurrent
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ForeignTaxRebateEntityPastColumn() As System.Data.DataColumn
            Get
                Return Me.columnForeignTaxRebateEntityPast
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ForeignTaxRebateConsolidatedCurrentColumn() As System.Data.DataColumn
            Get
                Return Me.columnForeignTaxRebateConsolidatedCurrent
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ForeignTaxRebateConsolidatedPastColumn() As System.Data.DataColumn
            Get
                Return Me.columnForeignTaxRebateConsolidatedPast
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ForeignTaxRabateTitleColumn() As System.Data.DataColumn
            Get
                Return Me.columnForeignTaxRabateTitle
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OtherTaxRebateEntityPastColumn() As System.Data.DataColumn
            Get
                Return Me.columnOtherTaxRebateEntityPast
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OtherTaxRebateEntityCurrentColumn() As System.Data.DataColumn
            Get
                Return Me.columnOtherTaxRebateEntityCurrent
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OtherTaxRebateConsolidatedCurrentColumn() As System.Data.DataColumn
            Get
                Return Me.columnOtherTaxRebateConsolidatedCurrent
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OtherTaxRebateConsolidatedPastColumn() As System.Data.DataColumn
            Get
                Return Me.columnOtherTaxRebateConsolidatedPast
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OtherTaxRebateTitleColumn() As System.Data.DataColumn
            Get
                Return Me.columnOtherTaxRebateTitle
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TaxDeferredTitleColumn() As System.Data.DataColumn
            Get
                Return Me.columnTaxDeferredTitle
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TotalTaxPayableConsolidatedCurrentColumn() As System.Data.DataColumn
            Get
                Return Me.columnTotalTaxPayableConsolidatedCurrent
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TotaltaxPayableConsolidatedPastColumn() As System.Data.DataColumn
            Get
                Return Me.columnTotaltaxPayableConsolidatedPast
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TotalTaxPayableEntityPastColumn() As System.Data.DataColumn
            Get
                Return Me.columnTotalTaxPayableEntityPast
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TotaltaxPayableTitleColumn() As System.Data.DataColumn
            Get
                Return Me.columnTotaltaxPayableTitle
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TotalTaxPayableEntityCurrentColumn() As System.Data.DataColumn
            Get
                Return Me.columnTotalTaxPayableEntityCurrent
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As ProfitAndLossRow
            Get
                Return CType(Me.Rows(index),ProfitAndLossRow)
            End Get
        End Property
        
        Public Event ProfitAndLossRowChanging As ProfitAndLossRowChangeEventHandler
        
        Public Event ProfitAndLossRowChanged As ProfitAndLossRowChangeEventHandler
        
        Public Event ProfitAndLossRowDeleting As ProfitAndLossRowChangeEventHandler
        
        Public Event ProfitAndLossRowDeleted As ProfitAndLossRowChangeEventHandler
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddProfitAndLossRow(ByVal row As ProfitAndLossRow)
            Me.Rows.Add(row)
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddProfitAndLossRow( _
                    ByVal Category As String,  _
                    ByVal Title As String,  _
                    ByVal Notes As String,  _
                    ByVal ConsolidatedCurrent As String,  _
                    ByVal ConsolidatedPast As String,  _
                    ByVal EntityCurrent As String,  _
                    ByVal EntityPast As String,  _
                    ByVal TotalConsolidatedCurrent As String,  _
                    ByVal TotalConsolidatedPast As String,  _
                    ByVal TotalEntityCurrent As String,  _
                    ByVal TotalEntityPast As String,  _
                    ByVal TotalTitle As String,  _
                    ByVal ProfitBeforeTaxTitle As String,  _
                    ByVal ProfitBeforeTaxConsolidatedCurrent As String,  _
                    ByVal ProfitBeforeTaxConsolidatedPast As String,  _
                    ByVal ProfitBeforeTaxEntityCurrent As String,  _
                    ByVal ProfitBeforeTaxEntityPast As String,  _
                    ByVal ProfitAfterTaxTitle As String,  _
                    ByVal ProfitAfterTaxConsolidatedCurrent As String,  _
                    ByVal ProfitAfterTaxConsolidatedPast As String,  _
                    ByVal ProfitAfterTaxEntityCurrent As String,  _
                    ByVal ProfitAfterTaxEntityPast As String,  _
                    ByVal ProvisionForTaxEntityCurrent As String,  _
                    ByVal ProvisionForTaxEntityPast As String,  _
                    ByVal ProvisionForTaxConsolidatedCurrent As String,  _
                    ByVal ProvisionForTaxConsolidatedPast As String,  _
                    ByVal ProvisionForTaxTitle As String,  _
                    ByVal TaxPaidEntityCurrent As String,  _
                    ByVal TaxPaidEntityPast As String,  _
                    ByVal TaxPaidConsolidatedCurrent As String,  _
                    ByVal TaxPaidConsolidatedPast As String,  _
                    ByVal TaxPaidTitle As String,  _
                    ByVal TaxRebatesEntityCurrent As String,  _
                    ByVal TaxRebatesEntityPast As String,  _
                    ByVal TaxRebatesConsolidatedCurrent As String,  _
                    ByVal TaxRebatesConsolidatedPast As String,  _
                    ByVal TaxRebateTitle As String,  _
                    ByVal TaxDeferredEntityCurrent As String,  _
                    ByVal TaxDeferredEntityPast As String,  _
                    ByVal TaxDeferredConsolidatedCurrent As String,  _
                    ByVal TaxDeferredConsolidatedPast As String,  _
                    ByVal ForeignTaxCreditEntityPast As String,  _
                    ByVal ForeignTaxCreditEntityCurrent As String,  _
                    ByVal ForeignTaxCreditConsolidatedCurrent As String,  _
                    ByVal ForeignTaxCreditConsolidatedPast As String,  _
                    ByVal ForeignTaxCreditTitle As String,  _
                    ByVal ImputationTaxCreditEntityCurrent As String,  _
                    ByVal ImputationTaxCreditEntityPast As String,  _
                    ByVal ImputationTaxCreditConsolidatedCurrent As String,  _
                    ByVal ImputationTaxCreditConsolidatedPast As String,  _
                    ByVal ImputationTaxCreditTitle As String,  _
                    ByVal ForeignTaxRebateEntityCurrent As String,  _
                    ByVal ForeignTaxRebateEntityPast As String,  _
                    ByVal ForeignTaxRebateConsolidatedCurrent As String,  _
                    ByVal ForeignTaxRebateConsolidatedPast As String,  _
                    ByVal ForeignTaxRabateTitle As String,  _
                    ByVal OtherTaxRebateEntityPast As String,  _
                    ByVal OtherTaxRebateEntityCurrent As String,  _
                    ByVal OtherTaxRebateConsolidatedCurrent As String,  _
                    ByVal OtherTaxRebateConsolidatedPast As String,  _
                    ByVal OtherTaxRebateTitle As String,  _
                    ByVal TaxDeferredTitle As String,  _
                    ByVal TotalTaxPayableConsolidatedCurrent As String,  _
                    ByVal TotaltaxPayableConsolidatedPast As String,  _
                    ByVal TotalTaxPayableEntityPast As String,  _
                    ByVal TotaltaxPayableTitle As String,  _
                    ByVal TotalTaxPayableEntityCurrent As String) As ProfitAndLossRow
            Dim rowProfitAndLossRow As ProfitAndLossRow = CType(Me.NewRow,ProfitAndLossRow)
            Dim columnValuesArray() As Object = New Object() {Category, Title, Notes, ConsolidatedCurrent, ConsolidatedPast, EntityCurrent, EntityPast, TotalConsolidatedCurrent, TotalConsolidatedPast, TotalEntityCurrent, TotalEntityPast, TotalTitle, ProfitBeforeTaxTitle, ProfitBeforeTaxConsolidatedCurrent, ProfitBeforeTaxConsolidatedPast, ProfitBeforeTaxEntityCurrent, ProfitBeforeTaxEntityPast, ProfitAfterTaxTitle, ProfitAfterTaxConsolidatedCurrent, ProfitAfterTaxConsolidatedPast, ProfitAfterTaxEntityCurrent, ProfitAfterTaxEntityPast, ProvisionForTaxEntityCurrent, ProvisionForTaxEntityPast, ProvisionForTaxConsolidatedCurrent, ProvisionForTaxConsolidatedPast, ProvisionForTaxTitle, TaxPaidEntityCurrent, TaxPaidEntityPast, TaxPaidConsolidatedCurrent, TaxPaidConsolidatedPast, TaxPaidTitle, TaxRebatesEntityCurrent, TaxRebatesEntityPast, TaxRebatesConsolidatedCurrent, TaxRebatesConsolidatedPast, TaxRebateTitle, TaxDeferredEntityCurrent, TaxDeferredEntityPast, TaxDeferredConsolidatedCurrent, TaxDeferredConsolidatedPast, ForeignTaxCreditEntityPast, ForeignTaxCreditEntityCurrent, ForeignTaxCreditConsolidatedCurrent, ForeignTaxCreditConsolidatedPast, ForeignTaxCreditTitle, ImputationTaxCreditEntityCurrent, ImputationTaxCreditEntityPast, ImputationTaxCreditConsolidatedCurrent, ImputationTaxCreditConsolidatedPast, ImputationTaxCreditTitle, ForeignTaxRebateEntityCurrent, ForeignTaxRebateEntityPast, ForeignTaxRebateConsolidatedCurrent, ForeignTaxRebateConsolidatedPast, ForeignTaxRabateTitle, OtherTaxRebateEntityPast, OtherTaxRebateEntityCurrent, OtherTaxRebateConsolidatedCurrent, OtherTaxRebateConsolidatedPast, OtherTaxRebateTitle, TaxDeferredTitle, TotalTaxPayableConsolidatedCurrent, TotaltaxPayableConsolidatedPast, TotalTaxPayableEntityPast, TotaltaxPayableTitle, TotalTaxPayableEntityCurrent}
            rowProfitAndLossRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowProfitAndLossRow)
            Return rowProfitAndLossRow
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As System.Data.DataTable
            Dim cln As ProfitAndLossDataTable = CType(MyBase.Clone,ProfitAndLossDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As System.Data.DataTable
            Return New ProfitAndLossDataTable()
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnCategory = MyBase.Columns("Category")
            Me.columnTitle = MyBase.Columns("Title")
            Me.columnNotes = MyBase.Columns("Notes")
            Me.columnConsolidatedCurrent = MyBase.Columns("ConsolidatedCurrent")
            Me.columnConsolidatedPast = MyBase.Columns("ConsolidatedPast")
            Me.columnEntityCurrent = MyBase.Columns("EntityCurrent")
            Me.columnEntityPast = MyBase.Columns("EntityPast")
            Me.columnTotalConsolidatedCurrent = MyBase.Columns("TotalConsolidatedCurrent")
            Me.columnTotalConsolidatedPast = MyBase.Columns("TotalConsolidatedPast")
            Me.columnTotalEntityCurrent = MyBase.Columns("TotalEntityCurrent")
            Me.columnTotalEntityPast = MyBase.Columns("TotalEntityPast")
            Me.columnTotalTitle = MyBase.Columns("TotalTitle")
            Me.columnProfitBeforeTaxTitle = MyBase.Columns("ProfitBeforeTaxTitle")
            Me.columnProfitBeforeTaxConsolidatedCurrent = MyBase.Columns("ProfitBeforeTaxConsolidatedCurrent")
            Me.columnProfitBeforeTaxConsolidatedPast = MyBase.Columns("ProfitBeforeTaxConsolidatedPast")
            Me.columnProfitBeforeTaxEntityCurrent = MyBase.Columns("ProfitBeforeTaxEntityCurrent")
            Me.columnProfitBeforeTaxEntityPast = MyBase.Columns("ProfitBeforeTaxEntityPast")
            Me.columnProfitAfterTaxTitle = MyBase.Columns("ProfitAfterTaxTitle")
            Me.columnProfitAfterTaxConsolidatedCurrent = MyBase.Columns("ProfitAfterTaxConsolidatedCurrent")
            Me.columnProfitAfterTaxConsolidatedPast = MyBase.Columns("ProfitAfterTaxConsolidatedPast")
            Me.columnProfitAfterTaxEntityCurrent = MyBase.Columns("ProfitAfterTaxEntityCurrent")
            Me.columnProfitAfterTaxEntityPast = MyBase.Columns("ProfitAfterTaxEntityPast")
            Me.columnProvisionForTaxEntityCurrent = MyBase.Columns("ProvisionForTaxEntityCurrent")
            Me.columnProvisionForTaxEntityPast = MyBase.Columns("ProvisionForTaxEntityPast")
            Me.columnProvisionForTaxConsolidatedCurrent = MyBase.Columns("ProvisionForTaxConsolidatedCurrent")
            Me.columnProvisionForTaxConsolidatedPast = MyBase.Columns("ProvisionForTaxConsolidatedPast")
            Me.columnProvisionForTaxTitle = MyBase.Columns("ProvisionForTaxTitle")
            Me.columnTaxPaidEntityCurrent = MyBase.Columns("TaxPaidEntityCurrent")
            Me.columnTaxPaidEntityPast = MyBase.Columns("TaxPaidEntityPast")
            Me.columnTaxPaidConsolidatedCurrent = MyBase.Columns("TaxPaidConsolidatedCurrent")
            Me.columnTaxPaidConsolidatedPast = MyBase.Columns("TaxPaidConsolidatedPast")
            Me.columnTaxPaidTitle = MyBase.Columns("TaxPaidTitle")
            Me.columnTaxRebatesEntityCurrent = MyBase.Columns("TaxRebatesEntityCurrent")
            Me.columnTaxRebatesEntityPast = MyBase.Columns("TaxRebatesEntityPast")
            Me.columnTaxRebatesConsolidatedCurrent = MyBase.Columns("TaxRebatesConsolidatedCurrent")
            Me.columnTaxRebatesConsolidatedPast = MyBase.Columns("TaxRebatesConsolidatedPast")
            Me.columnTaxRebateTitle = MyBase.Columns("TaxRebateTitle")
            Me.columnTaxDeferredEntityCurrent = MyBase.Columns("TaxDeferredEntityCurrent")
            Me.columnTaxDeferredEntityPast = MyBase.Columns("TaxDeferredEntityPast")
            Me.columnTaxDeferredConsolidatedCurrent = MyBase.Columns("TaxDeferredConsolidatedCurrent")
            Me.columnTaxDeferredConsolidatedPast = MyBase.Columns("TaxDeferredConsolidatedPast")
            Me.columnForeignTaxCreditEntityPast = MyBase.Columns("ForeignTaxCreditEntityPast")
            Me.columnForeignTaxCreditEntityCurrent = MyBase.Columns("ForeignTaxCreditEntityCurrent")
            Me.columnForeignTaxCreditConsolidatedCurrent = MyBase.Columns("ForeignTaxCreditConsolidatedCurrent")
            Me.columnForeignTaxCreditConsolidatedPast = MyBase.Columns("ForeignTaxCreditConsolidatedPast")
            Me.columnForeignTaxCreditTitle = MyBase.Columns("ForeignTaxCreditTitle")
            Me.columnImputationTaxCreditEntityCurrent = MyBase.Columns("ImputationTaxCreditEntityCurrent")
            Me.columnImputationTaxCreditEntityPast = MyBase.Columns("ImputationTaxCreditEntityPast")
            Me.columnImputationTaxCreditConsolidatedCurrent = MyBase.Columns("ImputationTaxCreditConsolidatedCurrent")
            Me.columnImputationTaxCreditConsolidatedPast = MyBase.Columns("ImputationTaxCreditConsolidatedPast")
            Me.columnImputationTaxCreditTitle = MyBase.Columns("ImputationTaxCreditTitle")
            Me.columnForeignTaxRebateEntityCurrent = MyBase.Columns("ForeignTaxRebateEntityCurrent")
            Me.columnForeignTaxRebateEntityPast = MyBase.Columns("ForeignTaxRebateEntityPast")
            Me.columnForeignTaxRebateConsolidatedCurrent = MyBase.Columns("ForeignTaxRebateConsolidatedCurrent")
            Me.columnForeignTaxRebateConsolidatedPast = MyBase.Columns("ForeignTaxRebateConsolidatedPast")
            Me.columnForeignTaxRabateTitle = MyBase.Columns("ForeignTaxRabateTitle")
            Me.columnOtherTaxRebateEntityPast = MyBase.Columns("OtherTaxRebateEntityPast")
            Me.columnOtherTaxRebateEntityCurrent = MyBase.Columns("OtherTaxRebateEntityCurrent")
            Me.columnOtherTaxRebateConsolidatedCurrent = MyBase.Columns("OtherTaxRebateConsolidatedCurrent")
            Me.columnOtherTaxRebateConsolidatedPast = MyBase.Columns("OtherTaxRebateConsolidatedPast")
            Me.columnOtherTaxRebateTitle = MyBase.Columns("OtherTaxRebateTitle")
            Me.columnTaxDeferredTitle = MyBase.Columns("TaxDeferredTitle")
            Me.columnTotalTaxPayableConsolidatedCurrent = MyBase.Columns("TotalTaxPayableConsolidatedCurrent")
            Me.columnTotaltaxPayableConsolidatedPast = MyBase.Columns("TotalTaxPayableConsolidatedPast")
            Me.columnTotalTaxPayableEntityPast = MyBase.Columns("TotalTaxPayableEntityPast")
            Me.columnTotaltaxPayableTitle = MyBase.Columns("TotaltaxPayableTitle")
            Me.columnTotalTaxPayableEntityCurrent = MyBase.Columns("TotalTaxPayableEntityCurrent")
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCategory = New System.Data.DataColumn("Category", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCategory)
            Me.columnTitle = New System.Data.DataColumn("Title", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTitle)
            Me.columnNotes = New System.Data.DataColumn("Notes", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNotes)
            Me.columnConsolidatedCurrent = New System.Data.DataColumn("ConsolidatedCurrent", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConsolidatedCurrent)
            Me.columnConsolidatedPast = New System.Data.DataColumn("ConsolidatedPast", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConsolidatedPast)
            Me.columnEntityCurrent = New System.Data.DataColumn("EntityCurrent", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEntityCurrent)
            Me.columnEntityPast = New System.Data.DataColumn("EntityPast", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEntityPast)
            Me.columnTotalConsolidatedCurrent = New System.Data.DataColumn("TotalConsolidatedCurrent", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalConsolidatedCurrent)
            Me.columnTotalConsolidatedPast = New System.Data.DataColumn("TotalConsolidatedPast", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalConsolidatedPast)
            Me.columnTotalEntityCurrent = New System.Data.DataColumn("TotalEntityCurrent", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalEntityCurrent)
            Me.columnTotalEntityPast = New System.Data.DataColumn("TotalEntityPast", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalEntityPast)
            Me.columnTotalTitle = New System.Data.DataColumn("TotalTitle", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalTitle)
            Me.columnProfitBeforeTaxTitle = New System.Data.DataColumn("ProfitBeforeTaxTitle", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProfitBeforeTaxTitle)
            Me.columnProfitBeforeTaxConsolidatedCurrent = New System.Data.DataColumn("ProfitBeforeTaxConsolidatedCurrent", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProfitBeforeTaxConsolidatedCurrent)
            Me.columnProfitBeforeTaxConsolidatedPast = New System.Data.DataColumn("ProfitBeforeTaxConsolidatedPast", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProfitBeforeTaxConsolidatedPast)
            Me.columnProfitBeforeTaxEntityCurrent = New System.Data.DataColumn("ProfitBeforeTaxEntityCurrent", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProfitBeforeTaxEntityCurrent)
            Me.columnProfitBeforeTaxEntityPast = New System.Data.DataColumn("ProfitBeforeTaxEntityPast", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProfitBeforeTaxEntityPast)
            Me.columnProfitAfterTaxTitle = New System.Data.DataColumn("ProfitAfterTaxTitle", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProfitAfterTaxTitle)
            Me.columnProfitAfterTaxConsolidatedCurrent = New System.Data.DataColumn("ProfitAfterTaxConsolidatedCurrent", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProfitAfterTaxConsolidatedCurrent)
            Me.columnProfitAfterTaxConsolidatedPast = New System.Data.DataColumn("ProfitAfterTaxConsolidatedPast", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProfitAfterTaxConsolidatedPast)
            Me.columnProfitAfterTaxEntityCurrent = New System.Data.DataColumn("ProfitAfterTaxEntityCurrent", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProfitAfterTaxEntityCurrent)
            Me.columnProfitAfterTaxEntityPast = New System.Data.DataColumn("ProfitAfterTaxEntityPast", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProfitAfterTaxEntityPast)
            Me.columnProvisionForTaxEntityCurrent = New System.Data.DataColumn("ProvisionForTaxEntityCurrent", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProvisionForTaxEntityCurrent)
            Me.columnProvisionForTaxEntityPast = New System.Data.DataColumn("ProvisionForTaxEntityPast", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProvisionForTaxEntityPast)
            Me.columnProvisionForTaxConsolidatedCurrent = New System.Data.DataColumn("ProvisionForTaxConsolidatedCurrent", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProvisionForTaxConsolidatedCurrent)
            Me.columnProvisionForTaxConsolidatedPast = New System.Data.DataColumn("ProvisionForTaxConsolidatedPast", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProvisionForTaxConsolidatedPast)
            Me.columnProvisionForTaxTitle = New System.Data.DataColumn("ProvisionForTaxTitle", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProvisionForTaxTitle)
            Me.columnTaxPaidEntityCurrent = New System.Data.DataColumn("TaxPaidEntityCurrent", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTaxPaidEntityCurrent)
            Me.columnTaxPaidEntityPast = New System.Data.DataColumn("TaxPaidEntityPast", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTaxPaidEntityPast)
            Me.columnTaxPaidConsolidatedCurrent = New System.Data.DataColumn("TaxPaidConsolidatedCurrent", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTaxPaidConsolidatedCurrent)
            Me.columnTaxPaidConsolidatedPast = New System.Data.DataColumn("TaxPaidConsolidatedPast", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTaxPaidConsolidatedPast)
            Me.columnTaxPaidTitle = New System.Data.DataColumn("TaxPaidTitle", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTaxPaidTitle)
            Me.columnTaxRebatesEntityCurrent = New System.Data.DataColumn("TaxRebatesEntityCurrent", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTaxRebatesEntityCurrent)
            Me.columnTaxRebatesEntityPast = New System.Data.DataColumn("TaxRebatesEntityPast", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTaxRebatesEntityPast)
            Me.columnTaxRebatesConsolidatedCurrent = New System.Data.DataColumn("TaxRebatesConsolidatedCurrent", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTaxRebatesConsolidatedCurrent)
            Me.columnTaxRebatesConsolidatedPast = New System.Data.DataColumn("TaxRebatesConsolidatedPast", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTaxRebatesConsolidatedPast)
            Me.columnTaxRebateTitle = New System.Data.DataColumn("TaxRebateTitle", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTaxRebateTitle)
            Me.columnTaxDeferredEntityCurrent = New System.Data.DataColumn("TaxDeferredEntityCurrent", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTaxDeferredEntityCurrent)
            Me.columnTaxDeferredEntityPast = New System.Data.DataColumn("TaxDeferredEntityPast", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTaxDeferredEntityPast)
            Me.columnTaxDeferredConsolidatedCurrent = New System.Data.DataColumn("TaxDeferredConsolidatedCurrent", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTaxDeferredConsolidatedCurrent)
            Me.columnTaxDeferredConsolidatedPast = New System.Data.DataColumn("TaxDeferredConsolidatedPast", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTaxDeferredConsolidatedPast)
            Me.columnForeignTaxCreditEntityPast = New System.Data.DataColumn("ForeignTaxCreditEntityPast", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnForeignTaxCreditEntityPast)
            Me.columnForeignTaxCreditEntityCurrent = New System.Data.DataColumn("ForeignTaxCreditEntityCurrent", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnForeignTaxCreditEntityCurrent)
            Me.columnForeignTaxCreditConsolidatedCurrent = New System.Data.DataColumn("ForeignTaxCreditConsolidatedCurrent", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnForeignTaxCreditConsolidatedCurrent)
            Me.columnForeignTaxCreditConsolidatedPast = New System.Data.DataColumn("ForeignTaxCreditConsolidatedPast", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnForeignTaxCreditConsolidatedPast)
            Me.columnForeignTaxCreditTitle = New System.Data.DataColumn("ForeignTaxCreditTitle", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnForeignTaxCreditTitle)
            Me.columnImputationTaxCreditEntityCurrent = New System.Data.DataColumn("ImputationTaxCreditEntityCurrent", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImputationTaxCreditEntityCurrent)
            Me.columnImputationTaxCreditEntityPast = New System.Data.DataColumn("ImputationTaxCreditEntityPast", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImputationTaxCreditEntityPast)
            Me.columnImputationTaxCreditConsolidatedCurrent = New System.Data.DataColumn("ImputationTaxCreditConsolidatedCurrent", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImputationTaxCreditConsolidatedCurrent)
            Me.columnImputationTaxCreditConsolidatedPast = New System.Data.DataColumn("ImputationTaxCreditConsolidatedPast", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImputationTaxCreditConsolidatedPast)
            Me.columnImputationTaxCreditTitle = New System.Data.DataColumn("ImputationTaxCreditTitle", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImputationTaxCreditTitle)
            Me.columnForeignTaxRebateEntityCurrent = New System.Data.DataColumn("ForeignTaxRebateEntityCurrent", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnForeignTaxRebateEntityCurrent)
            Me.columnForeignTaxRebateEntityPast = New System.Data.DataColumn("ForeignTaxRebateEntityPast", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnForeignTaxRebateEntityPast)
            Me.columnForeignTaxRebateConsolidatedCurrent = New System.Data.DataColumn("ForeignTaxRebateConsolidatedCurrent", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnForeignTaxRebateConsolidatedCurrent)
            Me.columnForeignTaxRebateConsolidatedPast = New System.Data.DataColumn("ForeignTaxRebateConsolidatedPast", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnForeignTaxRebateConsolidatedPast)
            Me.columnForeignTaxRabateTitle = New System.Data.DataColumn("ForeignTaxRabateTitle", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnForeignTaxRabateTitle)
            Me.columnOtherTaxRebateEntityPast = New System.Data.DataColumn("OtherTaxRebateEntityPast", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOtherTaxRebateEntityPast)
            Me.columnOtherTaxRebateEntityCurrent = New System.Data.DataColumn("OtherTaxRebateEntityCurrent", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOtherTaxRebateEntityCurrent)
            Me.columnOtherTaxRebateConsolidatedCurrent = New System.Data.DataColumn("OtherTaxRebateConsolidatedCurrent", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOtherTaxRebateConsolidatedCurrent)
            Me.columnOtherTaxRebateConsolidatedPast = New System.Data.DataColumn("OtherTaxRebateConsolidatedPast", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOtherTaxRebateConsolidatedPast)
            Me.columnOtherTaxRebateTitle = New System.Data.DataColumn("OtherTaxRebateTitle", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOtherTaxRebateTitle)
            Me.columnTaxDeferredTitle = New System.Data.DataColumn("TaxDeferredTitle", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTaxDeferredTitle)
            Me.columnTotalTaxPayableConsolidatedCurrent = New System.Data.DataColumn("TotalTaxPayableConsolidatedCurrent", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalTaxPayableConsolidatedCurrent)
            Me.columnTotaltaxPayableConsolidatedPast = New System.Data.DataColumn("TotalTaxPayableConsolidatedPast", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.columnTotaltaxPayableConsolidatedPast.ExtendedProperties.Add("Generator_ColumnPropNameInRow", "TotaltaxPayableConsolidatedPast")
            Me.columnTotaltaxPayableConsolidatedPast.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "TotaltaxPayableConsolidatedPastColumn")
            Me.columnTotaltaxPayableConsolidatedPast.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnTotaltaxPayableConsolidatedPast")
            Me.columnTotaltaxPayableConsolidatedPast.ExtendedProperties.Add("Generator_UserColumnName", "TotalTaxPayableConsolidatedPast")
            MyBase.Columns.Add(Me.columnTotaltaxPayableConsolidatedPast)
            Me.columnTotalTaxPayableEntityPast = New System.Data.DataColumn("TotalTaxPayableEntityPast", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalTaxPayableEntityPast)
            Me.columnTotaltaxPayableTitle = New System.Data.DataColumn("TotaltaxPayableTitle", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotaltaxPayableTitle)
            Me.columnTotalTaxPayableEntityCurrent = New System.Data.DataColumn("TotalTaxPayableEntityCurrent", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalTaxPayableEntityCurrent)
            Me.ExtendedProperties.Add("Generator_TablePropName", "_ProfitAndLoss")
            Me.ExtendedProperties.Add("Generator_UserTableName", "ProfitAndLoss")
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewProfitAndLossRow() As ProfitAndLossRow
            Return CType(Me.NewRow,ProfitAndLossRow)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New ProfitAndLossRow(builder)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ProfitAndLossRow)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ProfitAndLossRowChanged(Me, New ProfitAndLossRowChangeEvent(CType(e.Row,ProfitAndLossRow), e.Action))
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ProfitAndLossRowChanging(Me, New ProfitAndLossRowChangeEvent(CType(e.Row,ProfitAndLossRow), e.Action))
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ProfitAndLossRowDeleted(Me, New ProfitAndLossRowChangeEvent(CType(e.Row,ProfitAndLossRow), e.Action))
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ProfitAndLossRowDeleting(Me, New ProfitAndLossRowChangeEvent(CType(e.Row,ProfitAndLossRow), e.Action))
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveProfitAndLossRow(ByVal row As ProfitAndLossRow)
            Me.Rows.Remove(row)
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
            Dim ds As ProfitAndLoss = New ProfitAndLoss()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "ProfitAndLossDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ProfitAndLossRow
        Inherits System.Data.DataRow
        
        Private tableProfitAndLoss As ProfitAndLossDataTable
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableProfitAndLoss = CType(Me.Table,ProfitAndLossDataTable)
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Category() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.CategoryColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Category' in table 'ProfitAndLoss' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.CategoryColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Title() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.TitleColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Title' in table 'ProfitAndLoss' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.TitleColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Notes() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.NotesColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Notes' in table 'ProfitAndLoss' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.NotesColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ConsolidatedCurrent() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.ConsolidatedCurrentColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ConsolidatedCurrent' in table 'ProfitAndLoss' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.ConsolidatedCurrentColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ConsolidatedPast() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.ConsolidatedPastColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ConsolidatedPast' in table 'ProfitAndLoss' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.ConsolidatedPastColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EntityCurrent() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.EntityCurrentColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'EntityCurrent' in table 'ProfitAndLoss' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.EntityCurrentColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EntityPast() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.EntityPastColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'EntityPast' in table 'ProfitAndLoss' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.EntityPastColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotalConsolidatedCurrent() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.TotalConsolidatedCurrentColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'TotalConsolidatedCurrent' in table 'ProfitAndLoss' is DB"& _
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.TotalConsolidatedCurrentColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotalConsolidatedPast() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.TotalConsolidatedPastColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'TotalConsolidatedPast' in table 'ProfitAndLoss' is DBNull"& _
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.TotalConsolidatedPastColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotalEntityCurrent() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.TotalEntityCurrentColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'TotalEntityCurrent' in table 'ProfitAndLoss' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.TotalEntityCurrentColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotalEntityPast() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.TotalEntityPastColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'TotalEntityPast' in table 'ProfitAndLoss' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.TotalEntityPastColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotalTitle() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.TotalTitleColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'TotalTitle' in table 'ProfitAndLoss' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.TotalTitleColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProfitBeforeTaxTitle() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.ProfitBeforeTaxTitleColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ProfitBeforeTaxTitle' in table 'ProfitAndLoss' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.ProfitBeforeTaxTitleColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProfitBeforeTaxConsolidatedCurrent() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.ProfitBeforeTaxConsolidatedCurrentColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ProfitBeforeTaxConsolidatedCurrent' in table 'ProfitAndLoss'"& _
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.ProfitBeforeTaxConsolidatedCurrentColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProfitBeforeTaxConsolidatedPast() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.ProfitBeforeTaxConsolidatedPastColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ProfitBeforeTaxConsolidatedPast' in table 'ProfitAndLoss' i"& _
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.ProfitBeforeTaxConsolidatedPastColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProfitBeforeTaxEntityCurrent() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.ProfitBeforeTaxEntityCurrentColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ProfitBeforeTaxEntityCurrent' in table 'ProfitAndLoss' is DB"& _
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.ProfitBeforeTaxEntityCurrentColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProfitBeforeTaxEntityPast() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.ProfitBeforeTaxEntityPastColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ProfitBeforeTaxEntityPast' in table 'ProfitAndLoss' is DBNu"& _
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.ProfitBeforeTaxEntityPastColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProfitAfterTaxTitle() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.ProfitAfterTaxTitleColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ProfitAfterTaxTitle' in table 'ProfitAndLoss' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.ProfitAfterTaxTitleColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProfitAfterTaxConsolidatedCurrent() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.ProfitAfterTaxConsolidatedCurrentColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ProfitAfterTaxConsolidatedCurrent' in table 'ProfitAndLoss' i"& _
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.ProfitAfterTaxConsolidatedCurrentColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProfitAfterTaxConsolidatedPast() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.ProfitAfterTaxConsolidatedPastColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ProfitAfterTaxConsolidatedPast' in table 'ProfitAndLoss' is D"& _
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.ProfitAfterTaxConsolidatedPastColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProfitAfterTaxEntityCurrent() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.ProfitAfterTaxEntityCurrentColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ProfitAfterTaxEntityCurrent' in table 'ProfitAndLoss' is DBN"& _
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.ProfitAfterTaxEntityCurrentColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProfitAfterTaxEntityPast() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.ProfitAfterTaxEntityPastColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ProfitAfterTaxEntityPast' in table 'ProfitAndLoss' is DBNull"& _
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.ProfitAfterTaxEntityPastColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProvisionForTaxEntityCurrent() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.ProvisionForTaxEntityCurrentColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ProvisionForTaxEntityCurrent' in table 'ProfitAndLoss' is DB"& _
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.ProvisionForTaxEntityCurrentColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProvisionForTaxEntityPast() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.ProvisionForTaxEntityPastColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ProvisionForTaxEntityPast' in table 'ProfitAndLoss' is DBNu"& _
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.ProvisionForTaxEntityPastColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProvisionForTaxConsolidatedCurrent() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.ProvisionForTaxConsolidatedCurrentColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ProvisionForTaxConsolidatedCurrent' in table 'ProfitAndLoss'"& _
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.ProvisionForTaxConsolidatedCurrentColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProvisionForTaxConsolidatedPast() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.ProvisionForTaxConsolidatedPastColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ProvisionForTaxConsolidatedPast' in table 'ProfitAndLoss' is "& _
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.ProvisionForTaxConsolidatedPastColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProvisionForTaxTitle() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.ProvisionForTaxTitleColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ProvisionForTaxTitle' in table 'ProfitAndLoss' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.ProvisionForTaxTitleColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TaxPaidEntityCurrent() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.TaxPaidEntityCurrentColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'TaxPaidEntityCurrent' in table 'ProfitAndLoss' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.TaxPaidEntityCurrentColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TaxPaidEntityPast() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.TaxPaidEntityPastColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'TaxPaidEntityPast' in table 'ProfitAndLoss' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.TaxPaidEntityPastColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TaxPaidConsolidatedCurrent() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.TaxPaidConsolidatedCurrentColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'TaxPaidConsolidatedCurrent' in table 'ProfitAndLoss' is DBNu"& _
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.TaxPaidConsolidatedCurrentColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TaxPaidConsolidatedPast() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.TaxPaidConsolidatedPastColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'TaxPaidConsolidatedPast' in table 'ProfitAndLoss' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.TaxPaidConsolidatedPastColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TaxPaidTitle() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.TaxPaidTitleColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'TaxPaidTitle' in table 'ProfitAndLoss' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.TaxPaidTitleColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TaxRebatesEntityCurrent() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.TaxRebatesEntityCurrentColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'TaxRebatesEntityCurrent' in table 'ProfitAndLoss' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.TaxRebatesEntityCurrentColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TaxRebatesEntityPast() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.TaxRebatesEntityPastColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'TaxRebatesEntityPast' in table 'ProfitAndLoss' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.TaxRebatesEntityPastColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TaxRebatesConsolidatedCurrent() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.TaxRebatesConsolidatedCurrentColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'TaxRebatesConsolidatedCurrent' in table 'ProfitAndLoss' is DB"& _
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.TaxRebatesConsolidatedCurrentColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TaxRebatesConsolidatedPast() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.TaxRebatesConsolidatedPastColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'TaxRebatesConsolidatedPast' in table 'ProfitAndLoss' is DBNu"& _
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.TaxRebatesConsolidatedPastColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TaxRebateTitle() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.TaxRebateTitleColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'TaxRebateTitle' in table 'ProfitAndLoss' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.TaxRebateTitleColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TaxDeferredEntityCurrent() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.TaxDeferredEntityCurrentColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'TaxDeferredEntityCurrent' in table 'ProfitAndLoss' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.TaxDeferredEntityCurrentColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TaxDeferredEntityPast() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.TaxDeferredEntityPastColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'TaxDeferredEntityPast' in table 'ProfitAndLoss' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.TaxDeferredEntityPastColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TaxDeferredConsolidatedCurrent() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.TaxDeferredConsolidatedCurrentColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'TaxDeferredConsolidatedCurrent' in table 'ProfitAndLoss' is "& _
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.TaxDeferredConsolidatedCurrentColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TaxDeferredConsolidatedPast() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.TaxDeferredConsolidatedPastColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'TaxDeferredConsolidatedPast' in table 'ProfitAndLoss' is DBNu"& _
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.TaxDeferredConsolidatedPastColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ForeignTaxCreditEntityPast() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.ForeignTaxCreditEntityPastColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ForeignTaxCreditEntityPast' in table 'ProfitAndLoss' is DBNu"& _
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.ForeignTaxCreditEntityPastColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ForeignTaxCreditEntityCurrent() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.ForeignTaxCreditEntityCurrentColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ForeignTaxCreditEntityCurrent' in table 'ProfitAndLoss' is DB"& _
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.ForeignTaxCreditEntityCurrentColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ForeignTaxCreditConsolidatedCurrent() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.ForeignTaxCreditConsolidatedCurrentColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ForeignTaxCreditConsolidatedCurrent' in table 'ProfitAndLoss' "& _
                            "is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.ForeignTaxCreditConsolidatedCurrentColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ForeignTaxCreditConsolidatedPast() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.ForeignTaxCreditConsolidatedPastColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ForeignTaxCreditConsolidatedPast' in table 'ProfitAndLoss' is "& _
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.ForeignTaxCreditConsolidatedPastColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ForeignTaxCreditTitle() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.ForeignTaxCreditTitleColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ForeignTaxCreditTitle' in table 'ProfitAndLoss' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.ForeignTaxCreditTitleColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImputationTaxCreditEntityCurrent() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.ImputationTaxCreditEntityCurrentColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ImputationTaxCreditEntityCurrent' in table 'ProfitAndLoss' is"& _
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.ImputationTaxCreditEntityCurrentColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImputationTaxCreditEntityPast() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.ImputationTaxCreditEntityPastColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ImputationTaxCreditEntityPast' in table 'ProfitAndLoss' is DBN"& _
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.ImputationTaxCreditEntityPastColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImputationTaxCreditConsolidatedCurrent() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.ImputationTaxCreditConsolidatedCurrentColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ImputationTaxCreditConsolidatedCurrent' in table 'ProfitAndLoss"& _
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.ImputationTaxCreditConsolidatedCurrentColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImputationTaxCreditConsolidatedPast() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.ImputationTaxCreditConsolidatedPastColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ImputationTaxCreditConsolidatedPast' in table 'ProfitAndLoss' i"& _
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.ImputationTaxCreditConsolidatedPastColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImputationTaxCreditTitle() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.ImputationTaxCreditTitleColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ImputationTaxCreditTitle' in table 'ProfitAndLoss' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.ImputationTaxCreditTitleColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ForeignTaxRebateEntityCurrent() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.ForeignTaxRebateEntityCurrentColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ForeignTaxRebateEntityCurrent' in table 'ProfitAndLoss' is DBN"& _
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.ForeignTaxRebateEntityCurrentColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ForeignTaxRebateEntityPast() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.ForeignTaxRebateEntityPastColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ForeignTaxRebateEntityPast' in table 'ProfitAndLoss' is DBNul"& _
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.ForeignTaxRebateEntityPastColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ForeignTaxRebateConsolidatedCurrent() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.ForeignTaxRebateConsolidatedCurrentColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ForeignTaxRebateConsolidatedCurrent' in table 'ProfitAndLoss' "& _
                            "is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.ForeignTaxRebateConsolidatedCurrentColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ForeignTaxRebateConsolidatedPast() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.ForeignTaxRebateConsolidatedPastColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ForeignTaxRebateConsolidatedPast' in table 'ProfitAndLoss' is "& _
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.ForeignTaxRebateConsolidatedPastColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ForeignTaxRabateTitle() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.ForeignTaxRabateTitleColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'ForeignTaxRabateTitle' in table 'ProfitAndLoss' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.ForeignTaxRabateTitleColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OtherTaxRebateEntityPast() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.OtherTaxRebateEntityPastColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'OtherTaxRebateEntityPast' in table 'ProfitAndLoss' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.OtherTaxRebateEntityPastColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OtherTaxRebateEntityCurrent() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.OtherTaxRebateEntityCurrentColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'OtherTaxRebateEntityCurrent' in table 'ProfitAndLoss' is DBNul"& _
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.OtherTaxRebateEntityCurrentColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OtherTaxRebateConsolidatedCurrent() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.OtherTaxRebateConsolidatedCurrentColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'OtherTaxRebateConsolidatedCurrent' in table 'ProfitAndLoss' is "& _
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.OtherTaxRebateConsolidatedCurrentColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OtherTaxRebateConsolidatedPast() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.OtherTaxRebateConsolidatedPastColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'OtherTaxRebateConsolidatedPast' in table 'ProfitAndLoss' is DBN"& _
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.OtherTaxRebateConsolidatedPastColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OtherTaxRebateTitle() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.OtherTaxRebateTitleColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'OtherTaxRebateTitle' in table 'ProfitAndLoss' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.OtherTaxRebateTitleColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TaxDeferredTitle() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.TaxDeferredTitleColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'TaxDeferredTitle' in table 'ProfitAndLoss' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.TaxDeferredTitleColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotalTaxPayableConsolidatedCurrent() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.TotalTaxPayableConsolidatedCurrentColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'TotalTaxPayableConsolidatedCurrent' in table 'ProfitAndLoss' "& _
                            "is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.TotalTaxPayableConsolidatedCurrentColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotaltaxPayableConsolidatedPast() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.TotaltaxPayableConsolidatedPastColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'TotalTaxPayableConsolidatedPast' in table 'ProfitAndLoss' is "& _
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.TotaltaxPayableConsolidatedPastColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotalTaxPayableEntityPast() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.TotalTaxPayableEntityPastColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'TotalTaxPayableEntityPast' in table 'ProfitAndLoss' is DBNull."& _
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.TotalTaxPayableEntityPastColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotaltaxPayableTitle() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.TotaltaxPayableTitleColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'TotaltaxPayableTitle' in table 'ProfitAndLoss' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.TotaltaxPayableTitleColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotalTaxPayableEntityCurrent() As String
            Get
                Try 
                    Return CType(Me(Me.tableProfitAndLoss.TotalTaxPayableEntityCurrentColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'TotalTaxPayableEntityCurrent' in table 'ProfitAndLoss' is DBN"& _
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProfitAndLoss.TotalTaxPayableEntityCurrentColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCategoryNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.CategoryColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCategoryNull()
            Me(Me.tableProfitAndLoss.CategoryColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTitleNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.TitleColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTitleNull()
            Me(Me.tableProfitAndLoss.TitleColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNotesNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.NotesColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNotesNull()
            Me(Me.tableProfitAndLoss.NotesColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsConsolidatedCurrentNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.ConsolidatedCurrentColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetConsolidatedCurrentNull()
            Me(Me.tableProfitAndLoss.ConsolidatedCurrentColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsConsolidatedPastNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.ConsolidatedPastColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetConsolidatedPastNull()
            Me(Me.tableProfitAndLoss.ConsolidatedPastColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEntityCurrentNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.EntityCurrentColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEntityCurrentNull()
            Me(Me.tableProfitAndLoss.EntityCurrentColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEntityPastNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.EntityPastColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEntityPastNull()
            Me(Me.tableProfitAndLoss.EntityPastColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalConsolidatedCurrentNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.TotalConsolidatedCurrentColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalConsolidatedCurrentNull()
            Me(Me.tableProfitAndLoss.TotalConsolidatedCurrentColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalConsolidatedPastNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.TotalConsolidatedPastColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalConsolidatedPastNull()
            Me(Me.tableProfitAndLoss.TotalConsolidatedPastColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalEntityCurrentNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.TotalEntityCurrentColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalEntityCurrentNull()
            Me(Me.tableProfitAndLoss.TotalEntityCurrentColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalEntityPastNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.TotalEntityPastColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalEntityPastNull()
            Me(Me.tableProfitAndLoss.TotalEntityPastColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalTitleNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.TotalTitleColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalTitleNull()
            Me(Me.tableProfitAndLoss.TotalTitleColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProfitBeforeTaxTitleNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.ProfitBeforeTaxTitleColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProfitBeforeTaxTitleNull()
            Me(Me.tableProfitAndLoss.ProfitBeforeTaxTitleColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProfitBeforeTaxConsolidatedCurrentNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.ProfitBeforeTaxConsolidatedCurrentColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProfitBeforeTaxConsolidatedCurrentNull()
            Me(Me.tableProfitAndLoss.ProfitBeforeTaxConsolidatedCurrentColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProfitBeforeTaxConsolidatedPastNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.ProfitBeforeTaxConsolidatedPastColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProfitBeforeTaxConsolidatedPastNull()
            Me(Me.tableProfitAndLoss.ProfitBeforeTaxConsolidatedPastColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProfitBeforeTaxEntityCurrentNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.ProfitBeforeTaxEntityCurrentColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProfitBeforeTaxEntityCurrentNull()
            Me(Me.tableProfitAndLoss.ProfitBeforeTaxEntityCurrentColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProfitBeforeTaxEntityPastNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.ProfitBeforeTaxEntityPastColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProfitBeforeTaxEntityPastNull()
            Me(Me.tableProfitAndLoss.ProfitBeforeTaxEntityPastColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProfitAfterTaxTitleNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.ProfitAfterTaxTitleColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProfitAfterTaxTitleNull()
            Me(Me.tableProfitAndLoss.ProfitAfterTaxTitleColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProfitAfterTaxConsolidatedCurrentNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.ProfitAfterTaxConsolidatedCurrentColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProfitAfterTaxConsolidatedCurrentNull()
            Me(Me.tableProfitAndLoss.ProfitAfterTaxConsolidatedCurrentColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProfitAfterTaxConsolidatedPastNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.ProfitAfterTaxConsolidatedPastColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProfitAfterTaxConsolidatedPastNull()
            Me(Me.tableProfitAndLoss.ProfitAfterTaxConsolidatedPastColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProfitAfterTaxEntityCurrentNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.ProfitAfterTaxEntityCurrentColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProfitAfterTaxEntityCurrentNull()
            Me(Me.tableProfitAndLoss.ProfitAfterTaxEntityCurrentColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProfitAfterTaxEntityPastNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.ProfitAfterTaxEntityPastColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProfitAfterTaxEntityPastNull()
            Me(Me.tableProfitAndLoss.ProfitAfterTaxEntityPastColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProvisionForTaxEntityCurrentNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.ProvisionForTaxEntityCurrentColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProvisionForTaxEntityCurrentNull()
            Me(Me.tableProfitAndLoss.ProvisionForTaxEntityCurrentColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProvisionForTaxEntityPastNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.ProvisionForTaxEntityPastColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProvisionForTaxEntityPastNull()
            Me(Me.tableProfitAndLoss.ProvisionForTaxEntityPastColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProvisionForTaxConsolidatedCurrentNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.ProvisionForTaxConsolidatedCurrentColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProvisionForTaxConsolidatedCurrentNull()
            Me(Me.tableProfitAndLoss.ProvisionForTaxConsolidatedCurrentColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProvisionForTaxConsolidatedPastNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.ProvisionForTaxConsolidatedPastColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProvisionForTaxConsolidatedPastNull()
            Me(Me.tableProfitAndLoss.ProvisionForTaxConsolidatedPastColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProvisionForTaxTitleNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.ProvisionForTaxTitleColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProvisionForTaxTitleNull()
            Me(Me.tableProfitAndLoss.ProvisionForTaxTitleColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTaxPaidEntityCurrentNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.TaxPaidEntityCurrentColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTaxPaidEntityCurrentNull()
            Me(Me.tableProfitAndLoss.TaxPaidEntityCurrentColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTaxPaidEntityPastNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.TaxPaidEntityPastColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTaxPaidEntityPastNull()
            Me(Me.tableProfitAndLoss.TaxPaidEntityPastColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTaxPaidConsolidatedCurrentNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.TaxPaidConsolidatedCurrentColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTaxPaidConsolidatedCurrentNull()
            Me(Me.tableProfitAndLoss.TaxPaidConsolidatedCurrentColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTaxPaidConsolidatedPastNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.TaxPaidConsolidatedPastColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTaxPaidConsolidatedPastNull()
            Me(Me.tableProfitAndLoss.TaxPaidConsolidatedPastColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTaxPaidTitleNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.TaxPaidTitleColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTaxPaidTitleNull()
            Me(Me.tableProfitAndLoss.TaxPaidTitleColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTaxRebatesEntityCurrentNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.TaxRebatesEntityCurrentColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTaxRebatesEntityCurrentNull()
            Me(Me.tableProfitAndLoss.TaxRebatesEntityCurrentColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTaxRebatesEntityPastNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.TaxRebatesEntityPastColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTaxRebatesEntityPastNull()
            Me(Me.tableProfitAndLoss.TaxRebatesEntityPastColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTaxRebatesConsolidatedCurrentNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.TaxRebatesConsolidatedCurrentColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTaxRebatesConsolidatedCurrentNull()
            Me(Me.tableProfitAndLoss.TaxRebatesConsolidatedCurrentColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTaxRebatesConsolidatedPastNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.TaxRebatesConsolidatedPastColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTaxRebatesConsolidatedPastNull()
            Me(Me.tableProfitAndLoss.TaxRebatesConsolidatedPastColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTaxRebateTitleNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.TaxRebateTitleColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTaxRebateTitleNull()
            Me(Me.tableProfitAndLoss.TaxRebateTitleColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTaxDeferredEntityCurrentNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.TaxDeferredEntityCurrentColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTaxDeferredEntityCurrentNull()
            Me(Me.tableProfitAndLoss.TaxDeferredEntityCurrentColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTaxDeferredEntityPastNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.TaxDeferredEntityPastColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTaxDeferredEntityPastNull()
            Me(Me.tableProfitAndLoss.TaxDeferredEntityPastColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTaxDeferredConsolidatedCurrentNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.TaxDeferredConsolidatedCurrentColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTaxDeferredConsolidatedCurrentNull()
            Me(Me.tableProfitAndLoss.TaxDeferredConsolidatedCurrentColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTaxDeferredConsolidatedPastNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.TaxDeferredConsolidatedPastColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTaxDeferredConsolidatedPastNull()
            Me(Me.tableProfitAndLoss.TaxDeferredConsolidatedPastColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsForeignTaxCreditEntityPastNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.ForeignTaxCreditEntityPastColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetForeignTaxCreditEntityPastNull()
            Me(Me.tableProfitAndLoss.ForeignTaxCreditEntityPastColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsForeignTaxCreditEntityCurrentNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.ForeignTaxCreditEntityCurrentColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetForeignTaxCreditEntityCurrentNull()
            Me(Me.tableProfitAndLoss.ForeignTaxCreditEntityCurrentColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsForeignTaxCreditConsolidatedCurrentNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.ForeignTaxCreditConsolidatedCurrentColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetForeignTaxCreditConsolidatedCurrentNull()
            Me(Me.tableProfitAndLoss.ForeignTaxCreditConsolidatedCurrentColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsForeignTaxCreditConsolidatedPastNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.ForeignTaxCreditConsolidatedPastColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetForeignTaxCreditConsolidatedPastNull()
            Me(Me.tableProfitAndLoss.ForeignTaxCreditConsolidatedPastColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsForeignTaxCreditTitleNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.ForeignTaxCreditTitleColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetForeignTaxCreditTitleNull()
            Me(Me.tableProfitAndLoss.ForeignTaxCreditTitleColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImputationTaxCreditEntityCurrentNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.ImputationTaxCreditEntityCurrentColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImputationTaxCreditEntityCurrentNull()
            Me(Me.tableProfitAndLoss.ImputationTaxCreditEntityCurrentColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImputationTaxCreditEntityPastNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.ImputationTaxCreditEntityPastColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImputationTaxCreditEntityPastNull()
            Me(Me.tableProfitAndLoss.ImputationTaxCreditEntityPastColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImputationTaxCreditConsolidatedCurrentNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.ImputationTaxCreditConsolidatedCurrentColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImputationTaxCreditConsolidatedCurrentNull()
            Me(Me.tableProfitAndLoss.ImputationTaxCreditConsolidatedCurrentColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImputationTaxCreditConsolidatedPastNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.ImputationTaxCreditConsolidatedPastColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImputationTaxCreditConsolidatedPastNull()
            Me(Me.tableProfitAndLoss.ImputationTaxCreditConsolidatedPastColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImputationTaxCreditTitleNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.ImputationTaxCreditTitleColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImputationTaxCreditTitleNull()
            Me(Me.tableProfitAndLoss.ImputationTaxCreditTitleColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsForeignTaxRebateEntityCurrentNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.ForeignTaxRebateEntityCurrentColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetForeignTaxRebateEntityCurrentNull()
            Me(Me.tableProfitAndLoss.ForeignTaxRebateEntityCurrentColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsForeignTaxRebateEntityPastNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.ForeignTaxRebateEntityPastColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetForeignTaxRebateEntityPastNull()
            Me(Me.tableProfitAndLoss.ForeignTaxRebateEntityPastColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsForeignTaxRebateConsolidatedCurrentNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.ForeignTaxRebateConsolidatedCurrentColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetForeignTaxRebateConsolidatedCurrentNull()
            Me(Me.tableProfitAndLoss.ForeignTaxRebateConsolidatedCurrentColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsForeignTaxRebateConsolidatedPastNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.ForeignTaxRebateConsolidatedPastColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetForeignTaxRebateConsolidatedPastNull()
            Me(Me.tableProfitAndLoss.ForeignTaxRebateConsolidatedPastColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsForeignTaxRabateTitleNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.ForeignTaxRabateTitleColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetForeignTaxRabateTitleNull()
            Me(Me.tableProfitAndLoss.ForeignTaxRabateTitleColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOtherTaxRebateEntityPastNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.OtherTaxRebateEntityPastColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOtherTaxRebateEntityPastNull()
            Me(Me.tableProfitAndLoss.OtherTaxRebateEntityPastColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOtherTaxRebateEntityCurrentNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.OtherTaxRebateEntityCurrentColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOtherTaxRebateEntityCurrentNull()
            Me(Me.tableProfitAndLoss.OtherTaxRebateEntityCurrentColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOtherTaxRebateConsolidatedCurrentNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.OtherTaxRebateConsolidatedCurrentColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOtherTaxRebateConsolidatedCurrentNull()
            Me(Me.tableProfitAndLoss.OtherTaxRebateConsolidatedCurrentColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOtherTaxRebateConsolidatedPastNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.OtherTaxRebateConsolidatedPastColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOtherTaxRebateConsolidatedPastNull()
            Me(Me.tableProfitAndLoss.OtherTaxRebateConsolidatedPastColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOtherTaxRebateTitleNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.OtherTaxRebateTitleColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOtherTaxRebateTitleNull()
            Me(Me.tableProfitAndLoss.OtherTaxRebateTitleColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTaxDeferredTitleNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.TaxDeferredTitleColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTaxDeferredTitleNull()
            Me(Me.tableProfitAndLoss.TaxDeferredTitleColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalTaxPayableConsolidatedCurrentNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.TotalTaxPayableConsolidatedCurrentColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalTaxPayableConsolidatedCurrentNull()
            Me(Me.tableProfitAndLoss.TotalTaxPayableConsolidatedCurrentColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotaltaxPayableConsolidatedPastNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.TotaltaxPayableConsolidatedPastColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotaltaxPayableConsolidatedPastNull()
            Me(Me.tableProfitAndLoss.TotaltaxPayableConsolidatedPastColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalTaxPayableEntityPastNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.TotalTaxPayableEntityPastColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalTaxPayableEntityPastNull()
            Me(Me.tableProfitAndLoss.TotalTaxPayableEntityPastColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotaltaxPayableTitleNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.TotaltaxPayableTitleColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotaltaxPayableTitleNull()
            Me(Me.tableProfitAndLoss.TotaltaxPayableTitleColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalTaxPayableEntityCurrentNull() As Boolean
            Return Me.IsNull(Me.tableProfitAndLoss.TotalTaxPayableEntityCurrentColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalTaxPayableEntityCurrentNull()
            Me(Me.tableProfitAndLoss.TotalTaxPayableEntityCurrentColumn) = System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ProfitAndLossRowChangeEvent
        Inherits System.EventArgs
        
        Private eventRow As ProfitAndLossRow
        
        Private eventAction As System.Data.DataRowAction
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As ProfitAndLossRow, ByVal action As System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As ProfitAndLossRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
