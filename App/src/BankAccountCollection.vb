''' <summary>
''' Manages BankAccount objects and keeps each one tied to its own general ledger account. Add
''' stores the bank account, creates a child ledger account under the cash-at-bank account, and
''' writes that account's number back into the bank account. The other members search Items for a
''' matching account, the primary flag or a ledger number.
''' </summary>
<Serializable()> Public Class BankAccountCollection
    Inherits ManageInvestCollectionBase
    Private ObjTransactionLock As New Object
    Public Sub New()
        MyBase.New("BAC")
    End Sub
    ''' <summary>
    ''' Renames the matching ledger account to the bank account's ToString text, sets its
    ''' RollToAccountNumber to its own number, marks it active and stores it through Update. Only
    ''' the first match is changed.
    ''' </summary>
    Public Sub UpdateGL(ByVal Ba As BankAccount)
        For Each objAcc As Account In GlobalValues.CurrentEntity.AccountCollection.Items
            If objAcc.Number = Ba.GLAccountNumber Then
                objAcc.Name = Ba.ToString
                objAcc.RollToAccountNumber = objAcc.Number
                objAcc.Active = True
                GlobalValues.CurrentEntity.AccountCollection.Update(objAcc)
                Exit Sub
            End If
        Next
    End Sub
    Public Function ContainsBankAccount(ByVal BA As BankAccount) As Boolean
        For Each ObjBA As BankAccount In Items
            If ObjBA.FinancialInstitution.Equals(BA.FinancialInstitution) And ObjBA.AccountNumber.Equals(BA.AccountNumber) Then Return True
        Next
        Return False
    End Function
    Public Function PrimaryExists() As Boolean
        For Each objBA As BankAccount In Items
            If objBA.IsPrimary = True Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Clears only the first primary account found, which is enough while at most one account is
    ''' marked primary.
    ''' </summary>
    Public Sub ClearPrimary()
        For Each ObjBA As BankAccount In Items
            If ObjBA.IsPrimary Then
                ObjBA.IsPrimary = False
                Exit Sub
            End If
        Next
    End Sub
    Public Function IsBankAccount(ByVal Acc As Account) As Boolean
        Dim StrAccNo As String = Acc.Number
        For Each ObjBA As BankAccount In Items
            If ObjBA.GLAccountNumber.Equals(StrAccNo) Then Return True
        Next

        Return False
    End Function
    Public Function GetBankAccount(ByVal GLNumber As String) As BankAccount
        For Each ObjBA As BankAccount In Items
            If ObjBA.GLAccountNumber.Equals(GLNumber) Then Return ObjBA
        Next
        Return Nothing
    End Function
    Public Function GetPrimaryAccount() As BankAccount
        For Each objBA As BankAccount In Items
            If objBA.IsPrimary = True Then
                Return objBA
            End If
        Next
        Return Nothing
    End Function
    Public Overrides Function Add(ByVal argItem As ManageInvestObjectBase) As ManageInvestObjectBase
        Dim ObjAddedBA As BankAccount = MyBase.Add(argItem)
        ' Account 11010 is the parent when it exists. Otherwise the last account named Cash at
        ' Bank is used, and if there is none, 11010 is kept.
        Dim StrCashAtBankNumber As String = "11010"
        Dim ObjAccount As Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(StrCashAtBankNumber)
        If ObjAccount Is Nothing Then
            For Each ObjAcc As Account In GlobalValues.CurrentEntity.AccountCollection.Items
                If ObjAcc.Name.Equals("Cash at Bank") Then
                    StrCashAtBankNumber = ObjAcc.Number
                End If
            Next
        End If
        ' The new ledger number joins the parent number and the bank account's IdNo with a hyphen,
        ' so IdNo 00001 under 11010 gives 11010-00001.
        Dim ObjAccNew As New Account(StrCashAtBankNumber & "-" & ObjAddedBA.IdNo, "", ObjAddedBA.FinancialInstitution & ":" & ObjAddedBA.AccountNumber, AccountType.Asset, False, Nothing, Nothing, Nothing, Nothing, True, False)
        ObjAccNew.ParentNumber = StrCashAtBankNumber
        ObjAddedBA.GLAccountNumber = ObjAccNew.Number
        ' Returns the ledger account from AccountCollection.Add, not the bank account that was
        ' stored.
        Return GlobalValues.CurrentEntity.AccountCollection.Add(ObjAccNew)
    End Function
End Class
