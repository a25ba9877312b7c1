''' <summary>
''' Records one event that closes all or part of a short position on a FinancialStandard. It holds
''' the event's date, units, cost per unit, taxes, brokerage, capitalised cost and profit or loss,
''' plus the bank account, income account and Transaction tied to it. CompareTo orders events by
''' DateOfTransaction, so collections of them sort chronologically. Reverse undoes an event in a set
''' order: units owned are adjusted first, the event is dropped from its asset and the asset is
''' saved, and only then is the linked Transaction reversed. A message box reports each outcome.
''' </summary>
<Serializable()> Public Class ShortPositionClosing
    Implements IComparable

#Region "Instance Variables" 'transient

    Private dteDateOfTxn As Date
    Private decCostPerUnit As Decimal
    Private decNumberOfUnits As Decimal
    Private strTaxIDOnPurchasePrice As String
    Private decTaxAmountOnPurchase As Decimal
    Private decBrokerage As Decimal
    Private strTaxIDOnBrokerage As String
    Private decTaxAmountOnBrokerage As Decimal
    Private decCapitalisedCost As Decimal
    Private decProfitOrLoss As Decimal
    Private enuTransactionGenerated As TransactionType
    Private strBankAccountId As String
    Private strIncomeAccountNumber As String
    Private strAssetID As String
    ''' <summary>
    ''' ID of the Transaction recorded for this event, which Reverse looks up to undo it.
    ''' </summary>
    Private strTransactionID As String

#End Region

#Region "Properties"

    Public Property AssetID() As String
        Get
            Return strAssetID
        End Get
        Set(ByVal Value As String)
            strAssetID = Value
        End Set
    End Property


    Public Property DateOfTransaction() As Date
        Get
            Return dteDateOfTxn
        End Get
        Set(ByVal Value As Date)
            dteDateOfTxn = Value
        End Set
    End Property

    Public Property CostPerUnit() As Decimal
        Get
            Return decCostPerUnit
        End Get
        Set(ByVal Value As Decimal)
            decCostPerUnit = Value
        End Set
    End Property

    Public Property NumberOfUnits() As Decimal
        Get
            Return decNumberOfUnits
        End Get
        Set(ByVal Value As Decimal)
            decNumberOfUnits = Value
        End Set
    End Property


    Public Property TaxIDOnPurchasePrice() As String
        Get
            Return strTaxIDOnPurchasePrice
        End Get
        Set(ByVal Value As String)
            strTaxIDOnPurchasePrice = Value
        End Set
    End Property

    Public Property TaxAmountOnPurchasePrice() As Decimal
        Get
            Return decTaxAmountOnPurchase
        End Get
        Set(ByVal Value As Decimal)
            decTaxAmountOnPurchase = Value
        End Set
    End Property

    Public Property Brokerage() As Decimal
        Get
            Return decBrokerage
        End Get
        Set(ByVal Value As Decimal)
            decBrokerage = Value
        End Set
    End Property
    Public Property TaxIDOnBrokerage() As String
        Get
            Return strTaxIDOnBrokerage
        End Get
        Set(ByVal Value As String)
            strTaxIDOnBrokerage = Value
        End Set
    End Property
    Public Property TaxAmountOnBrokerage() As Decimal
        Get
            Return decTaxAmountOnBrokerage
        End Get
        Set(ByVal Value As Decimal)
            decTaxAmountOnBrokerage = Value
        End Set
    End Property
    Public Property CapitalisedCost() As Decimal
        Get
            Return decCapitalisedCost
        End Get
        Set(ByVal Value As Decimal)
            decCapitalisedCost = Value
        End Set
    End Property

    Public Property ProfitOrLossAmount() As Decimal
        Get
            Return decProfitOrLoss
        End Get
        Set(ByVal Value As Decimal)
            decProfitOrLoss = Value
        End Set
    End Property

    Public Property TransactionGenerated() As TransactionType
        Get
            Return enuTransactionGenerated
        End Get
        Set(ByVal Value As TransactionType)
            enuTransactionGenerated = Value
        End Set
    End Property

    Public Property BankAccountID() As String
        Get
            Return strBankAccountId
        End Get
        Set(ByVal Value As String)
            strBankAccountId = Value
        End Set
    End Property
    Public Property IncomeAccountNumber() As String
        Get
            Return strIncomeAccountNumber
        End Get
        Set(ByVal Value As String)
            strIncomeAccountNumber = Value
        End Set
    End Property
    Public Property TransactionID() As String
        Get
            Return strTransactionID
        End Get
        Set(ByVal Value As String)
            strTransactionID = Value
        End Set
    End Property

    ''' <summary>
    ''' argOther must be a ShortPositionClosing: any other type throws InvalidCastException on the
    ''' assignment, and Nothing throws NullReferenceException when its date is read. A date earlier
    ''' than the other's returns a negative number.
    ''' </summary>
    Public Function CompareTo(ByVal argOther As Object) As Integer Implements System.IComparable.CompareTo
        Dim objOther As ShortPositionClosing = argOther
        Return Me.DateOfTransaction.CompareTo(objOther.DateOfTransaction)
    End Function

#End Region

    Public Sub Reverse()
        ' AssetID must name a FinancialStandard. Setting Item goes through NumberOfUnitsOwned, so
        ' subtracting NumberOfUnits also shifts every later ownership record by the same amount.
        ' For example, 500 owned on the date with 100 units in this event leaves 400, and a later
        ' record of 600 becomes 500.
        Dim objAsset As FinancialStandard = CurrentEntity.AssetCollection.GetObjectById(Me.AssetID)
        'Reduce the short position to what it will be without this event
        objAsset.Item(Me.DateOfTransaction) = objAsset.Item(Me.DateOfTransaction) - Me.NumberOfUnits
        objAsset.ShortPositionClosingCollection.Remove(Me)
        ' The asset is saved and the first message is shown before the Transaction is examined, so
        ' these changes stand even if the Transaction reversal below fails.
        CurrentEntity.AssetCollection.Update(objAsset)
        MessageBox.Show("The effects of this event have been reversed.", "Reversed", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Dim objTransaction As Transaction = CurrentEntity.TransactionCollection.GetObjectById(TransactionID)
        ' A Transaction already marked Reversed is left alone so it is not reversed twice;
        ' otherwise Reverse(True) reports success through its Boolean result.
        If Not objTransaction.Reversed Then
            If objTransaction.Reverse(True) Then
                MessageBox.Show("The transaction recorded as part of this event has been reversed.", "Reversed", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("The transaction recorded as part of this event could not be reversed automatically.", "Reversal Failed", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            MessageBox.Show("It looks like the transaction recorded as part of this event has already been reversed" & vbNewLine & "and will not be reversed now.", "Transaction Already Reversed", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

End Class
