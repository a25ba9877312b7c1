''' <summary>
''' Derivative contract held as a financial asset. It records the call or put type, the long or
''' short side, the exercise style, the underlying security, the strike, the dates, the premium and
''' its tax, and the income account used. Expired compares the expiry date with today or a given
''' date. AssociationsIDs finds other current contracts with the same class and code. The two
''' capital-gain properties report the premium as taxable or non-taxable according to the parent of
''' the income account. Units owned and cost base come from FinancialBase.
''' </summary>
<Serializable()> Public Class FinancialDerivative
    Inherits FinancialBase
#Region "New ivars"
    Private enuDerivativeAction As DerivativeAction 'new enum written, closed
    Private decNumberOfUnitsInUnderlyingCoveredPerContract As Decimal 'new
    Private enuDerivativeType As DerivativeType 'new enum put, call
    Private enuBuyLongSellShort As LongShort 'new enum
    Private enuDerivativeStyle As DerivativeStyle 'new enum european, american
    Private strUnderlyingSecurityCodeOrPhysicalShortname As String 'new
    Private strUnderlyingSecutityAssetClassNumber As String 'new
    Private strUnderlyingSecurityExchangeID As String 'new
    Private decStrikePrice As Decimal 'new
    Private dteDateTakenOrWritten As Date 'new
    Private dteExpiryDate As Date 'new
    Private decPremiumPaidOrReceived As Decimal 'new
    Private decTaxAmountOnPremiumPaidOrReceived As Decimal
    Private strTaxIdOnPremiumPaidOrReceived As String
    Private strSettlementDetails As String 'new
    Private strDisplayedAs As String
    Private strIncomeAccountNumberUsed As String
    Private decMarketValue As Decimal
    Dim ObjTransactionLock As New Object
#End Region

#Region "New Properties"

    Public Property MarketValuePerContract() As Decimal
        Get
            Return decMarketValue
        End Get
        Set(ByVal value As Decimal)
            decMarketValue = value
        End Set
    End Property

    Public Property DerivativeAction() As DerivativeAction
        Get
            Return enuDerivativeAction
        End Get
        Set(ByVal Value As DerivativeAction)
            enuDerivativeAction = Value
        End Set

    End Property
    Public Property NumberOfUnitsInUnderlyingCoveredPerContract() As Decimal
        Get
            Return decNumberOfUnitsInUnderlyingCoveredPerContract
        End Get
        Set(ByVal Value As Decimal)
            decNumberOfUnitsInUnderlyingCoveredPerContract = Value
        End Set

    End Property
    Public Property DerivativeTypeCallOrPut() As DerivativeType
        Get
            Return enuDerivativeType
        End Get
        Set(ByVal Value As DerivativeType)
            enuDerivativeType = Value
        End Set

    End Property
    Public Property BuyLong_SellShort() As LongShort
        Get
            Return enuBuyLongSellShort
        End Get
        Set(ByVal Value As LongShort)
            enuBuyLongSellShort = Value
        End Set

    End Property
    Public Property DerivativeStyleEuroOrAmerican() As DerivativeStyle
        Get
            Return enuDerivativeStyle
        End Get
        Set(ByVal Value As DerivativeStyle)
            enuDerivativeStyle = Value
        End Set

    End Property
    Public Property UnderlyingSecurityCodeOrShortname() As String
        Get
            Return strUnderlyingSecurityCodeOrPhysicalShortname
        End Get
        Set(ByVal Value As String)
            strUnderlyingSecurityCodeOrPhysicalShortname = Value
        End Set
    End Property
    Public Property UnderlyingSecutityAssetClassNumber() As String
        Get
            Return strUnderlyingSecutityAssetClassNumber
        End Get
        Set(ByVal Value As String)
            strUnderlyingSecutityAssetClassNumber = Value
        End Set

    End Property
    Public Property UnderlyingSecurityExchangeID() As String
        Get
            Return strUnderlyingSecurityExchangeID
        End Get
        Set(ByVal Value As String)
            strUnderlyingSecurityExchangeID = Value
        End Set

    End Property

    Public Property StrikePrice() As Decimal
        Get
            Return decStrikePrice
        End Get
        Set(ByVal Value As Decimal)
            decStrikePrice = Value
        End Set

    End Property

    Public Property DateTakenOrWritten() As Date
        Get
            Return dteDateTakenOrWritten
        End Get
        Set(ByVal Value As Date)
            dteDateTakenOrWritten = Value
        End Set

    End Property
    Public Property ExpiryDate() As Date
        Get
            Return dteExpiryDate
        End Get
        Set(ByVal Value As Date)
            dteExpiryDate = Value
        End Set

    End Property
    Public Property PremiumPaidOrReceived() As Decimal
        Get
            Return decPremiumPaidOrReceived
        End Get
        Set(ByVal Value As Decimal)
            decPremiumPaidOrReceived = Value
        End Set
    End Property
    Public Property TaxAmountOnPremiumPaidOrReceived() As Decimal
        Get
            Return decTaxAmountOnPremiumPaidOrReceived
        End Get
        Set(ByVal Value As Decimal)
            decTaxAmountOnPremiumPaidOrReceived = Value
        End Set
    End Property
    Public Property TaxIdOnPremiumPaidOrReceived() As String
        Get
            Return strTaxIdOnPremiumPaidOrReceived
        End Get
        Set(ByVal Value As String)
            strTaxIdOnPremiumPaidOrReceived = Value
        End Set
    End Property
    Public Property SettlementDetails() As String
        Get
            Return strSettlementDetails
        End Get
        Set(ByVal Value As String)
            strSettlementDetails = Value
        End Set
    End Property
    Public Property IncomeAccountNumberUsed() As String
        Get
            Return strIncomeAccountNumberUsed
        End Get
        Set(ByVal Value As String)
            strIncomeAccountNumberUsed = Value
        End Set
    End Property
    Public ReadOnly Property Expired() As Boolean
        Get
            ' The expiry date must be strictly earlier than today, so a contract expiring today is
            ' not yet expired.
            Return dteExpiryDate < Today()
        End Get
    End Property

    Public ReadOnly Property Expired(ByVal argDate As Date) As Boolean
        Get
            ' Same strict comparison as above, so a contract is not expired on its own expiry
            ' date.
            Return dteExpiryDate < argDate
        End Get
    End Property

    Public ReadOnly Property AssociationsIDs() As ArrayList
        Get
            Dim arlAssociationsIDs As New ArrayList
            ' Scans every asset in CurrentEntity and keeps the other derivatives that are current
            ' as of today and share this contract's asset class number and code. This contract's
            ' own ID is excluded, so a lone contract yields an empty list. The code comparison is
            ' case-sensitive and relies on the Code setter's upper-casing.
            For Each objAsset As Asset In CurrentEntity.AssetCollection.Items
                If TypeOf objAsset Is FinancialDerivative _
                            AndAlso objAsset.Status(Today()) = AssetStatus.Current _
                            AndAlso objAsset.AssetClassNumber.Equals(Me.AssetClassNumber) _
                            AndAlso DirectCast(objAsset, FinancialDerivative).Code.Equals(Me.Code) _
                            AndAlso Not objAsset.ID.Equals(Me.ID) Then
                    arlAssociationsIDs.Add(objAsset.ID)
                End If
            Next
            Return arlAssociationsIDs
        End Get
    End Property
    Public Property DisplayedAs() As String
        Get
            Return strDisplayedAs
        End Get
        Set(ByVal Value As String)
            strDisplayedAs = Value
        End Set
    End Property
#End Region

    Public Overrides Function ToString() As String
        ' Example: code XYZ on underlying ABC expiring in March at strike 1.25, in an English
        ' culture, gives "XYZ : ABC Mar 125 " followed by the DerivativeTypeCallOrPut member name.
        ' The strike is multiplied by 100 and rounded to a whole number.
        Return Me.Code & " : " & Me.UnderlyingSecurityCodeOrShortname & " " & MonthName(Me.ExpiryDate.Month, True) & " " & CStr(Decimal.Round(Me.StrikePrice * 100, 0)) & " " & Me.DerivativeTypeCallOrPut.ToString
    End Function

    Public Sub New(ByVal argClassNumber As String, ByVal argActive As Boolean)
        MyBase.New(argClassNumber, argActive)
        ' Replaces the OwnershipRecord created by the base constructor with a fresh, empty one
        ' built through the FinancialDerivative overload. Both take AssetID from ID at
        ' construction time.
        Me.OwnershipRecord = New OwnershipRecord(Me)
    End Sub

    Public ReadOnly Property CapitalGainTaxable() As Decimal
        Get
            ' The whole premium counts as taxable capital gain only when the income account used
            ' sits directly under the account referenced by "CGLTAX-CGT". Otherwise, or when no
            ' income account is found, the result is 0. Brokerage is not netted off.
            Dim strCapitalGainAccount As String = CurrentEntity.AccountReferences.Item("CGLTAX-CGT")
            Dim objIncomeAccount As Account = CurrentEntity.AccountCollection.GetAccount(IncomeAccountNumberUsed)
            If Not objIncomeAccount Is Nothing AndAlso objIncomeAccount.ParentNumber.Equals(strCapitalGainAccount) Then
                Return PremiumPaidOrReceived()
            End If
            Return 0
        End Get
    End Property

    Public ReadOnly Property CapitalGainNonTaxable() As Decimal
        Get
            ' Same test against the account referenced by "CGLNTAX-CGNT", giving the non-taxable
            ' share of the premium.
            Dim strCapitalGainAccount As String = CurrentEntity.AccountReferences.Item("CGLNTAX-CGNT")
            Dim objIncomeAccount As Account = CurrentEntity.AccountCollection.GetAccount(IncomeAccountNumberUsed)
            If Not objIncomeAccount Is Nothing AndAlso objIncomeAccount.ParentNumber.Equals(strCapitalGainAccount) Then
                Return PremiumPaidOrReceived()
            End If
            Return 0
        End Get
    End Property


End Class
