''' <summary>
''' Holds one holding's before-and-after figures for a demerger. On the source side it keeps the
''' asset identifier, display text, code, purchase date, units and per-unit cost base, plus the cost
''' after the demerger. On the target side it keeps the display text, code, purchase date, units,
''' per-unit cost base and a new asset identifier. It has no constructor of its own, so instances
''' start with Nothing strings, zero amounts and the default Date, and are filled in property by
''' property.
''' </summary>
<Serializable()> _
Public Class DemergerRecordInnerLine

#Region " Private Member Variables "

    ''' <summary>
    ''' Each line carries its own transaction identifier alongside the one on DemergerRecord, and
    ''' nothing links the two.
    ''' </summary>
    Private strTransactionID As String
    Private strFromAssetID As String
    Private strFromAssetDisplay As String
    Private strFromAssetCode As String
    ''' <summary>
    ''' Source and target purchase dates are stored separately, so the target's date need not match
    ''' the source's.
    ''' </summary>
    Private dteFromDateOfPurchase As Date
    Private decFromNumberOfUnits As Decimal
    Private decFromCostBasePerUnit As Decimal
    ''' <summary>
    ''' Stored independently of FromNumberOfUnits and FromCostBasePerUnit. No total or per-unit
    ''' relation between them is enforced here.
    ''' </summary>
    Private decCostAfterDemerger As Decimal
    Private strToAssetDisplay As String
    Private strToAssetCode As String
    Private dteToDateOfPurchase As Date
    ''' <summary>
    ''' Target units are stored as given, not derived from the source units and the record's ratio.
    ''' </summary>
    Private decToNumberOfUnits As Decimal
    Private decToCostBasePerUnit As Decimal

    ''' <summary>
    ''' Holds only an identifier string. No asset is created or looked up from it here.
    ''' </summary>
    Private strNewAssetID As String

    'Transaction Lock object
    Private objTransactionLock As New Object()

#End Region

#Region " Public Properties "

    Public Property TransactionID() As String
        Get
            Return strTransactionID
        End Get
        Set(ByVal Value As String)
            strTransactionID = Value
        End Set
    End Property

    Public Property FromAssetID() As String
        Get
            Return strFromAssetID
        End Get
        Set(ByVal Value As String)
            strFromAssetID = Value
        End Set
    End Property

    Public Property FromAssetDisplay() As String
        Get
            Return strFromAssetDisplay
        End Get
        Set(ByVal Value As String)
            strFromAssetDisplay = Value
        End Set
    End Property

    Public Property FromAssetCode() As String
        Get
            Return strFromAssetCode
        End Get
        Set(ByVal Value As String)
            strFromAssetCode = Value
        End Set
    End Property

    Public Property FromDateOfPurchase() As Date
        Get
            Return dteFromDateOfPurchase
        End Get
        Set(ByVal Value As Date)
            dteFromDateOfPurchase = Value
        End Set
    End Property

    Public Property FromNumberOfUnits() As Decimal
        Get
            Return decFromNumberOfUnits
        End Get
        Set(ByVal Value As Decimal)
            decFromNumberOfUnits = Value
        End Set
    End Property

    Public Property FromCostBasePerUnit() As Decimal
        Get
            Return decFromCostBasePerUnit
        End Get
        Set(ByVal Value As Decimal)
            decFromCostBasePerUnit = Value
        End Set
    End Property

    Public Property CostAfterDemerger() As Decimal
        Get
            Return decCostAfterDemerger
        End Get
        Set(ByVal Value As Decimal)
            decCostAfterDemerger = Value
        End Set
    End Property

    Public Property ToAssetDisplay() As String
        Get
            Return strToAssetDisplay
        End Get
        Set(ByVal Value As String)
            strToAssetDisplay = Value
        End Set
    End Property

    Public Property ToAssetCode() As String
        Get
            Return strToAssetCode
        End Get
        Set(ByVal Value As String)
            strToAssetCode = Value
        End Set
    End Property

    Public Property ToDateOfPurchase() As Date
        Get
            Return dteToDateOfPurchase
        End Get
        Set(ByVal Value As Date)
            dteToDateOfPurchase = Value
        End Set
    End Property

    Public Property ToNumberOfUnits() As Decimal
        Get
            Return decToNumberOfUnits
        End Get
        Set(ByVal Value As Decimal)
            decToNumberOfUnits = Value
        End Set
    End Property

    Public Property ToCostBasePerUnit() As Decimal
        Get
            Return decToCostBasePerUnit
        End Get
        Set(ByVal Value As Decimal)
            decToCostBasePerUnit = Value
        End Set
    End Property

    Public Property NewAssetID() As String
        Get
            Return strNewAssetID
        End Get
        Set(ByVal Value As String)
            strNewAssetID = Value
        End Set
    End Property

#End Region

End Class
