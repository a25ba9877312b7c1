''' <summary>
''' One trade record for import and export. It is marked Serializable, so the field names and types,
''' not the property names, make up the serialized layout.
''' </summary>
<Serializable()> _
Public Class TransactionImportExport
    Private StrCode As String
    Private DecTransTotalValue As Decimal
    Private DecTansQuantity As Decimal
    Private DecTransPrice As Decimal
    Private DecTransBrokerage As Decimal
    'Added at the user requirement of adding time to the import export date and time
    'Date of transaction completion
    Public DtTransCompDate As DateTime
    'Date of transaction
    Private DtTransDate As DateTime
    ''' <summary>
    ''' No constructor sets this field, so GroupedList is Nothing until a caller assigns it.
    ''' </summary>
    Dim ColGroupedList As ArrayList
    ''Transaction type: Related to EnuTransType
    Private TansactionType As EnuTransType
    Private StrMemo As String

#Region "Properties"
    Public Property Memo() As String
        Get
            Return StrMemo
        End Get
        Set(ByVal Value As String)
            StrMemo = Value
        End Set
    End Property
    Public Property GroupedList() As ArrayList
        Get
            Return ColGroupedList
        End Get
        Set(ByVal Value As ArrayList)
            ColGroupedList = Value
        End Set
    End Property
    'Security Code
    Public Property Code() As String
        Get
            Return StrCode
        End Get
        Set(ByVal Value As String)
            StrCode = Value
        End Set
    End Property
    'Total Value
    Public Property TotalValue() As Decimal
        Get
            Return DecTransTotalValue
        End Get
        Set(ByVal Value As Decimal)
            DecTransTotalValue = Value
        End Set
    End Property
    'Quantity
    Public Property Quantity() As Decimal
        Get
            Return DecTansQuantity
        End Get
        Set(ByVal Value As Decimal)
            DecTansQuantity = Value
        End Set
    End Property
    'Price
    Public Property Price() As Decimal
        Get
            Return DecTransPrice
        End Get
        Set(ByVal Value As Decimal)
            DecTransPrice = Value
        End Set
    End Property
    'Brokerage
    Public Property Brokerage() As Decimal
        Get
            Return DecTransBrokerage
        End Get
        Set(ByVal Value As Decimal)
            DecTransBrokerage = Value
        End Set
    End Property
    'Transaction Date
    Public Property TransactionDate() As DateTime
        Get
            Return DtTransDate
        End Get
        Set(ByVal Value As DateTime)
            DtTransDate = Value
        End Set
    End Property
    ''Transaction Type
    Public Property Type() As EnuTransType
        Get
            Return TansactionType
        End Get
        Set(ByVal Value As EnuTransType)
            TansactionType = Value
        End Set
    End Property
#End Region

#Region "Constructors"

    Public Sub New()

    End Sub
    'Transaction type as a string will be mapped to the enumration fields
    Public Sub New(ByVal ArgCode As String, ByVal ArgTotalValue As Decimal, ByVal ArgQuantity As Decimal, ByVal ArgPerUnitPrice As Decimal, ByVal ArgBrokerage As Decimal, ByVal ArgDate As DateTime, ByVal ArgTransactionType As String, ByVal ArgDateTime As DateTime)
        ' Price is per unit. Nothing here checks that TotalValue equals Quantity times Price.
        Code = ArgCode
        TotalValue = ArgTotalValue
        Price = ArgPerUnitPrice
        Quantity = ArgQuantity
        Brokerage = ArgBrokerage
        'No need to add times to these dates,as the user want to track down how long each transaction has been dating, so adding more times might create 
        'confusing results
        TransactionDate = ArgDate.Date
        'We need to keep granularity of times only for the export ID,and nothing else
        'In order to carry out import when the user import data from,Etrade,Commsec etc.. not by our file format which includes all the time
        'attributes when the user exports data from our application 
        DtTransCompDate = ArgDateTime
        ' The check runs on the upper-cased text, so the text must name an EnuTransType member as
        ' spelled in capitals. Otherwise Type keeps its default value. A Nothing
        ' ArgTransactionType throws here.
        If System.Enum.IsDefined(System.Type.GetType("EnuTransType"), ArgTransactionType.ToUpper) = True Then
            Type = System.Enum.Parse(System.Type.GetType("EnuTransType"), ArgTransactionType.ToUpper, True)
        End If
    End Sub
    ''' <summary>
    ''' This constructor leaves DtTransCompDate at DateTime.MinValue, so these records sort before
    ''' every timed record in TransactionImportExportComparer.
    ''' </summary>
    Public Sub New(ByVal ArgCode As String, ByVal ArgTotalValue As Decimal, ByVal ArgQuantity As Decimal, ByVal ArgPerUnitPrice As Decimal, ByVal ArgBrokerage As Decimal, ByVal ArgDate As DateTime, ByVal ArgTransactionType As String)
        Code = ArgCode
        TotalValue = ArgTotalValue
        Price = ArgPerUnitPrice
        Quantity = ArgQuantity
        Brokerage = ArgBrokerage
        ' The time of day is dropped: a trade at 14:30 is stored at 00:00 of the same day.
        TransactionDate = ArgDate.Date
        If System.Enum.IsDefined(System.Type.GetType("EnuTransType"), ArgTransactionType.ToUpper) = True Then
            Type = System.Enum.Parse(System.Type.GetType("EnuTransType"), ArgTransactionType.ToUpper, True)
        End If

    End Sub
#End Region

End Class
