Public Class TaxCreditLineControl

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

    Public Property LiabilityAccountNumber() As String
        Get
            Return aclLiability.AccountNumber
        End Get
        Set(ByVal Value As String)
            aclLiability.AccountNumber = Value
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

    Public Property Amount() As Decimal
        Get
            Return cbxAmount.DecimalValue
        End Get
        Set(ByVal Value As Decimal)
            cbxAmount.DecimalValue = Value
        End Set
    End Property

    Public ReadOnly Property RebateLine() As TaxCreditLine
        Get
            Return New TaxCreditLine(NameText, LiabilityAccountNumber, IncomeAccountNumber, Amount)
        End Get
    End Property

    Public ReadOnly Property LineItems(ByVal argAssetIDs As ArrayList) As ArrayList
        Get
            ' Both account numbers are looked up in the current entity's account collection; if
            ' either lookup returns Nothing, no entries are produced.
            Dim aIncomeAccount As Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(IncomeAccountNumber)
            Dim aLiabilityAccount As Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(LiabilityAccountNumber)

            Dim ReturnArray As New ArrayList

            ' Edits one tax credit line, made of a name, an amount, an income account and a
            ' liability account, through properties that read and write the child controls
            ' directly. Changes to the amount text or the income account raise Updated, while
            ' edits to the name or the liability account do not. RebateLine and LineItems both
            ' build their results from the current property values each time they are read.
            If (aIncomeAccount IsNot Nothing) AndAlso (aLiabilityAccount IsNot Nothing) AndAlso (Amount <> 0) Then
                ' Only the credit side carries the asset IDs; the debit line gets Nothing.
                Dim aCreditLine As New LineItem(IncomeAccountNumber, Amount, LineItemType.Credit, argAssetIDs, "", "", False, False)
                Dim aDebitLine As New LineItem(LiabilityAccountNumber, Amount, LineItemType.Debit, Nothing, "", "", False, False)

                ReturnArray.Add(aCreditLine)
                ReturnArray.Add(aDebitLine)
            End If

            Return ReturnArray

        End Get
    End Property

End Class
