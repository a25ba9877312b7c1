''' <summary>
''' Extends FinancialBase with the purchase details of a standard holding: purchase type, name,
''' purchase date, tax on purchase, total cost, cost per unit, a GICS classification code and a list
''' for short-position closings. Status derives current-or-sold from the overridable unit count.
''' Name, PurchaseDate and TotalPurchaseCost are overridable, so a subclass such as Cash can compute
''' them instead of storing them.
''' </summary>
<Serializable()> _
Public Class FinancialStandard
    Inherits FinancialBase

#Region " Private Member Variables "

    Private enuPurchaseType As FinancialStandardPurchaseType
    Private strName As String
    Private decCostPerUnit As Decimal
    Private dteReferenceDate As Date
    Private dtePurchaseDate As Date
    Private strTaxIDOnPurchaseAmount As String
    Private decTaxPaidOnPurchaseAmount As Decimal
    Private decTotalPurchaseCost As Decimal
    Private colSaleDates As New ArrayList
    Private strGICSCode As String
    Private colShortPositionClosingCollection As ArrayList

#End Region

#Region " Public Properties "

    ''' <summary>
    ''' Zero or negative units on the date both give Sold; NumberOfUnitsOwned is overridable, so a
    ''' subclass such as Cash decides the count. The default property is FinancialBase.Item, the units.
    ''' </summary>
    Public Overridable Overloads ReadOnly Property Status(ByVal ArgDate As Date) As AssetStatus
        Get
            'Purpose: Returns the status (current or sold) of a share on a given date.
            'Note that the status of a share on its purchase date is always current.

            If NumberOfUnitsOwned(ArgDate) > 0 Then
                ' Any positive holding counts, so 0.5 units still reports Current.
                Return AssetStatus.Current
            Else
                Return AssetStatus.Sold
            End If
        End Get
    End Property


    Public Property PurchaseType() As FinancialStandardPurchaseType
        Get
            Return enuPurchaseType
        End Get
        Set(ByVal Value As FinancialStandardPurchaseType)
            enuPurchaseType = Value
        End Set
    End Property

    Public Overridable Property Name() As String
        Get
            Return strName
        End Get
        Set(ByVal Value As String)
            strName = Value
        End Set
    End Property

    ''' <summary>
    ''' Cash overrides this with the entity's formation date and throws on assignment, so code that
    ''' sets PurchaseDate on a FinancialStandard can fail when the instance is Cash.
    ''' </summary>
    Public Overridable Property PurchaseDate() As Date
        Get
            Return dtePurchaseDate
        End Get
        Set(ByVal Value As Date)
            dtePurchaseDate = Value
        End Set
    End Property

    Public Property TaxIDOnPurchaseAmount() As String
        Get
            Return strTaxIDOnPurchaseAmount
        End Get
        Set(ByVal Value As String)
            strTaxIDOnPurchaseAmount = Value
        End Set
    End Property
    Public Property TaxPaidOnPurchaseAmount() As Decimal
        Get
            Return decTaxPaidOnPurchaseAmount
        End Get
        Set(ByVal Value As Decimal)
            decTaxPaidOnPurchaseAmount = Value
        End Set
    End Property

    ''' <summary>
    ''' Cash overrides this to return its balance on the purchase date and ignore assignments, so
    ''' this field is not used for Cash.
    ''' </summary>
    Public Overridable Property TotalPurchaseCost() As Decimal
        Get
            Return decTotalPurchaseCost
        End Get
        Set(ByVal Value As Decimal)
            decTotalPurchaseCost = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored separately from TotalPurchaseCost. Nothing here recalculates one from the other when
    ''' units or totals change.
    ''' </summary>
    Public Property CostPerUnit() As Decimal
        Get
            Return decCostPerUnit
        End Get
        Set(ByVal Value As Decimal)
            decCostPerUnit = Value
        End Set
    End Property

    Public Property GICSCode() As String
        Get
            Return strGICSCode
        End Get
        Set(ByVal Value As String)
            strGICSCode = Value
        End Set
    End Property

    Public Property ShortPositionClosingCollection() As ArrayList
        Get
            Return colShortPositionClosingCollection
        End Get
        Set(ByVal Value As ArrayList)
            colShortPositionClosingCollection = Value
        End Set
    End Property

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Setting GICSCode to an empty string and creating the closing list means both start
    ''' non-Nothing for every subclass.
    ''' </summary>
    Public Sub New(ByVal argAssetClassNumber As String, ByVal argActive As Boolean)
        MyBase.New(argAssetClassNumber, argActive)
        GICSCode = ""
        colShortPositionClosingCollection = New ArrayList
    End Sub

#End Region

#Region " Overriden Methods "

    ''' <summary>
    ''' Uses ShortName, which subclasses may override, and the entity culture's short-date pattern.
    ''' For Cash this gives Cash @ followed by the entity formation date.
    ''' </summary>
    Public Overrides Function ToString() As String
        'Convert the object to a meaningful string
        Return Me.ShortName & " @ " & PurchaseDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
    End Function

#End Region

End Class
