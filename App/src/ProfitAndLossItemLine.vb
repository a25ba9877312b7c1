''' <summary>
''' Stores the account number of one profit and loss item row without changing it.
''' </summary>
Public Class ProfitAndLossItemLine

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
