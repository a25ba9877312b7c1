''' <summary>
''' Holds one tax credit line of a dividend: a name, an amount, and the income and liability account
''' numbers it posts against. Dividend adds these amounts into its totals and matches their names
''' without regard to case.
''' </summary>
<Serializable()> Public Class TaxCreditLine

    Private strName As String
    Private strIncomeAccountNumber As String
    Private strLiabilityAccountNumber As String
    Private decAmount As Decimal
    Property Name As String
        Get
            Return strName
        End Get
        Set(value As String)
            strName = value
        End Set
    End Property

    Property IncomeAccountNumber() As String
        Get
            Return strIncomeAccountNumber
        End Get
        Set(ByVal value As String)
            strIncomeAccountNumber = value
        End Set
    End Property
    Property LiabilityAccountNumber() As String
        Get
            Return strLiabilityAccountNumber
        End Get
        Set(ByVal value As String)
            strLiabilityAccountNumber = value
        End Set
    End Property
    Property Amount() As Decimal
        Get
            Return decAmount
        End Get
        Set(ByVal value As Decimal)
            decAmount = value
        End Set
    End Property

    ''' <summary>
    ''' The liability account comes before the income account here, the reverse of the property
    ''' order, so swapping the two string arguments stores each account number in the other's
    ''' property.
    ''' </summary>
    Sub New(argName As String, argLiabilityAccountNumber As String, argIncomeAccountNumber As String, argAmount As Decimal)
        Name = argName
        LiabilityAccountNumber = argLiabilityAccountNumber
        IncomeAccountNumber = argIncomeAccountNumber
        Amount = argAmount
    End Sub
End Class
