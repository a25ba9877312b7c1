''' <summary>
''' Holds a bank account's identifying details and links it to a general ledger Account through
''' GLAccountNumber. Balances and the active flag are not stored here. Each read walks
''' GlobalValues.CurrentEntity.AccountCollection, takes the first Account whose Number equals
''' GLAccountNumber, and asks that account. BankAccountCollection.Add sets GLAccountNumber to a
''' newly created ledger account, and UpdateGL names that account after ToString.
''' </summary>
<Serializable()> Public Class BankAccount
    Inherits ManageInvestObjectBase
    Private strFinancialInstitution As String
    Private strAccountNumber As String
    Private strName As String
    Private strBranch As String
    Private strGLAccountNumber As String
    Private strBusinessCardID As String
    Private strBankCode As String
    Private strSWIFTCode As String


    Private ObjTransactionLock As New Object
    Private blnIsPrimary As Boolean

    Public Property IsPrimary() As Boolean
        Get
            Return blnIsPrimary
        End Get
        Set(ByVal Value As Boolean)
            blnIsPrimary = Value
        End Set
    End Property
    Public Property FinancialInstitution() As String
        Get
            Return strFinancialInstitution
        End Get
        Set(ByVal Value As String)
            strFinancialInstitution = Value
        End Set
    End Property
    Public Property AccountNumber() As String
        Get
            Return strAccountNumber
        End Get
        Set(ByVal Value As String)
            strAccountNumber = Value
        End Set
    End Property
    Public Property Name() As String
        Get
            Return strName
        End Get
        Set(ByVal Value As String)
            strName = Value
        End Set
    End Property
    Public Property Branch() As String
        Get
            Return strBranch
        End Get
        Set(ByVal Value As String)
            strBranch = Value
        End Set
    End Property
    Public Property GLAccountNumber() As String
        Get
            Return strGLAccountNumber
        End Get
        Set(ByVal Value As String)
            strGLAccountNumber = Value
        End Set
    End Property
    Public Property BusinessCardID() As String
        Get
            Return strBusinessCardID
        End Get
        Set(ByVal Value As String)
            strBusinessCardID = Value
        End Set
    End Property
    ''' <summary>
    ''' This is the default property, so indexing an instance by a date returns this balance. When
    ''' no ledger account carries GLAccountNumber, the Decimal default of 0 is returned.
    ''' </summary>
    Default Public ReadOnly Property BankBalance(ByVal DateAsAt As Date) As Decimal
        Get
            Dim CalculatedBalance As Decimal
            For Each AnAccount As Account In GlobalValues.CurrentEntity.AccountCollection.Items
                If AnAccount.Number.Equals(GLAccountNumber) Then
                    CalculatedBalance = AnAccount.BalanceOn(DateAsAt, True)
                    Exit For
                End If
            Next
            Return CalculatedBalance
        End Get
    End Property
    ''' <summary>
    ''' Uses the same lookup as BankBalance but calls MorningBalanceOn, and returns 0 when no ledger
    ''' account matches.
    ''' </summary>
    Public ReadOnly Property MorningBalance(ByVal DateAsAt As Date) As Decimal
        Get
            Dim CalculatedBalance As Decimal = 0
            For Each AnAccount As Account In GlobalValues.CurrentEntity.AccountCollection.Items
                If AnAccount.Number.Equals(GLAccountNumber) Then
                    CalculatedBalance = AnAccount.MorningBalanceOn(DateAsAt, True)
                    Exit For
                End If
            Next
            Return CalculatedBalance
        End Get
    End Property
    ''' <summary>
    ''' Returns False when no ledger account matches, so an unlinked bank account reads as inactive.
    ''' </summary>
    Public ReadOnly Property IsActive() As Boolean
        Get
            Dim blnTmp As Boolean
            For Each AnAccount As Account In GlobalValues.CurrentEntity.AccountCollection.Items
                If AnAccount.Number.Equals(GLAccountNumber) Then
                    blnTmp = AnAccount.Active
                    Exit For
                End If
            Next
            Return blnTmp
        End Get
    End Property
    Public Property BankCode() As String
        Get
            Return strBankCode
        End Get
        Set(ByVal Value As String)
            strBankCode = Value
        End Set
    End Property
    Public Property SWIFTCode() As String
        Get
            Return strSWIFTCode
        End Get
        Set(ByVal Value As String)
            strSWIFTCode = Value
        End Set
    End Property
    Public Sub New(ByVal argFinancialInstName As String, ByVal argAccountNumber As String, ByVal argName As String, _
            ByVal argBranch As String, ByVal argGLAccountNumber As String, _
            ByVal argBankCode As String, ByVal argSWIFTCode As String)
        ' Registers the object under prefix BAC. BusinessCardID starts as an empty string and
        ' IsPrimary starts False.
        MyBase.New("BAC")
        FinancialInstitution = argFinancialInstName
        AccountNumber = argAccountNumber
        Name = argName
        Branch = argBranch
        GLAccountNumber = argGLAccountNumber
        BusinessCardID = ""
        BankCode = argBankCode
        SWIFTCode = argSWIFTCode
    End Sub
    ''' <summary>
    ''' Institution A with account number 12345 gives A : 12345, and UpdateGL copies this text into
    ''' the ledger account's Name.
    ''' </summary>
    Public Overloads Overrides Function ToString() As String
        Return FinancialInstitution & " : " & AccountNumber
    End Function
End Class
