'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.ComponentModel.ToolboxItem(True), _
 System.Xml.Serialization.XmlRootAttribute("TransactionSet"), _
 System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")> _
Public Class TransactionSet
    Inherits DataSet

    Private tableTransaction As TransactionDataTable
    Private tableLineItem As LineItemDataTable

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
    Public ReadOnly Property Transaction() As TransactionDataTable
        Get
            Return Me.tableTransaction
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     DebuggerNonUserCode(), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property LineItem() As LineItemDataTable
        Get
            Return Me.tableLineItem
        End Get
    End Property

    <DebuggerNonUserCode()> _
    Private Sub InitClass()
        Me.DataSetName = "TransactionSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/TransactionSet.xsd"
        Me.EnforceConstraints = True
        Me.tableTransaction = New TransactionDataTable()
        MyBase.Tables.Add(Me.tableTransaction)
        Me.tableLineItem = New LineItemDataTable()
        MyBase.Tables.Add(Me.tableLineItem)
    End Sub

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
            MyBase.Columns.Add(New DataColumn("id", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("date", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("type", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("transactiontype", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("memo", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("card", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("prt", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("totaldebit", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("totalcredit", GetType(System.String), Nothing, System.Data.MappingType.Element))
        End Sub
    End Class

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Public Class LineItemDataTable
        Inherits DataTable

        <DebuggerNonUserCode()> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "LineItem"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub InitClass()
            MyBase.Columns.Add(New DataColumn("id", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("transid", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("account", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("asset", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("member", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("debitamount", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("creditamount", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("totaldebit", GetType(System.String), Nothing, System.Data.MappingType.Element))
            MyBase.Columns.Add(New DataColumn("totalcredit", GetType(System.String), Nothing, System.Data.MappingType.Element))
        End Sub
    End Class
End Class
