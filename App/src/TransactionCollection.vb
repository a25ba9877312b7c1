''' <summary>
''' The entity's posted transactions. Transaction.Process adds to it, which gives each transaction
''' its ID ("TRN" and a counter).
''' </summary>
<Serializable()> Public Class TransactionCollection
    Inherits ManageInvestCollectionBase

    Private ObjTransactionLock As New Object

    Public Sub New()
        MyBase.New("TRN", 5)
    End Sub

    ''' <summary>
    ''' The transactions as a new list, like Items. With argIncludeYearEnd False the transactions of
    ''' an end of period rollover are left out, as Account.BalanceOn does with the same flag.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal argIncludeYearEnd As Boolean) As ArrayList
        Get
            Dim arlTransactions As ArrayList = Me.Items
            If Not argIncludeYearEnd Then
                Dim objTransaction As Transaction
                For Each objTransaction In Me.Items
                    If objTransaction.IsYearEndTransaction Then arlTransactions.Remove(objTransaction)
                Next
            End If
            Return arlTransactions
        End Get
    End Property
End Class
