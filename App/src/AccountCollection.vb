Option Explicit On

''' <summary>
''' Accounts are held three ways: in the base Items list, keyed by "Number : Name" for display, and
''' keyed by Number for GetAccount.
''' </summary>
<Serializable()> Public Class AccountCollection
    Inherits ManageInvestCollectionBase

    ' Summary description for AccountCollection.
    Private TotalBalance As Double
    Private blnTaxOnRevaluedAssetsNoteIncluded As Boolean

    Private hshNumberToAccount As Hashtable
    Private hshAccounts As Hashtable
    Private ObjTransactionLock As New Object

#Region " Constructor(s) "

    Public Sub New()

        MyBase.New("ACC")

        'creates a new hashtable
        hshNumberToAccount = New Hashtable

        hshAccounts = New Hashtable

    End Sub

    Public Property TaxOnRevaluedAssetsNoteIncluded() As Boolean
        Get
            Return blnTaxOnRevaluedAssetsNoteIncluded
        End Get
        Set(ByVal value As Boolean)
            blnTaxOnRevaluedAssetsNoteIncluded = value
        End Set
    End Property

#End Region

    Public Overrides Function Add(ByVal argAccount As ManageInvestObjectBase) As ManageInvestObjectBase
        ' Only detail accounts without a roll-to number get a default. Asset, Liability and Equity
        ' roll to themselves; Income and Expense roll to the PRFLOSS account reference.
        If DirectCast(argAccount, Account).RollToAccountNumber Is Nothing Then
            If Not DirectCast(argAccount, Account).IsSummary Then
                Select Case DirectCast(argAccount, Account).Type
                    Case AccountType.Asset, AccountType.Liability, AccountType.Equity
                        'Set the roll to account number to its own account number, (CREATED FOR Expenses & Incomes account roll to deficit/surplus in the subsequent year(s))
                        DirectCast(argAccount, Account).RollToAccountNumber = DirectCast(argAccount, Account).Number
                    Case AccountType.Income, AccountType.Expense
                        DirectCast(argAccount, Account).RollToAccountNumber = GlobalValues.CurrentEntity.AccountReferences("PRFLOSS")
                End Select
            End If
        End If

        ' A duplicate number is rejected before the base Add.
        If hshAccounts.ContainsKey(DirectCast(argAccount, Account).Number) Then
            Throw New Exception("Account Number Already Exists: " & DirectCast(argAccount, Account).Number)
        End If

        Call MyBase.Add(argAccount)

        ' A repeated "Number : Name" key is ignored, and the first account keeps it.
        Try
            'adds the account to the number to account hash table.
            hshNumberToAccount.Add(DirectCast(argAccount, Account).Number & " : " & DirectCast(argAccount, Account).Name, argAccount)
        Catch ex As Exception
            'This exception is thrown if the hashtable already contains a number lking to this account.
        End Try



        If Not hshAccounts.ContainsKey(DirectCast(argAccount, Account).Number) Then
            'adds the account to the accout number to account hash table
            hshAccounts.Add(DirectCast(argAccount, Account).Number, argAccount)
        Else
            Throw New Exception("Account Number Already Exists: " & DirectCast(argAccount, Account).Number)

        End If

        Return argAccount
    End Function

    Public Function GetAccountType(ByVal AccType As String) As AccountType
        ' Substring match tested in this order, so "Fixed Assets" gives Asset. With no match the
        ' default AccountType value is returned.
        If Not AccType.ToUpper.IndexOf("ASSET") = -1 Then
            Return AccountType.Asset
        ElseIf Not AccType.ToUpper.IndexOf("LIABILIT") = -1 Then 'Either liability or liabilities since Type.Liability property in account class is like that
            Return AccountType.Liability
        ElseIf Not AccType.ToUpper.IndexOf("EQUITY") = -1 Then
            Return AccountType.Equity
        ElseIf Not AccType.ToUpper.IndexOf("INCOME") = -1 Then
            Return AccountType.Income
        ElseIf Not AccType.ToUpper.IndexOf("EXPENSE") = -1 Then
            Return AccountType.Expense
        End If

    End Function

    ''' <summary>
    ''' Takes the account out of the two tables Add filled as well, so GetAccount no longer finds it
    ''' and its number can be added again.
    ''' </summary>
    Public Overrides Function Remove(ByVal argAccount As ManageInvestObjectBase) As Boolean
        hshAccounts.Remove(DirectCast(argAccount, Account).Number)
        hshNumberToAccount.Remove(DirectCast(argAccount, Account).Number & " : " & DirectCast(argAccount, Account).Name)
        Return MyBase.Remove(argAccount)
    End Function

    Public Overrides Function Update(ByVal argAccount As ManageInvestObjectBase) As Boolean
        If argAccount Is Nothing Then Return False
        Dim objOld As Account = Nothing

        Try
            ' Replaces the first item with the same Number, and points both hashtables at the
            ' new object, so GetAccount returns the updated account.
            For Each objAcc As Account In Me.Items
                If objAcc.Number.Equals(DirectCast(argAccount, Account).Number) Then
                    Me.Items.Remove(objAcc)
                    objOld = objAcc
                    Exit For
                End If
            Next
        Catch

        End Try

        Call Me.Items.Add(argAccount)

        ' Keys left from an old number or name of this account are dropped.
        For Each hshTable As Hashtable In New Hashtable() {hshNumberToAccount, hshAccounts}
            For Each objKey As Object In New ArrayList(hshTable.Keys)
                If hshTable(objKey) Is objOld OrElse hshTable(objKey) Is argAccount Then hshTable.Remove(objKey)
            Next
        Next
        If Not hshNumberToAccount.ContainsKey(DirectCast(argAccount, Account).Number & " : " & DirectCast(argAccount, Account).Name) Then
            hshNumberToAccount.Add(DirectCast(argAccount, Account).Number & " : " & DirectCast(argAccount, Account).Name, argAccount)
        End If
        hshAccounts(DirectCast(argAccount, Account).Number) = argAccount

        Return True
    End Function

    Function Sort() As AccountCollection
        ' In-place sort using Account.CompareTo; returns this same collection.
        Me.Items.Sort()
        Return Me
    End Function

    Public Function GetAccount(ByVal argNumber As String) As Account
        ' Nothing or an unknown number gives Nothing rather than an exception.
        If argNumber Is Nothing Then Return Nothing

        If Me.hshAccounts.ContainsKey(argNumber) Then
            Return Me.hshAccounts(argNumber)
        End If

        Return Nothing
    End Function

    ' Class Properties
    Public ReadOnly Property HashTable() As Hashtable
        Get
            Return Me.hshNumberToAccount
        End Get
    End Property

End Class
