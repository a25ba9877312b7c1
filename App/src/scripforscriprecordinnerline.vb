''' <summary>
''' Holds one holding's figures for a scrip-for-scrip swap. The source side has the asset
''' identifier, display text, purchase date, units and per-unit cost base, and the target side has
''' the display text, code, purchase date, units, per-unit cost base and a new asset identifier,
''' along with the swap ratio. All values come in through a single constructor and are stored as
''' given, and the properties allow later changes. No figure is derived from another.
''' </summary>
<Serializable()> _
Public Class ScripForScripRecordInnerLine

#Region " Private Member variables "

    Private strFromAssetID As String
    Private strFromAssetDisplay As String
    ''' <summary>
    ''' Source and target purchase dates are stored separately, so the target may carry the source's
    ''' date or a different one, as the caller chooses.
    ''' </summary>
    Private dteFromDateOfPurchase As Date
    Private decFromNumberOfUnits As Decimal
    Private decFromCostBasePerUnit As Decimal
    Private strToAssetDisplay As String
    Private strToAssetCode As String
    Private dteToDateOfPurchase As Date
    Private decToNumberOfUnits As Decimal
    Private decToCostBasePerUnit As Decimal
    ''' <summary>
    ''' The record has its own Ratio field, and nothing here keeps the two equal.
    ''' </summary>
    Private decRatioOfSwap As Decimal

    Private strNewAssetID As String

    'Transaction Lock object
    Private objTransactionLock As New Object()

#End Region

#Region " Public Properties "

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

    Public Property RatioOfSwap() As Decimal
        Get
            Return decRatioOfSwap
        End Get
        Set(ByVal Value As Decimal)
            decRatioOfSwap = Value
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

#Region " Constructors "

    ''' <summary>
    ''' The twelve arguments are positional, and several neighbours share a type, such as the
    ''' Decimal units and cost-base pairs. Swapping two of them compiles without complaint and
    ''' stores wrong figures. Values are copied unchanged: 100 source units with ratio 2 and 150
    ''' target units are kept exactly as passed, with no check that they agree.
    ''' </summary>
    Public Sub New(
                    ByVal argFromAssetID As String, _
                    ByVal argFromAssetDisplay As String, _
                    ByVal argFromDateOfPurchase As Date, _
                    ByVal argFromNumberOfUnits As Decimal, _
                    ByVal argFromCostBasePerUnit As Decimal, _
                    ByVal argToAssetDisplay As String, _
                    ByVal argToAssetCode As String, _
                    ByVal argToDateOfPurchase As Date, _
                    ByVal argToNumberOfUnits As Decimal, _
                    ByVal argToCostBasePerUnit As Decimal, _
                    ByVal argRatioOfSwap As Decimal, _
                    ByVal argNewAssetID As String _
                  )

        'Constructor to create a new instance

        FromAssetID = argFromAssetID
        FromAssetDisplay = argFromAssetDisplay
        FromDateOfPurchase = argFromDateOfPurchase
        FromNumberOfUnits = argFromNumberOfUnits
        FromCostBasePerUnit = argFromCostBasePerUnit

        ' The target fields mirror the source ones, except that the target takes a code where the
        ' source takes an identifier.
        ToAssetDisplay = argToAssetDisplay
        ToAssetCode = argToAssetCode
        ToDateOfPurchase = argToDateOfPurchase
        ToNumberOfUnits = argToNumberOfUnits
        ToCostBasePerUnit = argToCostBasePerUnit

        ' The ratio and new-asset identifier are assigned last but depend on no earlier
        ' assignment, so this order has no effect.
        RatioOfSwap = argRatioOfSwap
        NewAssetID = argNewAssetID

    End Sub

#End Region

End Class
