''' <summary>
''' Holds one investor's allocation as a fraction and a money amount, each mirrored in a display
''' control. Setting PercentageAmount to 0.25 shows 25, and reading it reparses the text box and
''' divides by 100, so typed edits come back. MoneyAmount stores the value rounded to two places,
''' but its label shows the unrounded value as currency in the entity's culture.
''' </summary>
Public Class InvestorAllocationLine

    Private decPercentageAmount As Decimal
    Public Property PercentageAmount() As Decimal
        Get
            decPercentageAmount = CDec(Me.dtxAllocation.Text) / 100
            Return decPercentageAmount
        End Get
        Set(ByVal Value As Decimal)
            decPercentageAmount = Value
            Me.dtxAllocation.Text = (Value * 100).ToString
        End Set
    End Property
    Private decMoneyAmount As Decimal
    Public Property MoneyAmount() As Decimal
        Get
            Return decMoneyAmount
        End Get
        Set(ByVal Value As Decimal)
            decMoneyAmount = Decimal.Round(Value, 2)
            Me.lblAmount.Text = Value.ToString("c", GlobalValues.CurrentEntity.CultureInfo)
        End Set
    End Property
    Private strAccountNumber As String
    Public Property AccountNumber() As String
        Get
            Return strAccountNumber
        End Get
        Set(ByVal Value As String)
            strAccountNumber = Value
        End Set
    End Property


End Class
