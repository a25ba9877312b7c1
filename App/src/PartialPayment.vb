' Holds one payment made against a liability: its date, amount and fee, the tax on each, and the
' tax type IDs for each. It also works out how much of the payment goes into the cost base. Both
' constructors pass the prefix "PPY" to ManageInvestObjectBase. PartialPaymentHistory assigns Key
' when it stores a payment. CapitalisedCostBase looks up the tax types in the current entity's
' ConsumptionTaxCollection on every call, so its result follows any later change to those tax
' types.
Option Explicit On 
Option Strict On
Imports Microsoft.VisualBasic

''' <summary>
''' Class to represent a partial payment of a liability
''' </summary>
''' <remarks></remarks>
<Serializable()> _
Public Class PartialPayment
    Inherits ManageInvestObjectBase

    Private ObjDate As Date
    ''' <summary>
    ''' Set by PartialPaymentHistory.AddPartialPayment; the history's ContainsKey compares this
    ''' value to find sequence numbers already in use.
    ''' </summary>
    Private ObjKey As PartialPaymentKey

    Private decAmount As Decimal
    Private decTaxOnAmount As Decimal
    Private strTaxTypeOnAmountID As String

    'Security trading has a fee
    Private decFee As Decimal
    Private strTaxOnFeeID As String
    'Amount of tax paid on the fee
    Private decTaxAmountOnFee As Decimal

    'discretionary user entry memo field
    Private strMemo As String

    'ID of partial payment transaction in pooled portfolios
    Private StrTransactionID As String

    'lock object for transactions
    Private ObjTransactionLock As New Object

    Public Property Key() As PartialPaymentKey
        Get
            Return ObjKey
        End Get
        Set(ByVal Value As PartialPaymentKey)
            ObjKey = Value
        End Set
    End Property

    Public Property PayDate() As Date
        Get
            Return ObjDate
        End Get
        Set(ByVal Value As Date)
            ObjDate = Value
        End Set
    End Property

    Public Property Amount() As Decimal
        Get
            Return decAmount
        End Get
        Set(ByVal Value As Decimal)
            decAmount = Value
        End Set
    End Property

    Public Property TaxOnAmount() As Decimal
        Get
            Return decTaxOnAmount
        End Get
        Set(ByVal Value As Decimal)
            decTaxOnAmount = Value
        End Set
    End Property

    Public Property TaxTypeOnAmountID() As String
        Get
            Return strTaxTypeOnAmountID
        End Get
        Set(ByVal Value As String)
            strTaxTypeOnAmountID = Value
        End Set
    End Property

    Public Property Fee() As Decimal
        Get
            Return decFee
        End Get
        Set(ByVal Value As Decimal)
            decFee = Value
        End Set
    End Property

    Public Property TaxTypeOnFeeID() As String
        Get
            Return strTaxOnFeeID
        End Get
        Set(ByVal Value As String)
            strTaxOnFeeID = Value
        End Set
    End Property

    ''' <summary>
    ''' PartialPaymentHistory.Remove deletes a payment only when this value matches the ID it is
    ''' given. The full constructor sets it to an empty string, while the parameterless one leaves
    ''' it unset.
    ''' </summary>
    Public Property TransactionID() As String
        Get
            Return StrTransactionID
        End Get
        Set(ByVal value As String)
            StrTransactionID = value
        End Set
    End Property

    Public Property TaxAmountOnFee() As Decimal
        Get
            Return decTaxAmountOnFee
        End Get
        Set(ByVal Value As Decimal)
            decTaxAmountOnFee = Value
        End Set
    End Property

    Public Property Memo() As String
        Get
            Return strMemo
        End Get
        Set(ByVal Value As String)
            strMemo = Value

        End Set
    End Property

    Public Sub New()
        MyBase.New("PPY")
    End Sub

    ''' <summary>
    ''' The arguments give the payment's tax type before its tax amount, but the fee's tax type
    ''' after the fee itself; the assignments below map each argument to its property.
    ''' </summary>
    Public Sub New(ByVal ArgDate As Date, ByVal ArgAmountOfPayment As Decimal, _
                   ByVal ArgTaxTypeOnPaymentID As String, ByVal ArgTaxAmountOnPayment As Decimal, ByVal ArgFee As Decimal, ByVal ArgTaxTypeOnFeeID As String, ByVal ArgTaxAmountOnFee As Decimal)

        MyBase.New("PPY")
        PayDate = ArgDate
        Amount = ArgAmountOfPayment
        TaxOnAmount = ArgTaxAmountOnPayment
        TaxTypeOnAmountID = ArgTaxTypeOnPaymentID
        Fee = ArgFee
        TaxTypeOnFeeID = ArgTaxTypeOnFeeID
        TaxAmountOnFee = ArgTaxAmountOnFee
        TransactionID = ""

    End Sub

    ''' <summary>
    ''' Cost base is the amount plus the fee, plus whatever share of each tax cannot be claimed back
    ''' as an input credit. For example, take amount 1000, fee 20 and tax 100 on the amount at 75%
    ''' input credit: that adds 25. Tax of 2 on the fee at 100% credit adds 0. The result is 1045.
    ''' </summary>
    Public ReadOnly Property CapitalisedCostBase() As Decimal
        Get
            Dim decResult As Decimal

            'portion of the tax that cannot be claimed as an input credit
            Dim decInputCreditPercentAmount As Decimal
            Dim decInputCreditPercentFee As Decimal
            ' Amount and fee are always counted in full; the taxes are added below only when their
            ' tax types resolve.
            decResult = Amount + Fee

            Dim decAmount As Decimal = Me.Amount
            Dim decTaxOnAmount As Decimal = Me.TaxOnAmount
            Dim decFee As Decimal = Me.Fee
            Dim decTaxAmountOnFee As Decimal = Me.TaxAmountOnFee


            'cost base here does not include tax that may be claimed on this asset
            If TypeOf GlobalValues.CurrentEntity.ConsumptionTaxCollection.GetObjectById(Me.TaxTypeOnAmountID) Is ConsumptionTax Then
                decInputCreditPercentAmount = CType(GlobalValues.CurrentEntity.ConsumptionTaxCollection.GetObjectById(Me.TaxTypeOnAmountID), ConsumptionTax).InputCreditPercent / 100D
                ' InputCreditPercent is stored as a percentage, hence the division by 100 above.
                ' Only the share not covered by the credit is added.
                decResult += decTaxOnAmount * (1D - decInputCreditPercentAmount)
            End If

            ' The fee's tax is checked separately because the fee may carry a different tax type
            ' from the payment.
            If TypeOf GlobalValues.CurrentEntity.ConsumptionTaxCollection.GetObjectById(Me.TaxTypeOnFeeID) Is ConsumptionTax Then
                decInputCreditPercentFee = CType(GlobalValues.CurrentEntity.ConsumptionTaxCollection.GetObjectById(Me.TaxTypeOnFeeID), ConsumptionTax).InputCreditPercent / 100D
                decResult += decTaxAmountOnFee * (1D - decInputCreditPercentFee)

            End If

            Return decResult

        End Get
    End Property

End Class
