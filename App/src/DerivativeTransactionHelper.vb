''' <summary>
''' Builds the journal Transaction that opens a derivative position, with one method for a premium
''' that is paid and one for a premium that is received. Each method looks up the bank account and
''' the consumption taxes named by ID in CurrentEntity. It splits each tax into its input credit and
''' the remainder, then assembles debit and credit LineItems. Optional lines with a zero amount are
''' left out, and neither method saves the Transaction: it is returned for the caller to record.
''' Only CreateTakeTransaction changes the derivative passed in, by setting its CostBasePerUnit.
''' </summary>
<Serializable()> Public Class DerivativeTransactionHelper

    ''' <summary>
    ''' Builds the premium-paid transaction. The derivative's account is debited with the premium,
    ''' the brokerage and any tax not claimable as an input credit; each claimable credit is debited
    ''' to its tax's paid account; and the bank's GL account is credited with the full cash outlay.
    ''' The marked date comes from argDerivative.DateTakenOrWritten. argBankAccountID must resolve
    ''' to a bank account, because its GLAccountNumber is read when the cash line is built.
    ''' </summary>
    Public Shared Function CreateTakeTransaction(ByVal argTransactionType As TransactionType, ByVal argDerivative As FinancialDerivative, _
                ByVal argBankAccountID As String, ByVal argTotalPremium As Decimal, ByVal argTaxIDOnPremium As String, _
                ByVal argTaxAmountOnPremium As Decimal, ByVal argBrokerage As Decimal, ByVal argTaxIDOnBrokerage As String, _
                ByVal argTaxAmountOnBrokerage As Decimal, ByVal argTransactionToGenerate As TransactionType) As Transaction
        Dim objTransaction As New Transaction
        objTransaction.Type = argTransactionType
        objTransaction.BankAccountID = argBankAccountID
        objTransaction.DateCreated = Today()
        objTransaction.DateMarked = argDerivative.DateTakenOrWritten
        objTransaction.Memo = ""

        Dim decCostOfPurchase As Decimal = 0
        Dim decCash As Decimal = 0
        Dim decCapitalisedPremiumExTax As Decimal
        Dim decExpensedBrokerageExTax As Decimal
        Dim decTaxCreditAmountOnCost As Decimal
        Dim decTaxCreditAmountOnBrokerage As Decimal
        Dim objLineItemForDerivative As LineItem
        Dim objLineItemForTaxOnCost As LineItem
        Dim objLineItemForTaxOnBrokerage As LineItem
        Dim objLineItemForCash As LineItem


        objTransaction.AdditionalInfoType = AdditionalInfoType.AssetPurchase
        Dim objTransactingBankAccount As BankAccount = CurrentEntity.BankAccountCollection.GetObjectById(argBankAccountID)
        'calculate the credit tax on cost
        decTaxCreditAmountOnCost = 0
        decCapitalisedPremiumExTax = 0
        decTaxCreditAmountOnCost = 0

        Dim objConsumptionTaxOnCost As ConsumptionTax = CurrentEntity.ConsumptionTaxCollection.GetObjectById(argTaxIDOnPremium)
        If Not objConsumptionTaxOnCost Is Nothing Then
            ' The input credit is the tax times the tax's InputCreditPercent, rounded to two
            ' places with Decimal.Round's default banker's rounding, and the remainder is
            ' capitalised. For example, tax 100.00 at 75 percent gives a credit of 75.00, and
            ' 25.00 is added to cost. If the lookup gives Nothing, no tax line is built and none
            ' of this tax enters cost.
            decTaxCreditAmountOnCost = Decimal.Round(argTaxAmountOnPremium * (objConsumptionTaxOnCost.InputCreditPercent / 100), 2)
            decCapitalisedPremiumExTax = argTaxAmountOnPremium - decTaxCreditAmountOnCost
            objLineItemForTaxOnCost = New LineItem(objConsumptionTaxOnCost.PaidAccountNumber, decTaxCreditAmountOnCost, LineItemType.Debit, Nothing, "", "", False, False)
        End If
        'calculate credit tax on brokerage
        decTaxCreditAmountOnBrokerage = 0
        decExpensedBrokerageExTax = 0
        decTaxCreditAmountOnBrokerage = 0
        Dim objConsumptionTaxOnBrokerage As ConsumptionTax = CurrentEntity.ConsumptionTaxCollection.GetObjectById(argTaxIDOnBrokerage)
        If Not objConsumptionTaxOnBrokerage Is Nothing Then
            ' The tax on brokerage gets the same split, and its non-credited part also joins the
            ' cost of purchase computed below.
            decTaxCreditAmountOnBrokerage = Decimal.Round(argTaxAmountOnBrokerage * (objConsumptionTaxOnBrokerage.InputCreditPercent / 100), 2)
            decExpensedBrokerageExTax = argTaxAmountOnBrokerage - decTaxCreditAmountOnBrokerage
            objLineItemForTaxOnBrokerage = New LineItem(objConsumptionTaxOnBrokerage.PaidAccountNumber, decTaxCreditAmountOnBrokerage, LineItemType.Debit, Nothing, "", "", False, False)
        End If

        'cost is premium plus brokerage plus the tax that is not credited
        decCostOfPurchase = argTotalPremium + decCapitalisedPremiumExTax + argBrokerage + decExpensedBrokerageExTax

        'cash is premium plus tax plus brokerage
        decCash = argTotalPremium + argTaxAmountOnPremium + argBrokerage + argTaxAmountOnBrokerage
        ' Worked example: premium 1000, premium tax 100 fully credited, brokerage 20, and
        ' brokerage tax 2 at 50 percent. This gives cost 1000 + 0 + 20 + 1 = 1021 and cash 1122,
        ' and the debits 1021 + 100 + 1 equal the 1122 credit. With 10 units purchased the cost
        ' base is 102.10 per unit; zero units sets 0 instead of dividing by zero.
        If Not argDerivative.NumberOfUnitsPurchased = 0 Then
            argDerivative.CostBasePerUnit = decCostOfPurchase / argDerivative.NumberOfUnitsPurchased
        Else
            argDerivative.CostBasePerUnit = 0
        End If

        ' Lines are added with the derivative first, then any non-zero tax credits, and the bank
        ' credit last.
        objLineItemForDerivative = New LineItem(argDerivative.AccountNumber, decCostOfPurchase, LineItemType.Debit, Nothing, "", "", False, False)
        objLineItemForCash = New LineItem(objTransactingBankAccount.GLAccountNumber, decCash, LineItemType.Credit, Nothing, "", "", False, True)

        objTransaction.LineItems.Add(objLineItemForDerivative)

        ' A tax line is added only when its tax was found and the credit is non-zero, so a 0
        ' percent input credit leaves no line.
        If Not objLineItemForTaxOnCost Is Nothing AndAlso Not objLineItemForTaxOnCost.Amount = 0 Then
            objTransaction.LineItems.Add(objLineItemForTaxOnCost)
        End If

        If Not objLineItemForTaxOnBrokerage Is Nothing AndAlso Not objLineItemForTaxOnBrokerage.Amount = 0 Then
            objTransaction.LineItems.Add(objLineItemForTaxOnBrokerage)
        End If

        objTransaction.LineItems.Add(objLineItemForCash)

        objTransaction.PaymentReceiptJournalType = "Premium Paid"
        Return objTransaction

    End Function
    ''' <summary>
    ''' Builds the premium-received transaction. The premium is credited to argIncomeAccountNumber,
    ''' and the premium tax is credited in full to its tax's collected account. Brokerage is debited
    ''' to that same income account, so it nets against the premium. Brokerage tax is split between
    ''' its paid account (the input credit) and its expense account. The bank is debited with the
    ''' net cash. CostBasePerUnit on the derivative is not touched.
    ''' </summary>
    Public Shared Function CreateWriteTransaction(ByVal argTransactionType As TransactionType, ByVal argDerivative As FinancialDerivative, _
                ByVal argBankAccountID As String, ByVal argTotalPremium As Decimal, ByVal argTaxIDOnPremium As String, _
                ByVal argTaxAmountOnPremium As Decimal, ByVal argBrokerage As Decimal, ByVal argTaxIDOnBrokerage As String, _
                ByVal argTaxAmountOnBrokerage As Decimal, ByVal argTransactionToGenerate As TransactionType, ByVal argIncomeAccountNumber As String) As Transaction
        Dim objTransaction As New Transaction
        objTransaction.Type = argTransactionType
        objTransaction.BankAccountID = argBankAccountID
        objTransaction.DateCreated = Today()
        objTransaction.DateMarked = argDerivative.DateTakenOrWritten
        objTransaction.Memo = ""

        Dim decCostOfPurchase As Decimal = 0
        Dim decIncomeAmount As Decimal = 0
        Dim decCash As Decimal = 0
        Dim decCapitalisedPremiumExTax As Decimal
        Dim decExpensedBrokerageExTax As Decimal
        Dim decTaxCreditAmountOnCost As Decimal
        Dim decTaxCreditAmountOnBrokerage As Decimal
        Dim objLineItemForDerivativeIncome As LineItem
        Dim objLineItemForTaxOnBrokerage As LineItem
        Dim objLineItemForExpenseOnBrokerage As LineItem
        Dim objLineItemForTaxOnPremium As LineItem
        Dim objLineItemForCash As LineItem


        objTransaction.AdditionalInfoType = AdditionalInfoType.AssetPurchase
        Dim objTransactingBankAccount As BankAccount = CurrentEntity.BankAccountCollection.GetObjectById(argBankAccountID)
        decIncomeAmount = argTotalPremium
        decCapitalisedPremiumExTax = argBrokerage
        ' Net cash is the premium plus its tax, less the brokerage and its tax. Example: premium
        ' 500, tax 50, brokerage 20, and tax 2 at 50 percent give cash 528; the debits 528 + 20 +
        ' 1 + 1 equal the credits 500 + 50. If the brokerage and its tax exceed the premium and
        ' its tax, cash comes out negative and is still posted as a debit.
        decCash = argTotalPremium + argTaxAmountOnPremium - (argBrokerage + argTaxAmountOnBrokerage)
        decTaxCreditAmountOnCost = 0
        decCapitalisedPremiumExTax = 0
        decExpensedBrokerageExTax = 0
        decTaxCreditAmountOnBrokerage = 0
        Dim objConsumptionTaxOnPremium As ConsumptionTax = CurrentEntity.ConsumptionTaxCollection.GetObjectById(argTaxIDOnPremium)
        ' Premium tax is credited whole, with no input-credit split, and no line is built for it
        ' when the lookup gives Nothing.
        If Not objConsumptionTaxOnPremium Is Nothing Then
            'Credit the tax
            objLineItemForTaxOnPremium = New LineItem(objConsumptionTaxOnPremium.CollectedAccountNumber, argTaxAmountOnPremium, LineItemType.Credit, Nothing, "", "", False, False)
        End If

        Dim objConsumptionTaxOnBrokerage As ConsumptionTax = CurrentEntity.ConsumptionTaxCollection.GetObjectById(argTaxIDOnBrokerage)
        If Not objConsumptionTaxOnBrokerage Is Nothing Then
            decTaxCreditAmountOnBrokerage = Decimal.Round(argTaxAmountOnBrokerage * (objConsumptionTaxOnBrokerage.InputCreditPercent / 100), 2)
            decExpensedBrokerageExTax = argTaxAmountOnBrokerage - decTaxCreditAmountOnBrokerage

            ' The input credit goes to the tax paid account, the rest of the tax is an expense.
            objLineItemForTaxOnBrokerage = New LineItem(objConsumptionTaxOnBrokerage.PaidAccountNumber, decTaxCreditAmountOnBrokerage, LineItemType.Debit, Nothing, "", "", False, False)
            objLineItemForExpenseOnBrokerage = New LineItem(objConsumptionTaxOnBrokerage.ExpenseAccountNumber, decExpensedBrokerageExTax, LineItemType.Debit, Nothing, "", "", False, False)
        End If

        objLineItemForDerivativeIncome = New LineItem(argIncomeAccountNumber, decIncomeAmount, LineItemType.Credit, Nothing, "", "", False, False)
        Dim objLineItemForBrokerage As New LineItem(argIncomeAccountNumber, argBrokerage, LineItemType.Debit, Nothing, "", "", False, False)
        objLineItemForCash = New LineItem(objTransactingBankAccount.GLAccountNumber, decCash, LineItemType.Debit, Nothing, "", "", False, True)

        ' The income and cash lines are always added; the brokerage and tax lines are added only
        ' when they are non-zero.
        objTransaction.LineItems.Add(objLineItemForDerivativeIncome)
        objTransaction.LineItems.Add(objLineItemForCash)
        If Not objLineItemForBrokerage.Amount = 0 Then
            objTransaction.LineItems.Add(objLineItemForBrokerage)
        End If
        If Not objLineItemForExpenseOnBrokerage Is Nothing AndAlso Not objLineItemForExpenseOnBrokerage.Amount = 0 Then
            objTransaction.LineItems.Add(objLineItemForExpenseOnBrokerage)
        End If
        If Not objLineItemForTaxOnPremium Is Nothing AndAlso Not objLineItemForTaxOnPremium.Amount = 0 Then
            objTransaction.LineItems.Add(objLineItemForTaxOnPremium)
        End If
        If Not objLineItemForTaxOnBrokerage Is Nothing AndAlso Not objLineItemForTaxOnBrokerage.Amount = 0 Then
            objTransaction.LineItems.Add(objLineItemForTaxOnBrokerage)
        End If


        objTransaction.PaymentReceiptJournalType = "Premium Received"
        Return objTransaction

    End Function

End Class
