' Holds descriptive and pricing data for a fixed income security, added to the inherited financial
' asset: coupon rate, face value, accrued income bought, maturity and first coupon dates, coupon
' interval, yield, four agency ratings and the CUSIP and ISIN codes. Every property simply stores
' or returns its backing field and nothing is computed or validated here. Description has no field
' of its own and reads and writes the inherited ShortName, which ToString also returns. Binary
' serialization of this class also requires its base class to be serializable.
Imports System.collections
<Serializable()> _
Public Class FinancialFixedIncome
    Inherits FinancialStandard

    Private decCouponRate As Decimal
    Private decFaceValue As Decimal
    Private decAccruedIncomeBought As Decimal
    ''' <summary>
    ''' Account number recorded alongside the accrued income amount; only stored here.
    ''' </summary>
    Private strAccruedIncomeAccountNumberUsed As String
    Private dteMaturityDate As Date
    Private dteFirstCouponDate As Date
    ''' <summary>
    ''' Exposed as CouponPaymentIntervalInMonths; as a Decimal it can hold fractional month counts.
    ''' </summary>
    Private decCouponPaymentInterval As Decimal

    ''' <summary>
    ''' Yield is only stored here, not derived from the coupon, price or dates.
    ''' </summary>
    Private decYieldToMaturity As Decimal

    Private strSPRating As String
    Private strMoodysRating As String
    Private strFitchRating As String
    Private strDuffAndPhelpsRating As String

    Private strCUSIP As String
    Private strISIN As String

    Public Property CUSIP() As String
        Get
            Return strCUSIP
        End Get
        Set(ByVal Value As String)
            strCUSIP = Value
        End Set
    End Property

    Public Property ISIN() As String
        Get
            Return strISIN
        End Get
        Set(ByVal Value As String)
            strISIN = Value
        End Set
    End Property

    ''' <summary>
    ''' Alias for the inherited ShortName, so setting either one changes what the other returns.
    ''' </summary>
    Public Property Description() As String
        Get
            Return ShortName
        End Get
        Set(ByVal Value As String)
            ShortName = Value
        End Set
    End Property

    Public Property CouponRate() As Decimal
        Get
            Return decCouponRate
        End Get
        Set(ByVal Value As Decimal)
            decCouponRate = Value
        End Set
    End Property
    Public Property FaceValue() As Decimal
        Get
            Return decFaceValue
        End Get
        Set(ByVal Value As Decimal)
            decFaceValue = Value
        End Set
    End Property
    Public Property AccruedIncomeBought() As Decimal
        Get
            Return decAccruedIncomeBought
        End Get
        Set(ByVal Value As Decimal)
            decAccruedIncomeBought = Value
        End Set
    End Property
    Public Property AccruedIncomeAccountNumberUsed() As String
        Get
            Return strAccruedIncomeAccountNumberUsed
        End Get
        Set(ByVal Value As String)
            strAccruedIncomeAccountNumberUsed = Value
        End Set
    End Property

    Public Property MaturityDate() As Date
        Get
            Return dteMaturityDate
        End Get
        Set(ByVal Value As Date)
            dteMaturityDate = Value
        End Set
    End Property
    Public Property FirstCouponDate() As Date
        Get
            Return dteFirstCouponDate
        End Get
        Set(ByVal Value As Date)
            dteFirstCouponDate = Value
        End Set
    End Property
    Public Property CouponPaymentIntervalInMonths() As Decimal
        Get
            Return decCouponPaymentInterval
        End Get
        Set(ByVal Value As Decimal)
            decCouponPaymentInterval = Value
        End Set
    End Property
    Public Property YieldToMaturity() As Decimal
        Get
            Return decYieldToMaturity
        End Get
        Set(ByVal Value As Decimal)
            decYieldToMaturity = Value
        End Set
    End Property

    'Ratings
    Public Property SPRating() As String
        Get
            Return strSPRating
        End Get
        Set(ByVal Value As String)
            strSPRating = Value
        End Set
    End Property
    Public Property MoodysRating() As String
        Get
            Return strMoodysRating
        End Get
        Set(ByVal Value As String)
            strMoodysRating = Value
        End Set
    End Property
    Public Property FitchRating() As String
        Get
            Return strFitchRating
        End Get
        Set(ByVal Value As String)
            strFitchRating = Value
        End Set
    End Property
    Public Property DuffAndPhelpsRating() As String
        Get
            Return strDuffAndPhelpsRating
        End Get
        Set(ByVal Value As String)
            strDuffAndPhelpsRating = Value
        End Set
    End Property

    ''' <summary>
    ''' Only the asset class number and active flag reach the base; every field here starts at its
    ''' type default (Decimal 0, Date.MinValue, String Nothing) until set.
    ''' </summary>
    Sub New(ByVal argAssetClassNumber As String, ByVal argActive As Boolean)
        MyBase.New(argAssetClassNumber, argActive)
    End Sub
    ''' <summary>
    ''' Lists and other controls that call ToString therefore show the short name.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Description
    End Function

End Class
