''' <summary>
''' Records one sale of units of an asset, identified by asset class number and asset code, together
''' with its price, costs, taxes and gain figures. The per-asset detail sits in InnerLines as
''' SaleRecordInnerLine objects. SaleTransactionCreator.CreateJournal reads these values to build
''' the general journal for the sale. SaleRecordCollection filters records by class, code and
''' period, and the comparers sort them by code or date.
''' </summary>
<Serializable()> Public Class SaleRecord
    Inherits ManageInvestObjectBase

#Region "      Properties  "
    Private ObjTransactionLock As New Object

    Private strAssetClassNumber As String
    Property AssetClassNumber() As String
        Get
            Return strAssetClassNumber
        End Get
        Set(ByVal Value As String)
            strAssetClassNumber = Value
        End Set
    End Property

    Private strAssetCode As String
    Property AssetCode() As String
        Get
            ' Returns "" rather than Nothing, so the comparers and SaleRecordCollection can call
            ' CompareTo and Equals on it without a null check.
            If strAssetCode IsNot Nothing Then
                Return strAssetCode
            Else
                Return ""
            End If
        End Get
        Set(ByVal Value As String)
            strAssetCode = Value
        End Set
    End Property

    Private colAssetsInvolved As ArrayList
    ''' <summary>
    ''' The constructor sets this to an empty list, but the setter accepts Nothing, which would
    ''' replace it.
    ''' </summary>
    Property AssetsInvolved() As ArrayList
        Get
            Return colAssetsInvolved
        End Get
        Set(ByVal Value As ArrayList)
            colAssetsInvolved = Value
        End Set
    End Property

    Private decTotalNumberOfUnits As Decimal
    Property TotalNumberOfUnitsSold() As Decimal
        Get
            Return decTotalNumberOfUnits
        End Get
        Set(ByVal Value As Decimal)
            decTotalNumberOfUnits = Value
        End Set
    End Property

    Private decSalePricePerUnit As Decimal
    ''' <summary>
    ''' CreateJournal multiplies this by TotalNumberOfUnitsSold to get gross proceeds, then
    ''' subtracts CostOfSaleExTax and TotalTaxOnSale; for example 100 units at 2.50 with cost 10 and
    ''' tax 5 gives 235.00 debited to the bank account.
    ''' </summary>
    Property SalePricePerUnit() As Decimal
        Get
            Return decSalePricePerUnit
        End Get
        Set(ByVal Value As Decimal)
            decSalePricePerUnit = Value
        End Set
    End Property

    Private dteSaleDate As Date
    Property SaleDate() As Date
        Get
            Return dteSaleDate
        End Get
        Set(ByVal Value As Date)
            dteSaleDate = Value
        End Set
    End Property

    Private decCostOfSaleExTax As Decimal
    Property CostOfSaleExTax() As Decimal
        Get
            Return decCostOfSaleExTax
        End Get
        Set(ByVal Value As Decimal)
            decCostOfSaleExTax = Value
        End Set
    End Property


    Private strTaxIDOnCostOfSale As String
    ''' <summary>
    ''' CreateJournal calls Trim on this, so it must not be Nothing when a journal is built; an
    ''' empty or blank value skips the tax-paid line.
    ''' </summary>
    Property TaxIDOnCostOfSale() As String
        Get
            Return strTaxIDOnCostOfSale
        End Get
        Set(ByVal Value As String)
            strTaxIDOnCostOfSale = Value
        End Set
    End Property


    Private decTotalTaxOnSale As Decimal
    Property TotalTaxOnSale() As Decimal
        Get
            Return decTotalTaxOnSale
        End Get
        Set(ByVal Value As Decimal)
            decTotalTaxOnSale = Value
        End Set
    End Property

    Private decExpensedTaxAmountOnCostOfSale As Decimal
    Property ExpensedTaxAmountOnCostOfSale() As Decimal
        Get
            Return decExpensedTaxAmountOnCostOfSale
        End Get
        Set(ByVal Value As Decimal)
            decExpensedTaxAmountOnCostOfSale = Value
        End Set
    End Property

    Private decPaidTaxAmountOnCostOfSale As Decimal
    ''' <summary>
    ''' Debited to the consumption tax's paid account by CreateJournal, but only when
    ''' TaxIDOnCostOfSale is set and this amount is nonzero.
    ''' </summary>
    Property PaidTaxAmountOnCostOfSale() As Decimal
        Get
            Return decPaidTaxAmountOnCostOfSale
        End Get
        Set(ByVal Value As Decimal)
            decPaidTaxAmountOnCostOfSale = Value
        End Set
    End Property


    Private decCapGainLossTotal As Decimal
    ''' <summary>
    ''' CreateJournal does not read this or the two split totals below; it takes the taxable and
    ''' non-taxable gains by summing the inner lines instead.
    ''' </summary>
    Property CapitalGainLossTotal() As Decimal
        Get
            Return decCapGainLossTotal
        End Get
        Set(ByVal Value As Decimal)
            decCapGainLossTotal = Value
        End Set
    End Property

    Private decCapGainTaxable As Decimal
    Property CapGainLossTaxable() As Decimal
        Get
            Return decCapGainTaxable
        End Get
        Set(ByVal Value As Decimal)
            decCapGainTaxable = Value
        End Set
    End Property


    Private decCapGainNonTaxable As Decimal
    Property CapGainLossNonTaxable() As Decimal
        Get
            Return decCapGainNonTaxable
        End Get
        Set(ByVal Value As Decimal)
            decCapGainNonTaxable = Value
        End Set
    End Property

    Private strTransactionID As String
    Property TransactionID() As String
        Get
            Return strTransactionID
        End Get
        Set(ByVal Value As String)
            strTransactionID = Value
        End Set
    End Property

    Private colInnerLines As ArrayList
    ''' <summary>
    ''' Holds SaleRecordInnerLine objects; CreateJournal credits one asset account for each line
    ''' with units sold.
    ''' </summary>
    Property InnerLines() As ArrayList
        Get
            Return colInnerLines
        End Get
        Set(ByVal Value As ArrayList)
            colInnerLines = Value
        End Set
    End Property

    Private strBankAccountID As String
    ''' <summary>
    ''' Looked up in CurrentEntity.BankAccountCollection by CreateJournal, which needs the account's
    ''' GL number for the net cash line.
    ''' </summary>
    Property BankAccountID() As String
        Get
            Return strBankAccountID
        End Get
        Set(ByVal Value As String)
            strBankAccountID = Value
        End Set
    End Property

    Private objRule As CapitalGainRule
    Property CapitalGainRule() As CapitalGainRule
        Get
            Return objRule
        End Get
        Set(ByVal Value As CapitalGainRule)
            objRule = Value
        End Set
    End Property


#End Region

#Region "Constructor"
    Sub New()
        ' Passes "SAL" to ManageInvestObjectBase, the same value SaleRecordCollection passes to
        ' its base.
        MyBase.New("SAL")
        InnerLines = New ArrayList
        AssetsInvolved = New ArrayList
    End Sub
#End Region

    Public Overrides Function ToString() As String
        ' Uses the short date pattern "d" under the current entity's culture, so the text changes
        ' with that culture.
        Return TotalNumberOfUnitsSold & " units sold on " & SaleDate.ToString("d", CurrentEntity.CultureInfo)
    End Function
End Class
