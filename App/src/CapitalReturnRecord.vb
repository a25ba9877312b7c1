''' <summary>
''' Describes one capital-return event on an asset: its asset class and code, the event date, the
''' amount entered either as a total or per unit, a bank account and a transaction identifier.
''' Per-asset detail goes in an untyped list that the constructor creates empty, and ToString gives
''' a short label from the code and date.
''' </summary>
<Serializable()> _
Public Class CapitalReturnRecord
    Inherits ManageInvestObjectBase

#Region " Private Member Variables "

    ''' <summary>
    ''' Untyped list, so any object can be added. The setter can replace it with Nothing, and after
    ''' that anyone reading Lines must handle Nothing.
    ''' </summary>
    Private colInnerLines As ArrayList
    Private strAssetClassNumber As String
    Private strAssetCode As String
    Private dteDateOfEvent As Date
    ''' <summary>
    ''' The total and per-unit flags and their amounts are independent fields. Nothing here keeps
    ''' exactly one flag set or keeps the two amounts consistent with each other.
    ''' </summary>
    Private blnEnteredAsTotal As Boolean
    Private decReturnTotal As Decimal
    Private blnEnteredAsPerUnit As Boolean
    Private decReturnPerUnit As Decimal
    Private strBankAccountID As String
    Private strTransactionProcessedID As String

    'Transaction Lock object
    Private ObjTransactionLock As New Object

#End Region

#Region " Public Properties "

    Public Property Lines() As ArrayList
        Get
            Return colInnerLines
        End Get
        Set(ByVal Value As ArrayList)
            colInnerLines = Value
        End Set
    End Property

    Public Property AssetClassNumber() As String
        Get
            Return strAssetClassNumber
        End Get
        Set(ByVal Value As String)
            strAssetClassNumber = Value
        End Set
    End Property

    Public Property AssetCode() As String
        Get
            Return strAssetCode
        End Get
        Set(ByVal Value As String)
            strAssetCode = Value
        End Set
    End Property

    Public Property DateOfEvent() As Date
        Get
            Return dteDateOfEvent
        End Get
        Set(ByVal Value As Date)
            dteDateOfEvent = Value
        End Set
    End Property

    Public Property EnteredAsTotal() As Boolean
        Get
            Return blnEnteredAsTotal
        End Get
        Set(ByVal Value As Boolean)
            blnEnteredAsTotal = Value
        End Set
    End Property

    Public Property ReturnTotal() As Decimal
        Get
            Return decReturnTotal
        End Get
        Set(ByVal Value As Decimal)
            decReturnTotal = Value
        End Set
    End Property

    Public Property EnteredAsPerUnit() As Boolean
        Get
            Return blnEnteredAsPerUnit
        End Get
        Set(ByVal Value As Boolean)
            blnEnteredAsPerUnit = Value
        End Set
    End Property

    Public Property ReturnPerUnit() As Decimal
        Get
            Return decReturnPerUnit
        End Get
        Set(ByVal Value As Decimal)
            decReturnPerUnit = Value
        End Set
    End Property

    Public Property BankAccountID() As String
        Get
            Return strBankAccountID
        End Get
        Set(ByVal Value As String)
            strBankAccountID = Value
        End Set
    End Property

    Public Property TransactionID() As String
        Get
            Return strTransactionProcessedID
        End Get
        Set(ByVal Value As String)
            strTransactionProcessedID = Value
        End Set
    End Property

#End Region

#Region " Public Methods "

    Public Overrides Function ToString() As String
        ' The Date is joined using Visual Basic's default Date-to-String conversion under the
        ' current culture, not the entity CultureInfo that the other record types pass to
        ' ToString.
        Return AssetCode & " on " & DateOfEvent
    End Function

#End Region

#Region " Constructors "

    Public Sub New()
        MyBase.New("CAR")
        ' Creating the list here lets lines be added to a freshly built record without a Nothing
        ' check.
        colInnerLines = New ArrayList
    End Sub

#End Region

End Class
