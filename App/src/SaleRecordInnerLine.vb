''' <summary>
''' Holds one asset's part of a sale: units held and sold, cost base, total profit, the taxable and
''' non-taxable split, a rule ID, and colours for showing the amounts. CreateJournal reads
''' NumberOfUnitsSold, CostBase and the two profit amounts; the other members are only stored here.
''' </summary>
<Serializable()> Public Class SaleRecordInnerLine

#Region "Constructor"
    Private ObjTransactionLock As New Object
    Sub New()
        ' Sets RuleId to "" so that a new line never carries Nothing for it.
        RuleId = ""
    End Sub
#End Region

#Region "          Properties   "

    Private strAssetID As String
    Property AssetID() As String
        Get
            Return strAssetID
        End Get
        Set(ByVal Value As String)
            strAssetID = Value
        End Set
    End Property

    Private strAssetLabelText As String
    Property AssetLabelText() As String
        Get
            Return strAssetLabelText
        End Get
        Set(ByVal Value As String)
            strAssetLabelText = Value
        End Set
    End Property


    Private decCostBase As Decimal
    ''' <summary>
    ''' Treated by CreateJournal as a per-unit amount: the asset credit is NumberOfUnitsSold ×
    ''' CostBase rounded to 2 places, for example 40 × 1.2345 = 49.38.
    ''' </summary>
    Property CostBase() As Decimal
        Get
            Return decCostBase
        End Get
        Set(ByVal Value As Decimal)
            decCostBase = Value
        End Set
    End Property

    Private clrCostBaseColor As Color
    ''' <summary>
    ''' Display colour only; no calculation here depends on it.
    ''' </summary>
    Property CostBaseColor() As Color
        Get
            Return clrCostBaseColor
        End Get
        Set(ByVal Value As Color)
            clrCostBaseColor = Value
        End Set
    End Property

    Private decNumberOfUnitsHeldBeforeSale As Decimal
    ''' <summary>
    ''' Not read when the journal is built; it is stored with the line alongside the sold count.
    ''' </summary>
    Property NumberOfUnitsHeldBeforeSale() As Decimal
        Get
            Return decNumberOfUnitsHeldBeforeSale
        End Get
        Set(ByVal Value As Decimal)
            decNumberOfUnitsHeldBeforeSale = Value
        End Set
    End Property

    Private decNumberOfUnitsSold As Decimal
    ''' <summary>
    ''' When this is zero, CreateJournal skips the whole line, including its asset credit and both
    ''' gain amounts.
    ''' </summary>
    Property NumberOfUnitsSold() As Decimal
        Get
            Return decNumberOfUnitsSold
        End Get
        Set(ByVal Value As Decimal)
            decNumberOfUnitsSold = Value
        End Set
    End Property


    Private decProfitTotal As Decimal
    Property ProfitTotal() As Decimal
        Get
            Return decProfitTotal
        End Get
        Set(ByVal Value As Decimal)
            decProfitTotal = Value
        End Set
    End Property

    Private strRuleID As String
    Property RuleId() As String
        Get
            Return strRuleID
        End Get
        Set(ByVal Value As String)
            strRuleID = Value
        End Set
    End Property

    Private decTaxableAmount As Decimal
    ''' <summary>
    ''' CreateJournal adds this across all lines with units sold and rounds the sum once, rather
    ''' than rounding each line.
    ''' </summary>
    Property TaxableProfitLossAmount() As Decimal
        Get
            Return decTaxableAmount
        End Get
        Set(ByVal Value As Decimal)
            decTaxableAmount = Value
        End Set
    End Property

    Private clrTaxableAmountColor As Color
    Property TaxableAmountColor() As Color
        Get
            Return clrTaxableAmountColor
        End Get
        Set(ByVal Value As Color)
            clrTaxableAmountColor = Value
        End Set
    End Property

    Private decNonTaxableAmount As Decimal
    ''' <summary>
    ''' Summed like the taxable amount, into a separate non-taxable capital gain credit.
    ''' </summary>
    Property NonTaxableProfitLossAmount() As Decimal
        Get
            Return decNonTaxableAmount
        End Get
        Set(ByVal Value As Decimal)
            decNonTaxableAmount = Value
        End Set
    End Property

    Private clrNonTaxableAmountColor As Color
    Property NonTaxableAmountColor() As Color
        Get
            Return clrNonTaxableAmountColor
        End Get
        Set(ByVal Value As Color)
            clrNonTaxableAmountColor = Value
        End Set
    End Property

#End Region

End Class
