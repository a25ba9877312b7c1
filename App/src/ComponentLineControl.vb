''' <summary>
''' One component of a dividend or distribution (FrmDividend, FrmCompleteDetails): its name, whether
''' it is tax deferred, the income account it is credited to and its amount. Same shape as
''' TaxCreditLineControl.
''' </summary>
Public Class ComponentLineControl

    ''' <summary>
    ''' Raised when the amount text or income account changes, so the form can total its lines.
    ''' </summary>
    Public Event Updated()

    Private Sub cbxAmount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxAmount.TextChanged
        RaiseEvent Updated()
    End Sub

    Private Sub aclIncome_AccountChanged(ByVal argAccount As Account) Handles aclIncome.AccountChanged
        RaiseEvent Updated()
    End Sub

    Public Property IncomeAccountNumber() As String
        Get
            Return aclIncome.AccountNumber
        End Get
        Set(ByVal Value As String)
            aclIncome.AccountNumber = Value
        End Set
    End Property

    Public Property NameText() As String
        Get
            Return txtName.Text
        End Get
        Set(ByVal Value As String)
            txtName.Text = Value
        End Set
    End Property

    Public Property TaxDeferred() As Boolean
        Get
            Return chkTaxDeferred.Checked
        End Get
        Set(ByVal Value As Boolean)
            chkTaxDeferred.Checked = Value
        End Set
    End Property

    Public Property Amount() As Decimal
        Get
            Return cbxAmount.DecimalValue
        End Get
        Set(ByVal Value As Decimal)
            cbxAmount.DecimalValue = Value
        End Set
    End Property

    ''' <summary>
    ''' A new line built from the fields on every read, or Nothing while no income account is
    ''' chosen (such a line is left out of totals and records).
    ''' </summary>
    Public ReadOnly Property ComponentLine() As ComponentLine
        Get
            If aclIncome.Account Is Nothing Then Return Nothing
            Return New ComponentLine(NameText, IncomeAccountNumber, TaxDeferred, Amount)
        End Get
    End Property

    ''' <summary>
    ''' The credit to the income account for this component, carrying the asset IDs. Empty when the
    ''' account does not resolve in the current entity or the amount is zero.
    ''' </summary>
    Public ReadOnly Property LineItems(ByVal argAssetIDs As ArrayList, ByVal argDate As Date) As ArrayList
        Get
            Return GetLineItems(argAssetIDs, argDate)
        End Get
    End Property

    Public Function GetLineItems(ByVal argAssetIDs As ArrayList, ByVal argDate As Date) As ArrayList
        Dim ReturnArray As New ArrayList
        Dim aIncomeAccount As Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(IncomeAccountNumber)
        If (aIncomeAccount IsNot Nothing) AndAlso (Amount <> 0) Then
            ReturnArray.Add(New LineItem(IncomeAccountNumber, Amount, LineItemType.Credit, argAssetIDs, "", "", False, False))
        End If
        Return ReturnArray
    End Function

End Class
