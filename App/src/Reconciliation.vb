''' <summary>
''' Records bank statement reconciliations. Each Reconciliation holds a statement date and balance,
''' a period with start and end dates, a list of reconciliation items, and the ID of its bank
''' account. That account is looked up again through
''' GlobalValues.CurrentEntity.BankAccountCollection on every read. RecoComparer and CompareTo both
''' order reconciliations by statement date, and ReconciliationCollection finds them by date.
''' ReconciliationLine pairs a transaction id with a line item id.
''' </summary>
<Serializable()> Public Class RecoComparer
    Implements IComparer
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Return CType(x, Reconciliation).BankDate.CompareTo(CType(y, Reconciliation).BankDate)
    End Function
End Class
<Serializable()> Public Class Reconciliation
    Inherits ManageInvestObjectBase
    Implements IComparable
    ''' <summary>
    ''' Only the account's ID is kept, so the BankAccount property returns Nothing once that account
    ''' is no longer in the collection.
    ''' </summary>
    Private StrBankAccountId As String
    Private DteBsDate As Date
    Private DecBsAmount As Decimal
    Private ArrayListReconciliationItems As ArrayList
    Private DteStart As Date
    Private DteEnd As Date
    Private ObjTransactionLock As New Object
    Public Property StartDate() As Date
        Get
            Return DteStart
        End Get
        Set(ByVal Value As Date)
            DteStart = Value
        End Set
    End Property
    Public Property EndDate() As Date
        Get
            Return DteEnd
        End Get
        Set(ByVal Value As Date)
            DteEnd = Value
        End Set
    End Property
    Public Property ReconciliationItemsList() As ArrayList
        Get
            Return ArrayListReconciliationItems
        End Get
        Set(ByVal Value As ArrayList)
            ArrayListReconciliationItems = Value
        End Set
    End Property
    ''' <summary>
    ''' Acc must not be Nothing because its ID is read at once. The items list starts empty.
    ''' </summary>
    Public Sub New(ByVal ArgsStatementDte As Date, ByVal ArgsBankStatementBalance As Decimal, ByVal Acc As BankAccount, ByVal ArgsStartDate As Date, ByVal ArgsEndDate As Date)
        MyBase.New("REC")
        DteBsDate = ArgsStatementDte
        DecBsAmount = ArgsBankStatementBalance
        StrBankAccountId = Acc.ID
        ReconciliationItemsList = New ArrayList
        StartDate = ArgsStartDate
        EndDate = ArgsEndDate
    End Sub 'we need to know which bank account we are reconciling
    Public Property BankAccount() As BankAccount
        Get
            Return GlobalValues.CurrentEntity.BankAccountCollection.GetObjectById(StrBankAccountId)
        End Get
        Set(ByVal Value As BankAccount)
            StrBankAccountId = Value.ID
        End Set
    End Property
    Public Property BankDate() As Date
        Get
            Return DteBsDate
        End Get
        Set(ByVal Value As Date)
            DteBsDate = Value
        End Set
    End Property 'this is the date we reconcile as at
    Public Property BankAmount() As Decimal
        Get
            Return DecBsAmount
        End Get
        Set(ByVal Value As Decimal)
            DecBsAmount = Value
        End Set
    End Property 'this is the amount our bank statement says we have
    ''' <summary>
    ''' obj must be a Reconciliation. Equal statement dates compare as 0, whatever the bank account.
    ''' </summary>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
        Dim RecObj As Reconciliation = obj
        Return BankDate.CompareTo(RecObj.BankDate)
    End Function
    Public Overloads Overrides Function ToString() As String
        ' Requires the bank account to still resolve, because its ToString is called.
        Return Utilities.FormatDateAsString(BankDate) & " : " & Me.BankAccount.ToString()
    End Function
End Class
<Serializable()> Public Class ReconciliationCollection
    Inherits ManageInvestCollectionBase
    Private ObjTransactionLock As New Object
    Public Sub New()
        MyBase.New("REC", 5)
    End Sub
    Public Function Exists(ByVal Dte As Date, ByVal BankAccId As String) As Boolean
        For Each objRecon As Reconciliation In Items
            ' The bank account is only looked up when the dates match, and a stored reconciliation
            ' whose bank account no longer resolves does not match.
            If objRecon.BankDate = Dte AndAlso objRecon.BankAccount IsNot Nothing AndAlso objRecon.BankAccount.ID.Equals(BankAccId) Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Returns the first reconciliation in Items order whose statement date equals Dte, including
    ''' time of day, whatever its bank account. Returns Nothing when none matches.
    ''' </summary>
    Public Function Recon(ByVal Dte As Date) As Reconciliation
        For Each objRecon As Reconciliation In Items
            If objRecon.BankDate = Dte Then
                Return objRecon
            End If
        Next
        Return Nothing
    End Function
End Class
<Serializable()> Public Class ReconciliationLine
    ''' <summary>
    ''' Both ids start as empty strings until a constructor or setter assigns them.
    ''' </summary>
    Private strTransactionId As String = ""
    Private strLineItemId As String = ""
    Private ObjTransactionLock As New Object
    Public Property TransactionId() As String
        Get
            Return strTransactionId
        End Get
        Set(ByVal Value As String)
            strTransactionId = Value
        End Set
    End Property
    Public Property LineItemId() As String
        Get
            Return strLineItemId
        End Get
        Set(ByVal Value As String)
            strLineItemId = Value
        End Set
    End Property
    Public Sub New(ByVal ArgsTransactionId As String, ByVal ArgsLineItemId As String)
        TransactionId = ArgsTransactionId
        LineItemId = ArgsLineItemId
    End Sub
    Public Sub New()
    End Sub
End Class
