' Windows Forms test form that bulk-generates sample bookkeeping data for the current entity and
' saves it. On load it seeds the random generators, then collects the primary bank account, active
' non-summary income and expense accounts, assets and investors into the form's lists and combo
' boxes. The stock button creates listed financial assets under one typed code at random dates,
' prices and unit counts. Each asset passes through CreateFinancialAsset, then AddFinAsset, which
' registers it and its ledger account and, for in-period dates, posts a purchase through
' CreatePurchaseTransaction. The transaction button builds cash payments or receipts whose lines
' draw on the lists filled at load or by the payment radio button.
Imports System.Windows.Forms

Public Class FrmTest
    ''' <summary>
    ''' Separate generators drive purchase dates, codes and list picks, unit counts and line splits,
    ''' and prices; all stay Nothing until SeedRandom runs from the form's Load handler.
    ''' </summary>
    Dim ObjRandomDate As Random
    Dim ObjRandomCode As Random
    Dim ObjRandomUnits As Random
    Dim ObjRandomPrice As Random
    ''' <summary>
    ''' Candidate dates that GetInRangeDate narrows in place to the range chosen in the From and To
    ''' pickers.
    ''' </summary>
    Dim ArrAvailableDates As ArrayList


    'Global Variables Transaction
    Dim ObjBankAccount As BankAccount
    ''' <summary>
    ''' Pools for the transaction generator, filled by GetBankIncomeExpenseAccount; the random
    ''' pickers index into them, and the asset and investor pools also feed the combo boxes.
    ''' </summary>
    Dim ArrIncomeAccount As ArrayList
    Dim ArrExpenseAccount As ArrayList
    Dim ArrAssets As ArrayList
    Dim ArrInvestors As ArrayList
    ''' <summary>
    ''' Filled only by LoadReceiptTypes and LoadPaymentTypes, which run when RadPayment's checked
    ''' state changes, so the random payment/receipt type pick depends on that event having run.
    ''' </summary>
    Dim ArrReceipts As ArrayList
    Dim ArrPayments As ArrayList


#Region "Generate Random Stocks"

    ''' <summary>
    ''' Each generator gets the current tick count reduced modulo Integer.MaxValue, which keeps the
    ''' value inside Integer range so CInt cannot overflow.
    ''' </summary>
    Private Sub SeedRandom()
        ObjRandomDate = New Random(CInt(DateTime.Now.Ticks Mod Integer.MaxValue))
        ObjRandomCode = New Random(CInt(DateTime.Now.Ticks Mod Integer.MaxValue))
        ObjRandomUnits = New Random(CInt(DateTime.Now.Ticks Mod Integer.MaxValue))
        ObjRandomPrice = New Random(CInt(DateTime.Now.Ticks Mod Integer.MaxValue))
    End Sub


    ''' <summary>
    ''' Choosing the same-stock mode clears and enables the code box, because GenerateSameStocks
    ''' uses its trimmed text as the code, name and short name of every generated asset.
    ''' </summary>
    Private Sub RadSameStocks_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadSameStocks.CheckedChanged
        If RadSameStocks.Checked = True Then
            TxtCode.Text = ""
            TxtCode.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' In random mode the code box is cleared and disabled, so no typed code is carried into the
    ''' generation.
    ''' </summary>
    Private Sub RadRandomStocks_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadRandomStocks.CheckedChanged
        If RadRandomStocks.Checked = True Then
            TxtCode.Text = ""
            TxtCode.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Routes the stock button to the random or same-code generator according to the radio
    ''' selection.
    ''' </summary>
    Private Sub BtnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenerate.Click
        If RadRandomStocks.Checked = True Then
            GenerateRandomStocks()
        Else
            GenerateSameStocks()
        End If
    End Sub

    ''' <summary>
    ''' Both bounds are inclusive: a date equal to the From or To picker value is kept. The kept
    ''' dates replace the list's contents in place, so the same ArrayList object stays referenced.
    ''' </summary>
    Private Sub GetInRangeDate()
        Dim FromDate As DateTime = DclFrom.DateValue
        Dim ToDate As DateTime = DclTo.DateValue
        Dim ArrDate As New ArrayList
        For Each DtData As DateTime In ArrAvailableDates
            If DtData >= FromDate AndAlso DtData <= ToDate Then
                ArrDate.Add(DtData)
            End If
        Next
        ArrAvailableDates.Clear()
        ArrAvailableDates.AddRange(ArrDate.ToArray)
    End Sub

    Private Sub GenerateRandomStocks()
    End Sub

    ''' <summary>
    ''' The collection's Add result is used from here on, so the ID it assigns is what the
    ''' revaluation history and account number refer to.
    ''' </summary>
    Private Sub AddFinAsset(ByVal ArgFin As FinancialStandard, ByVal dtePurchase As Date)
        Dim ObjFin As FinancialStandard = GlobalValues.CurrentEntity.AssetCollection.Add(ArgFin)
        ObjFin.RevaluationCollection.AssetID = ObjFin.ID
        ' Records the purchase date and cost per unit as the first revaluation entry in the
        ' asset's history.
        ObjFin.RevaluationCollection.AddRevaluation(New Revaluation(ObjFin.PurchaseDate, ObjFin, ObjFin.CostPerUnit, Nothing))

        ' The ledger account number is the GL account number of the asset class with type number
        ' 501, then " - ", then the new asset ID, so each asset gets its own account.
        Dim AssetAccountNo As String = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber("501").GLAccountNumber & " - " & ObjFin.ID
        ' The account built under the class's GL account is of type Asset and linked to ObjFin;
        ' the same number is stored on the asset so purchase line items can debit it.
        Dim ObjAccount As New Account(AssetAccountNo, _
                                      "", _
                                      ObjFin.ToString, _
                                      AccountType.Asset, _
                                      False, _
                                      Nothing, _
                                      ObjFin, _
                                      Nothing, _
                                      GlobalValues.CurrentEntity.AccountCollection.GetAccount(GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber("501").GLAccountNumber), _
                                      True, _
                                      False)
        ObjFin.AccountNumber = AssetAccountNo
        GlobalValues.CurrentEntity.AccountCollection.Add(ObjAccount)
        ' Only purchases on or after StartOfPeriod and strictly before EndOfPeriod are posted; a
        ' purchase outside that window still keeps its asset and account but gets no transaction.
        ' The first bank account in the collection pays.
        If dtePurchase >= GlobalValues.CurrentEntity.StartOfPeriod AndAlso dtePurchase < GlobalValues.CurrentEntity.EndOfPeriod Then
            Dim trantype As TransactionType = TransactionType.GeneralJournal
            trantype = TransactionType.CashPayment
            ' A posting failure is shown in a message box instead of stopping the batch, and the
            ' asset and account added above stay in place.
            Try
                CreatePurchaseTransaction(trantype, ObjFin, GlobalValues.CurrentEntity.BankAccountCollection.Items(0))
            Catch ex As Exception
                MessageBox.Show(ex.ToString)
            End Try
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Builds and processes a balanced purchase entry for argAsset paid from argBankAccount,
    ''' returning True only when Transaction.Process succeeds. Only GeneralJournal and CashPayment
    ''' produce an entry; any other type, or a failed Process, reaches Return False. Taxes are found
    ''' by the IDs stored on the asset, and a missing tax record leaves that tax at zero.
    ''' </summary>
    Public Shared Function CreatePurchaseTransaction(ByVal argTransType As TransactionType, ByVal argAsset As FinancialStandard, ByVal argBankAccount As BankAccount) As Boolean
        ' Variable declarations
        Dim PrincipleValue As Decimal
        Dim TaxOnPrinciple As Decimal
        Dim TaxOnBrokerage As Decimal
        Dim LiPrincipleValue As LineItem
        Dim LiBrokerage As LineItem
        Dim LiTaxOnBrokerageIncCredit As LineItem
        Dim LiBrokerageExclCredit As LineItem
        Dim LiTaxOnPurchaseIncCredit As LineItem
        Dim LiPurchaseTaxExclCredit As LineItem
        Dim LiTaxCredit As LineItem
        Dim LiTaxOnPrinciple As LineItem

        ' Create transaction
        Select Case argTransType
            ' Journal form: debit the asset with cost base times units, debit the creditable share
            ' of each tax, and credit the bank with the sum. Example: cost base 10, 1000 units,
            ' 100 purchase tax at a 50 percent input credit gives debits 10000 and 50 against a
            ' bank credit of 10050.
            Case TransactionType.GeneralJournal
                '****************************************************************
                ' Create the transaction object (Journal Entry)
                '****************************************************************
                Dim ObjAddingTransaction As New Transaction
                ObjAddingTransaction.BankAccountID = argBankAccount.ID
                ObjAddingTransaction.DateCreated = Today.Date
                ObjAddingTransaction.DateMarked = argAsset.PurchaseDate
                ObjAddingTransaction.Memo = "Purchased " + argAsset.ToString
                ObjAddingTransaction.PaymentReceiptJournalType = "Purchase"

                '****************************************************************
                ' Actual value of asset
                '****************************************************************
                PrincipleValue = argAsset.CostBasePerUnit * argAsset.NumberOfUnitsPurchased

                ' Debit the Asset account
                LiPrincipleValue = New LineItem(argAsset.AccountNumber, PrincipleValue, LineItemType.Debit)

                '****************************************************************
                ' Tax paid on purchase
                '****************************************************************
                Dim ObjTax As ConsumptionTax = _
                    GlobalValues.CurrentEntity.ConsumptionTaxCollection. _
                    GetObjectById(argAsset.TaxIDOnPurchaseAmount)

                ' Debit the Tax paid on Purchase Asset Account
                TaxOnPrinciple = 0
                ' Only the input-credit share of the purchase tax is booked, rounded to two
                ' places, to the tax record's paid account.
                If Not ObjTax Is Nothing Then
                    TaxOnPrinciple = Decimal.Round(argAsset.TaxPaidOnPurchaseAmount * (ObjTax.InputCreditPercent / 100), 2)
                    LiTaxOnPrinciple = _
                        New LineItem(ObjTax.PaidAccountNumber, TaxOnPrinciple, LineItemType.Debit)
                End If

                '****************************************************************
                ' Tax paid on brokerage
                '****************************************************************
                Dim ObjBrokerageTax As ConsumptionTax = _
                    GlobalValues.CurrentEntity.ConsumptionTaxCollection. _
                    GetObjectById(argAsset.TaxIDOnBrokerage)

                ' Debit the Tax paid on Brokerage Account
                TaxOnBrokerage = 0
                ' The brokerage tax follows the same rule, using the tax record named by
                ' TaxIDOnBrokerage.
                If Not ObjBrokerageTax Is Nothing Then
                    TaxOnBrokerage = Decimal.Round(argAsset.TaxAmountPaidOnBrokerage * (ObjBrokerageTax.InputCreditPercent / 100), 2)
                    LiBrokerage = New LineItem(ObjBrokerageTax.PaidAccountNumber, _
                                               TaxOnBrokerage, LineItemType.Debit)
                End If

                '****************************************************************
                ' Bank
                '****************************************************************
                ' Credit the Bank Account
                Dim BankLineItem As New LineItem(argBankAccount.GLAccountNumber, PrincipleValue + TaxOnBrokerage + TaxOnPrinciple, LineItemType.Credit)

                ' Add items to the transaction
                ObjAddingTransaction.LineItems.Add(BankLineItem)
                ' The bank and principal lines are always added; a tax line is added only when its
                ' tax record existed and its amount is positive, which keeps zero-value lines out
                ' of the entry.
                ObjAddingTransaction.LineItems.Add(LiPrincipleValue)
                If Not LiTaxOnPrinciple Is Nothing AndAlso LiTaxOnPrinciple.Amount > 0 Then ObjAddingTransaction.LineItems.Add(LiTaxOnPrinciple)

                If Not LiBrokerage Is Nothing AndAlso LiBrokerage.Amount > 0 Then ObjAddingTransaction.LineItems.Add(LiBrokerage)

                ' Set the transaction type and document
                ObjAddingTransaction.Type = TransactionType.GeneralJournal

                Dim ResultStringBuilder As New System.Text.StringBuilder
                ' Each processed line's account is looked up to format its type, amount, account
                ' number and name into ResultStringBuilder, with credits indented.
                If ObjAddingTransaction.Process Then
                    ResultStringBuilder.Append("The following transaction has been processed as part of Adding this Asset:" + vbNewLine + vbNewLine)
                    ' track the nature of tax
                    Dim Account As Account
                    For Each Item As LineItem In ObjAddingTransaction.LineItems.Items
                        If Item.LineItemType = LineItemType.Credit Then
                            ResultStringBuilder.Append("    ")
                        End If
                        Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(Item.AccountNumber)
                        ResultStringBuilder.Append(System.Enum.GetName(GetType(LineItemType), Item.LineItemType) + " " + _
                            Utilities.FormatAsLocalCurrency(Item.Amount, 2) + " " + Account.Number + " " + Account.Name + _
                            vbNewLine)
                    Next
                    Return True
                End If
            ' Cash payment form: the purchase price is split into a principal line, the brokerage
            ' fee and the non-creditable brokerage tax, all debited to the asset, plus the
            ' creditable tax to the tax paid account. The bank credit is principal plus fee plus
            ' the full brokerage tax.
            Case TransactionType.CashPayment
                '****************************************************************
                ' Create the transaction object (Journal Entry)
                '****************************************************************

                Dim ObjAddingTransaction As New Transaction
                ObjAddingTransaction.BankAccountID = argBankAccount.ID
                ObjAddingTransaction.DateCreated = Today.Date

                ' Get brokerage plus tax on brokerage
                Dim totalBrokerageChargedValue As Decimal = argAsset.BrokerageFee
                Dim taxOnBrokerageValue As Decimal = argAsset.TaxAmountPaidOnBrokerage

                ' Set the transaction type and document
                ObjAddingTransaction.DateMarked = argAsset.PurchaseDate
                ObjAddingTransaction.Memo = "Purchased " + argAsset.ToString
                ObjAddingTransaction.PaymentReceiptJournalType = "Capital Purchase"

                ' Get the consumption tax object for brokerage
                Dim BrokerageConsumptionTax As ConsumptionTax = _
                    GlobalValues.CurrentEntity.ConsumptionTaxCollection. _
                        GetObjectById(argAsset.TaxIDOnBrokerage)

                ' Get the consumption tax object for purchase amount
                Dim PurchaseAmountConsumptionTax As ConsumptionTax = _
                    GlobalValues.CurrentEntity.ConsumptionTaxCollection. _
                        GetObjectById(argAsset.TaxIDOnPurchaseAmount)

                ' Calculate the net of tax brokerage and debit the Asset account
                Dim CapitalisedBrokerageNetOfTax As Decimal
                Dim TaxOnBrokerageOnExpenseAccount As Decimal
                Dim OtherCapitalisedTaxOnPurchaseAmount As Decimal
                Dim TaxOnPropertyTax As Decimal
                Dim NetOfTaxPropertyTax As Decimal
                Dim TaxOnBrokerageId As String = ""
                Dim TaxOnPurchaseAmountId As String = ""

                ' Example: fee 50, tax paid on brokerage 5, rate 10 percent, input credit 75
                ' percent. Creditable tax is round(5 times 0.75) = 3.75 and the capitalised
                ' remainder is round(50 times 0.10 minus 3.75) = 1.25. Without a brokerage tax
                ' record both stay 0 and TaxOnBrokerageId stays empty.
                If Not BrokerageConsumptionTax Is Nothing Then
                    ' tax on brokerage
                    ' get the tax that goes to accounting expenses and add the balance (the total tax is less this) to the total value of the amount to be capitalised
                    TaxOnBrokerageOnExpenseAccount = Decimal.Round(argAsset.TaxAmountPaidOnBrokerage * _
                                                (BrokerageConsumptionTax.InputCreditPercent / 100), 2)

                    OtherCapitalisedTaxOnPurchaseAmount = Decimal.Round(Decimal.Multiply(totalBrokerageChargedValue, _
                                                (BrokerageConsumptionTax.Percentage / 100)) - TaxOnBrokerageOnExpenseAccount, 2)

                    LiBrokerageExclCredit = _
                        New LineItem(argAsset.AccountNumber, OtherCapitalisedTaxOnPurchaseAmount, LineItemType.Debit)
                    LiBrokerageExclCredit.AutoGeneratedTax = True


                    ' add tax credit expense
                    LiTaxOnBrokerageIncCredit = New LineItem(BrokerageConsumptionTax.PaidAccountNumber, _
                                                   TaxOnBrokerageOnExpenseAccount, LineItemType.Debit)

                    LiTaxOnBrokerageIncCredit.AutoGeneratedTax = True

                    'This is required to locate the percentage in the combo box
                    TaxOnBrokerageId = BrokerageConsumptionTax.ID

                End If

                ' if taxable purchase amount
                If Not PurchaseAmountConsumptionTax Is Nothing Then
                    ' tax on property tax
                    ' calculate the tax on the Property Tax being paid. 
                    TaxOnPropertyTax = Decimal.Round(argAsset.TaxPaidOnPurchaseAmount * _
                                                (PurchaseAmountConsumptionTax.InputCreditPercent / 100), 2)

                    ' calculate the property tax net of tax component
                    NetOfTaxPropertyTax = Decimal.Round(argAsset.TotalPurchaseCost * _
                                        (PurchaseAmountConsumptionTax.Percentage / 100) - TaxOnPropertyTax, 2)

                    LiPurchaseTaxExclCredit = _
                        New LineItem(argAsset.AccountNumber, NetOfTaxPropertyTax, LineItemType.Debit)
                    LiPurchaseTaxExclCredit.AutoGeneratedTax = True

                    ' tax credit at expense rate
                    ' Get the tax that goes to accounting expenses and add the balance (the total tax is less this) to the total value of the amount to be capitalised
                    LiTaxOnPurchaseIncCredit = New LineItem(PurchaseAmountConsumptionTax.PaidAccountNumber, _
                                                   TaxOnPropertyTax, LineItemType.Debit)
                    LiTaxOnPurchaseIncCredit.AutoGeneratedTax = True

                    TaxOnPurchaseAmountId = PurchaseAmountConsumptionTax.ID
                End If

                ' get the unit price portion of the asset without the brokerage and the capitalised tax on brokerage
                CapitalisedBrokerageNetOfTax = argAsset.CostBasePerUnit * argAsset.NumberOfUnitsPurchased - _
                        totalBrokerageChargedValue - OtherCapitalisedTaxOnPurchaseAmount
                ' Debit the net of tax portion of the brokerage to the asset account
                ' get the total value that is to be credited to the bank account
                LiPrincipleValue = New LineItem(argAsset.AccountNumber, CapitalisedBrokerageNetOfTax, LineItemType.Debit)
                ' The brokerage line carries the brokerage tax ID so the tax can be matched to its
                ' record later.
                LiBrokerage = _
                    New LineItem(argAsset.AccountNumber, totalBrokerageChargedValue, LineItemType.Debit, Nothing, "", TaxOnBrokerageId)
                ' The bank credit in the example is 9948.75 plus 50 plus 5, or 10003.75, equal to
                ' the debits 9948.75, 50, 3.75 and 1.25.
                LiTaxCredit = _
                    New LineItem(argBankAccount.GLAccountNumber, _
                        CapitalisedBrokerageNetOfTax + totalBrokerageChargedValue + taxOnBrokerageValue, LineItemType.Credit)
                LiTaxCredit.AutoGeneratedBankLine = True

                ' Add items to the transaction
                ObjAddingTransaction.LineItems.Add(LiTaxCredit)
                ObjAddingTransaction.LineItems.Add(LiPrincipleValue)
                ObjAddingTransaction.LineItems.Add(LiBrokerage)
                ' Optional tax lines are skipped when their tax record was missing (still Nothing)
                ' or their amount is zero; negative amounts are still added here.
                If Not LiTaxOnBrokerageIncCredit Is Nothing AndAlso LiTaxOnBrokerageIncCredit.Amount <> 0 Then ObjAddingTransaction.LineItems.Add(LiTaxOnBrokerageIncCredit)
                If Not LiBrokerageExclCredit Is Nothing AndAlso LiBrokerageExclCredit.Amount <> 0 Then ObjAddingTransaction.LineItems.Add(LiBrokerageExclCredit)
                If Not LiTaxOnPurchaseIncCredit Is Nothing AndAlso LiTaxOnPurchaseIncCredit.Amount <> 0 Then ObjAddingTransaction.LineItems.Add(LiTaxOnPurchaseIncCredit)
                If Not LiPurchaseTaxExclCredit Is Nothing AndAlso LiPurchaseTaxExclCredit.Amount <> 0 Then ObjAddingTransaction.LineItems.Add(LiPurchaseTaxExclCredit)

                ' Set the transaction type and document
                ObjAddingTransaction.Type = TransactionType.CashPayment

                Dim ResultStringBuilder As New System.Text.StringBuilder
                If ObjAddingTransaction.Process Then
                    ResultStringBuilder.Append("The following transaction has been processed as part of Adding this Asset:" + vbNewLine + vbNewLine)
                    ' track the nature of tax
                    Dim Account As Account
                    For Each Item As LineItem In ObjAddingTransaction.LineItems.Items
                        If Item.LineItemType = LineItemType.Credit Then
                            ResultStringBuilder.Append("    ")
                        End If
                        Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(Item.AccountNumber)
                        ResultStringBuilder.Append(System.Enum.GetName(GetType(LineItemType), Item.LineItemType) + " " + _
                            Utilities.FormatAsLocalCurrency(Item.Amount, 2) + " " + Account.Number + " " + Account.Name + _
                            vbNewLine)
                    Next
                    Return True
                End If
        End Select
        Return False
    End Function


    ''' <summary>
    ''' Builds a relative path of the year folder and a year, month, day file name with zero-padded
    ''' month and day; month 3 and day 5 of year Y give "Y\Y0305.txt".
    ''' </summary>
    Private Function GetFileName(ByVal ArgDate As DateTime) As String
        Dim Month As String = String.Empty
        If ArgDate.Month < 10 Then
            Month = "0" & ArgDate.Month.ToString
        Else
            Month = ArgDate.Month.ToString
        End If

        Dim Day As String = String.Empty
        If ArgDate.Day < 10 Then
            Day = "0" & ArgDate.Day.ToString
        Else
            Day = ArgDate.Day.ToString
        End If
        Return ArgDate.Year.ToString & "\" & ArgDate.Year.ToString & Month & Day & ".txt"
    End Function

    Private Sub MakeDatesBold(ByVal ObjExchange As Exchange)
    End Sub

    ''' <summary>
    ''' Generates the number of assets typed in the quantity box, each with the same code, on the
    ''' first exchange. A non-numeric quantity makes CInt throw before any asset is made; the entity
    ''' is saved once after the loop, not per asset.
    ''' </summary>
    Private Sub GenerateSameStocks()

        Dim ObjExchange As Exchange = GlobalValues.CurrentEntity.ExchangeCollection.Items(0)
        Dim NoOfStocks As Integer = CInt(TxtQuantity.Text.Trim)
        Dim DtFrom As DateTime = DclFrom.DateValue
        Dim DtTo As DateTime = DclTo.DateValue

        Dim StockCode As String = TxtCode.Text.Trim
        Cursor = Cursors.WaitCursor
        For Count As Integer = 0 To NoOfStocks - 1
            ' The day offset is drawn from 1 up to one less than the day difference, since Next
            ' excludes its upper bound: From plus 10 days yields offsets 1 to 9, so neither end
            ' date is chosen. A To date before From gives a negative bound and Next throws.
            Dim TsDateDiff As Integer = CInt(DateDiff(DateInterval.DayOfYear, DtFrom, DtTo))
            Dim RandomDate As Integer = ObjRandomDate.Next(1, TsDateDiff)

            Dim ObjDate As DateTime = DtFrom.AddDays(RandomDate)
            ' Prices are whole amounts from 1 to 19; units are 100 to 999 times 10, so 1000 to
            ' 9990 in steps of 10.
            Dim OCost As Decimal = New Decimal(ObjRandomPrice.Next(1, 20))
            Dim ONoOfUnits As Decimal = ObjRandomUnits.Next(100, 1000) * 10

            Dim ObjFinStandard As FinancialStandard = CreateFinancialAsset(StockCode, OCost, ObjDate, ONoOfUnits)

            AddFinAsset(ObjFinStandard, ObjDate)

            LblStats.Text = "Added : " & (Count + 1).ToString + " assets"
        Next
        Controller.SaveCurrentEntity(False)
        Cursor = Cursors.Default
        MessageBox.Show("Operation SuccessFull")
    End Sub

    ''' <summary>
    ''' Builds an unsaved listed asset of class 501 on the first exchange with no brokerage or tax,
    ''' so cost base equals price and total cost is price times units; price 5 and 2000 units give
    ''' 10000. With those zeros the cash-payment posting reduces to one principal debit and an equal
    ''' bank credit.
    ''' </summary>
    Private Function CreateFinancialAsset(ByVal ArgCode As String, ByVal ArgPrice As Decimal, ByVal ArgPurchaseDate As DateTime, ByVal ArgNoOfUnits As Decimal) As FinancialStandard
        Dim ObjFinStandard As New FinancialStandard("501", True)
        With ObjFinStandard
            .AssetClassNumber = "501"
            .ExchangeID = CType(GlobalValues.CurrentEntity.ExchangeCollection.Items(0), Exchange).ID
            .Listed = True
            .PurchaseType = FinancialStandardPurchaseType.NewPurchase
            .Code = ArgCode
            .Name = ArgCode
            .ShortName = ArgCode
            .PurchaseDate = ArgPurchaseDate
            .CostPerUnit = ArgPrice
            .NumberOfUnitsPurchased = ArgNoOfUnits
            .TaxPaidOnPurchaseAmount = Decimal.Zero
            .BrokerageFee = Decimal.Zero
            .TaxAmountPaidOnBrokerage = Decimal.Zero
            .CostBasePerUnit = ArgPrice
            .TotalPurchaseCost = ArgPrice * ArgNoOfUnits
            ' Records the initial holding as all purchased units at the purchase date.
            .OwnershipRecord.Add(.PurchaseDate, .NumberOfUnitsPurchased)
            .BrokerID = ""
            .FundManagerID = ""
            .AdvisorID = ""
        End With
        Return ObjFinStandard
    End Function

    ''' <summary>
    ''' Seeding has to come first, since every generator method reads the Random fields; the second
    ''' call fills the account, asset and investor pools and their combo boxes.
    ''' </summary>
    Private Sub FrmTest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SeedRandom()
        GetBankIncomeExpenseAccount()
    End Sub

    ''' <summary>
    ''' Relabels the shared type combo and refills it with payment types or receipt types, so the
    ''' combo and the matching list change together.
    ''' </summary>
    Private Sub RadPayment_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadPayment.CheckedChanged
        If RadPayment.Checked = True Then
            LblPaymentReciept.Text = "Payment Type"
            LoadPaymentTypes()
        Else
            LblPaymentReciept.Text = "Receipt Type"
            LoadReceiptTypes()
        End If
    End Sub

    ''' <summary>
    ''' With random investors checked the combo is disabled, because GetInvestor then ignores its
    ''' selection.
    ''' </summary>
    Private Sub ChkInvestor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkInvestor.CheckedChanged
        If ChkInvestor.Checked = True Then
            CmbInvestor.Enabled = False
        Else
            CmbInvestor.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' With random assets checked the combo is disabled, because GetAsset then ignores its
    ''' selection.
    ''' </summary>
    Private Sub ChkAsset_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkAsset.CheckedChanged
        If ChkAsset.Checked = True Then
            CmbAsset.Enabled = False
        Else
            CmbAsset.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' With random types checked the combo is disabled, because GetPaymentReceiptType then ignores
    ''' its selection.
    ''' </summary>
    Private Sub ChkPaymentReceipt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkPaymentReceipt.CheckedChanged
        If ChkPaymentReceipt.Checked = True Then
            cmbPaymentType.Enabled = False
        Else
            cmbPaymentType.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds ArrPayments from the entity's payment types and lists them after a "-- None --"
    ''' entry, which is selected by default.
    ''' </summary>
    Private Sub LoadPaymentTypes()

        ArrPayments = New ArrayList
        ArrPayments.AddRange(GlobalValues.CurrentEntity.PaymentTypes.ToArray)

        cmbPaymentType.Items.Clear()
        cmbPaymentType.Items.Add("-- None --")
        cmbPaymentType.Items.AddRange(ArrPayments.ToArray)
        cmbPaymentType.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Same as LoadPaymentTypes but for receipt types, reusing the same combo box.
    ''' </summary>
    Private Sub LoadReceiptTypes()
        ArrReceipts = New ArrayList
        ArrReceipts.AddRange(GlobalValues.CurrentEntity.ReceiptTypes.ToArray)

        cmbPaymentType.Items.Clear()
        cmbPaymentType.Items.Add("-- None --")
        cmbPaymentType.Items.AddRange(ArrReceipts.ToArray)
        cmbPaymentType.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The "--None--" placeholder is a plain string, so GetAsset returns Nothing when it is
    ''' selected; turning Sorted on reorders the list with the placeholder among the assets.
    ''' </summary>
    Private Sub LoadAssets()
        CmbAsset.Items.Clear()
        CmbAsset.Items.Add("--None--")
        CmbAsset.Items.AddRange(ArrAssets.ToArray)
        CmbAsset.Sorted = True
        CmbAsset.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The "--None--" placeholder is not a BusinessCard, so GetInvestor returns Nothing while it is
    ''' selected.
    ''' </summary>
    Private Sub LoadInvestors()
        CmbInvestor.Items.Clear()
        CmbInvestor.Items.Add("--None--")
        CmbInvestor.Items.AddRange(ArrInvestors.ToArray)
        CmbInvestor.SelectedIndex = 0
    End Sub

    Private Sub BtnTransGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTransGenerate.Click
        GenerateTransactions()
    End Sub

    ''' <summary>
    ''' Picks the first bank account flagged IsPrimary; if none is flagged ObjBankAccount stays
    ''' Nothing, and the payment generator reads its GL account number and ID.
    ''' </summary>
    Private Sub GetBankIncomeExpenseAccount()
        'Get the Bank Account
        ObjBankAccount = Nothing
        For Each ObjBank As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
            If ObjBank.IsPrimary = True Then
                ObjBankAccount = ObjBank
                Exit For
            End If
        Next

        'Get the Income Accounts
        ArrIncomeAccount = New ArrayList
        ArrExpenseAccount = New ArrayList
        ' Only active, non-summary accounts can be posted to, and each lands in the income or
        ' expense pool by its type; other account types are ignored.
        For Each ObjAccount As Account In GlobalValues.CurrentEntity.AccountCollection.Items
            If ObjAccount.Type = AccountType.Income AndAlso _
                ObjAccount.IsSummary = False AndAlso ObjAccount.Active = True Then
                ArrIncomeAccount.Add(ObjAccount)
            ElseIf ObjAccount.Type = AccountType.Expense AndAlso _
                ObjAccount.IsSummary = False AndAlso ObjAccount.Active = True Then
                ArrExpenseAccount.Add(ObjAccount)
            End If
        Next

        ArrAssets = New ArrayList
        ArrInvestors = New ArrayList
        ' The asset pool is whatever AssetHelper lists for today's date, and the investor pool
        ' holds only business cards returned by InvestorsOnly.
        ArrAssets.AddRange(AssetHelper.GetAssetList(Today).ToArray)
        ArrInvestors.AddRange(GlobalValues.CurrentEntity.BusinessCardCollection.InvestorsOnly.ToArray)

        LoadAssets()
        LoadInvestors()
    End Sub

    ''' <summary>
    ''' Picks an expense account for a payment line through the shared ObjRandomCode generator,
    ''' using a random index below Count minus 1.
    ''' </summary>
    Private Function getExpenseAccount() As Account
        Dim Max As Integer = ArrExpenseAccount.Count - 1
        Dim Index As Integer = ObjRandomCode.Next(0, Max)
        Return ArrExpenseAccount.Item(Index)
    End Function

    ''' <summary>
    ''' Income-account counterpart of getExpenseAccount, used for receipt lines.
    ''' </summary>
    Private Function getIncomeAccount() As Account
        Dim Max As Integer = ArrIncomeAccount.Count - 1
        Dim Index As Integer = ObjRandomCode.Next(0, Max)
        Return ArrIncomeAccount.Item(Index)
    End Function

    ''' <summary>
    ''' With random investors checked, any pooled investor may be chosen per call; otherwise the
    ''' combo's selection is used, and the placeholder string yields Nothing.
    ''' </summary>
    Private Function GetInvestor() As BusinessCard
        If ChkInvestor.Checked = True Then
            Dim Max As Integer = ArrInvestors.Count - 1
            Dim Index As Integer = ObjRandomCode.Next(0, Max)
            Return ArrInvestors.Item(Index)
        Else
            If TypeOf CmbInvestor.SelectedItem Is BusinessCard Then
                Return CmbInvestor.SelectedItem
            Else
                Return Nothing
            End If
        End If
    End Function

    ''' <summary>
    ''' Has no declared return type, so it returns Object: a pooled item in random mode, otherwise
    ''' the selected PhysicalAsset or FinancialBlock, or Nothing for the placeholder.
    ''' </summary>
    Private Function GetAsset()
        If ChkAsset.Checked = True Then
            Dim Max As Integer = ArrAssets.Count - 1
            Dim Index As Integer = ObjRandomCode.Next(0, Max)
            Return ArrAssets.Item(Index)
        Else
            If TypeOf CmbAsset.SelectedItem Is PhysicalAsset Then
                Return CmbAsset.SelectedItem
            ElseIf TypeOf CmbAsset.SelectedItem Is FinancialBlock Then
                Return CmbAsset.SelectedItem
            Else
                Return Nothing
            End If
        End If
    End Function

    ''' <summary>
    ''' In random mode the list matching the payment radio is used and its item is converted to
    ''' String; otherwise the combo text is returned, which can be "-- None --".
    ''' </summary>
    Private Function GetPaymentReceiptType() As String
        If ChkPaymentReceipt.Checked = True Then
            If RadPayment.Checked = True Then
                Dim Max As Integer = ArrPayments.Count - 1
                Dim Index As Integer = ObjRandomCode.Next(0, Max)
                Return ArrPayments.Item(Index)
            Else
                Dim Max As Integer = ArrReceipts.Count - 1
                Dim Index As Integer = ObjRandomCode.Next(0, Max)
                Return ArrReceipts.Item(Index)
            End If
        Else
            Return cmbPaymentType.SelectedItem.ToString
        End If
    End Function

    ''' <summary>
    ''' Uses the same offset rule as the stock dates, but with the transaction date pickers, so the
    ''' first day is never produced.
    ''' </summary>
    Private Function GetRandomDate() As DateTime
        Dim TsDateDiff As Integer = CInt(DateDiff(DateInterval.DayOfYear, DtTransFrom.DateValue, DtTransTo.DateValue))
        Dim RandomDate As Integer = ObjRandomDate.Next(1, TsDateDiff)
        Return DtTransFrom.DateValue.AddDays(RandomDate)
    End Function

    ''' <summary>
    ''' Creates the typed number of cash transactions, counts how many Process accepted or rejected,
    ''' saves the entity once and reports both counts.
    ''' </summary>
    Private Sub GeneratePaymentsReceipts()
        Dim NoOfTrans As Integer = TxtTransQty.Text
        Dim FailedCount As Integer = 0
        Dim SuccessCount As Integer = 0
        For Cnt As Integer = 1 To NoOfTrans
            ' Totals are whole thousands from 1000 to 49000; a draw of 7 gives 7000.
            Dim ObjRandomTotal As Integer = ObjRandomUnits.Next(1, 50)
            Dim TotalAmount As Decimal = Decimal.Round(New Decimal(ObjRandomTotal * 1000), 2)
            Dim TransMemo As String = String.Empty
            ' GetLineItems returns the income or expense side and sets TransMemo through its ByRef
            ' parameter.
            Dim ArrLineItems As ArrayList = GetLineItems(TotalAmount, TransMemo)
            Dim ObjTrans As New Transaction
            ' A payment credits the bank with the total against debited expense lines; a receipt
            ' debits the bank against credited income lines, so each entry balances before
            ' Process.
            If RadPayment.Checked = True Then
                Dim LineItem As New LineItem(ObjBankAccount.GLAccountNumber, TotalAmount, LineItemType.Credit)
                LineItem.AutoGeneratedBankLine = True
                ArrLineItems.Add(LineItem)
                ObjTrans.Type = TransactionType.CashPayment
            Else
                Dim LineItem As New LineItem(ObjBankAccount.GLAccountNumber, TotalAmount, LineItemType.Debit)
                LineItem.AutoGeneratedBankLine = True
                ArrLineItems.Add(LineItem)
                ObjTrans.Type = TransactionType.CashReceipt
            End If

            For Each ObjItem As LineItem In ArrLineItems
                ObjTrans.LineItems.Add(ObjItem)
            Next
            ObjTrans.DateCreated = Today
            ' The marked date is randomised within the transaction range, while the created date
            ' is today.
            ObjTrans.DateMarked = GetRandomDate()
            ObjTrans.Memo = TransMemo
            ObjTrans.PaymentReceiptJournalType = GetPaymentReceiptType()
            ObjTrans.BankAccountID = ObjBankAccount.ID
            If ObjTrans.Process = True Then
                SuccessCount += 1
                LblProgress.Text = "Transaction Completed: " & SuccessCount.ToString
            Else
                FailedCount += 1
            End If
        Next
        Controller.SaveCurrentEntity(False)
        MessageBox.Show("Transaction Completed Successfully: " & SuccessCount.ToString & vbNewLine & "Transactions Failed: " & FailedCount.ToString)
    End Sub


    ''' <summary>
    ''' Splits ArgAmount into one to four equal lines, since Next(1, 5) excludes 5. Each line draws
    ''' its own account, investor and asset, so random mode can mix them. Example: 7000 over 3 lines
    ''' gives each 7000 divided by 3.
    ''' </summary>
    Private Function GetLineItems(ByVal ArgAmount As Decimal, ByRef ArgTransMemo As String) As ArrayList
        Dim ArrLineItems As New ArrayList
        Dim MaXTotals As Integer = ObjRandomUnits.Next(1, 5)
        For Count As Integer = 1 To MaXTotals
            Dim InvestorId As String = String.Empty
            Dim InvestorData As BusinessCard = GetInvestor()
            If Not InvestorData Is Nothing Then
                InvestorId = InvestorData.ID
            Else
                InvestorId = ""
            End If
            Dim ArrAssetId As ArrayList = Nothing
            Dim AssetOrBlock As Object = GetAsset()
            If Not AssetOrBlock Is Nothing Then
                ' A physical asset contributes its single ID, while a financial block contributes
                ' all of its asset IDs; any other object leaves the list Nothing.
                If TypeOf AssetOrBlock Is PhysicalAsset Then
                    ArrAssetId = New ArrayList
                    ArrAssetId.Add(CType(AssetOrBlock, Asset).ID)
                ElseIf TypeOf AssetOrBlock Is FinancialBlock Then
                    ArrAssetId = New ArrayList
                    ArrAssetId.AddRange(CType(AssetOrBlock, FinancialBlock).AssetIDs)
                End If
            Else
                ArrAssetId = Nothing
            End If
            Dim AccountNumber As String = String.Empty
            Dim ItemType As LineItemType = LineItemType.Credit
            ' The payment radio decides the account pool and the line side; the memo is assigned
            ' on every pass, always with the same text for the chosen mode.
            If RadPayment.Checked = True Then
                AccountNumber = getExpenseAccount.Number
                ItemType = LineItemType.Debit
                ArgTransMemo = "Cash Payment Made"
            Else
                AccountNumber = getIncomeAccount.Number()
                ItemType = LineItemType.Credit
                ArgTransMemo = "Cash Receipts Received"
            End If
            Dim ObjLineItem As New LineItem(AccountNumber, ArgAmount / MaXTotals, ItemType, ArrAssetId, InvestorId, "", False, False)
            ArrLineItems.Add(ObjLineItem)
        Next
        Return ArrLineItems
    End Function

    ''' <summary>
    ''' The transaction button's single entry point; it currently produces only payments or
    ''' receipts.
    ''' </summary>
    Private Sub GenerateTransactions()
        GeneratePaymentsReceipts()
    End Sub

End Class
