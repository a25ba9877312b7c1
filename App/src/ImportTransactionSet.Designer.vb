'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.ComponentModel.ToolboxItem(True), _
 System.Xml.Serialization.XmlRootAttribute("ImportTransactionSet"), _
 System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")> _
Public Class ImportTransactionSet
    Inherits DataSet

    Private tableGroupTransaction As GroupTransactionDataTable
    Private tableTransaction As TransactionDataTable

    <DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    <System.ComponentModel.Browsable(False), _
     DebuggerNonUserCode(), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property GroupTransaction() As GroupTransactionDataTable
        Get
            Return Me.tableGroupTransaction
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     DebuggerNonUserCode(), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Transaction() As TransactionDataTable
        Get
            Return Me.tableTransaction
        End Get
    End Property

    <DebuggerNonUserCode()> _
    Private Sub InitClass()
        Me.DataSetName = "ImportTransactionSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/ImportTransactionSet.xsd"
        Me.EnforceConstraints = True
        Me.tableGroupTransaction = New GroupTransactionDataTable()
        MyBase.Tables.Add(Me.tableGroupTransaction)
        Me.tableTransaction = New TransactionDataTable()
        MyBase.Tables.Add(Me.tableTransaction)
    End Sub

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Public Class GroupTransactionDataTable
        Inherits DataTable

        <DebuggerNonUserCode()> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "GroupTransaction"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub InitClass()
            MyBase.Columns.Add(New DataColumn("GrpID", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("GrpCode", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("GrpDate", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("GrpType", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("GrpQuantity", GetType(System.Decimal), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("GrpPrice", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("GrpBrokerage", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("GrpTotalAmt", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("GrpMemo", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("HeaderDate", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("HeaderCode", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("HeaderType", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("HeaderQuantity", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("HeaderAmt", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("HeaderBrokerage", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("HeaderPrice", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("Message", GetType(System.String), Nothing, System.Data.MappingType.Element))
        End Sub
    End Class

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Public Class TransactionDataTable
        Inherits DataTable

        <DebuggerNonUserCode()> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "Transaction"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub InitClass()
            MyBase.Columns.Add(New DataColumn("GrpID", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("Code", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("Date", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("Type", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("Quantity", GetType(System.Decimal), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("Price", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("Brokerage", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("TotalAmt", GetType(System.String), Nothing, System.Data.MappingType.Element))
        End Sub
    End Class
End Class
