''' <summary>
''' The report builders (*Info classes): each turns a small entity into the rows its report shows.
''' </summary>
Public Class ReportTests

    Private ReadOnly objEntity As Entity
    Private ReadOnly objBank As BankAccount
    Private ReadOnly frmProgress As FrmReportProgress

    Public Sub New()
        objEntity = New Entity
        objEntity.Name = "Report Test"
        objEntity.CultureInfo = New Globalization.CultureInfo("en-AU")
        objEntity.DateFormed = #1/1/2020#
        objEntity.StartOfPeriod = #7/1/2023#
        objEntity.EndOfPeriod = #6/30/2024#
        GlobalValues.CurrentEntity = objEntity
        objEntity.AccountCollection.Add(New Account("10000", "", "Assets", AccountType.Asset, True))
        objEntity.AccountCollection.Add(New Account("11010", "", "Cash at Bank", AccountType.Asset, True, Nothing, Nothing, Nothing, objEntity.AccountCollection.GetAccount("10000")))
        objEntity.AccountCollection.Add(New Account("41010", "", "Dividends Received", AccountType.Income, False))
        objEntity.AccountCollection.Add(New Account("51000", "", "Bank Fees", AccountType.Expense, False))
        objBank = New BankAccount("Test Bank", "123", "Main", "", "", "", "")
        objEntity.BankAccountCollection.Add(objBank)
        objEntity.AccountCollection.Add(New Account("13000", "", "Shares", AccountType.Asset, True, Nothing, Nothing, Nothing, objEntity.AccountCollection.GetAccount("10000")))
        ' The entity wizard makes the allocation table that a new asset class copies.
        objEntity.AssetAllocationTable = New AssetAllocationTable
        objEntity.AssetClassCollection.Add(New AssetClass("501", "Australian Shares", False, "13000", AssetClassType.StandardFinancial))
        frmProgress = New FrmReportProgress("Report test")
    End Sub

    Private Function Posted(ByVal argType As TransactionType, ByVal argDate As Date, ByVal argDebitAccount As String, ByVal argCreditAccount As String, ByVal argAmount As Decimal, ByVal argMemo As String, ByVal ParamArray argAssets() As Asset) As Transaction
        Dim objTransaction As New Transaction
        objTransaction.DateCreated = argDate
        objTransaction.DateMarked = argDate
        objTransaction.Type = argType
        objTransaction.Memo = argMemo
        objTransaction.AddLineItem(New LineItem(argDebitAccount, argAmount, LineItemType.Debit))
        objTransaction.AddLineItem(New LineItem(argCreditAccount, argAmount, LineItemType.Credit, If(argAssets.Length = 0, Nothing, New ArrayList(argAssets.Select(Function(a) a.ID).ToArray))))
        Assert.True(objTransaction.Process())
        Return objTransaction
    End Function

    ''' <summary>Adds a share holding and pays for it from the bank (unless argPaid is False), as the import of a purchase does.</summary>
    Private Function BuyShares(ByVal argCode As String, ByVal argUnits As Decimal, ByVal argPrice As Decimal, ByVal argBrokerage As Decimal, ByVal argDate As Date, Optional ByVal argPaid As Boolean = True) As FinancialStandard
        Dim objShare As New FinancialStandard("501", True)
        objShare.Code = argCode
        objShare.Name = argCode
        objShare.ShortName = argCode
        objShare.PurchaseDate = argDate
        objShare.CostPerUnit = argPrice
        objShare.NumberOfUnitsPurchased = argUnits
        objShare.BrokerageFee = argBrokerage
        objShare.TotalPurchaseCost = argUnits * argPrice + argBrokerage
        objShare.CostBasePerUnit = objShare.TotalPurchaseCost / argUnits
        objShare.OwnershipRecord.Add(argDate, argUnits)
        objEntity.AssetCollection.Add(objShare)
        objShare.RevaluationCollection.AssetID = objShare.ID
        objShare.RevaluationCollection.AddRevaluation(New Revaluation(argDate, objShare, argPrice, Nothing))
        objShare.AccountNumber = "13000 - " & objShare.ID
        objEntity.AccountCollection.Add(New Account(objShare.AccountNumber, "", objShare.ToString, AccountType.Asset, False, Nothing, objShare, Nothing, objEntity.AccountCollection.GetAccount("13000"), True, False))
        If argPaid Then Assert.True(AssetPurchaseHelper.CreatePurchaseTransaction(TransactionType.CashPayment, objShare, objBank, False))
        Return objShare
    End Function

    Private Function Money(ByVal argAmount As Decimal) As String
        Return Utilities.FormatAsLocalCurrency(argAmount, 2)
    End Function

    <Fact>
    Public Sub TransactionReportListsTheFilteredTransactionsWithTheirLines()
        Dim objReceipt As Transaction = Posted(TransactionType.CashReceipt, #8/15/2023#, objBank.GLAccountNumber, "41010", 100D, "Dividend")
        Posted(TransactionType.CashPayment, #9/1/2023#, "51000", objBank.GLAccountNumber, 10D, "Fees")
        Posted(TransactionType.CashReceipt, #3/1/2024#, objBank.GLAccountNumber, "41010", 40D, "Later dividend")

        Dim objSet As TransactionSet = TransactionInfo.CreateDataSet(#7/1/2023#, #12/31/2023#, "Entity", Nothing, "Cash Receipt", "All", Nothing, "Date (ascending)", False, frmProgress)

        Dim objRow As DataRow = Assert.Single(objSet.Tables("Transaction").Rows.Cast(Of DataRow))
        Assert.Equal(objReceipt.ID, objRow("id"))
        Assert.Equal("Cash Receipt", objRow("transactiontype"))
        Assert.Equal(Money(100D), objRow("totaldebit"))
        Assert.Equal(Money(100D), objRow("totalcredit"))
        Dim colLines As List(Of DataRow) = objSet.Tables("LineItem").Rows.Cast(Of DataRow).ToList
        Assert.Equal(2, colLines.Count)
        Assert.All(colLines, Sub(r) Assert.Equal(objReceipt.ID, r("transid")))
        Assert.Equal(Money(100D), colLines.Single(Function(r) r("account").ToString.StartsWith("41010"))("creditamount"))
    End Sub

    <Fact>
    Public Sub ImportReportListsGroupedTradesUnderTheirGroup()
        Dim objSingle As New TransactionImportExport("ABC", 1000D, 100D, 10D, 20D, #8/1/2023#, "BUY")
        Dim objGroup As New TransactionImportExport("XYZ", 300D, 30D, 10D, 0D, #8/2/2023#, "SELL")
        objGroup.GroupedList = New ArrayList From {
            New TransactionImportExport("XYZ", 100D, 10D, 10D, 0D, #8/2/2023#, "SELL"),
            New TransactionImportExport("XYZ", 200D, 20D, 10D, 0D, #8/2/2023#, "SELL")}

        Dim objSet As ImportTransactionSet = ImportInfo.CreateDataset(New ArrayList From {objSingle, objGroup})

        Assert.Equal(2, objSet.GroupTransaction.Rows.Count)
        Assert.Equal("Purchase", objSet.GroupTransaction.Rows(0)("GrpType"))
        Assert.Equal(Money(1000D), objSet.GroupTransaction.Rows(0)("GrpTotalAmt"))
        Assert.True(objSet.GroupTransaction.Rows(0).IsNull("Message"))
        Assert.Equal("Sale", objSet.GroupTransaction.Rows(1)("GrpType"))
        Assert.Equal(2, objSet.Transaction.Rows.Count)
        Assert.All(objSet.Transaction.Rows.Cast(Of DataRow), Sub(r) Assert.Equal(objSet.GroupTransaction.Rows(1)("GrpID"), r("GrpID")))
        Assert.Equal(20D, objSet.Transaction.Rows(1)("Quantity"))
    End Sub

    <Fact>
    Public Sub NotesReportHasOneRowPerNoteAndOneHeaderRow()
        Dim objNote As New Note
        objNote.Number = "1"
        objNote.ShortName = "Basis of preparation"
        objNote.Text = "Cash basis"
        objNote.Attachments = New ArrayList From {"a.pdf", "b.pdf"}
        objEntity.NotesCollection.Add(objNote)

        Dim objSet As NotesToAccountsSet = NotesInfo.CreateDataset(objEntity, "Account Notes For: Report Test", "", False)

        Dim objRow As DataRow = Assert.Single(objSet.NotesToAccounts.Rows.Cast(Of DataRow))
        Assert.Equal("Basis of preparation", objRow("Name"))
        Assert.Equal("a.pdf" & ControlChars.NewLine & "b.pdf" & ControlChars.NewLine, objRow("Attachment"))
        Dim objHeader As DataRow = Assert.Single(objSet.Parameter.Rows.Cast(Of DataRow))
        Assert.Equal("Account Notes For: Report Test", objHeader("Header"))
        Assert.Equal(False, objHeader("BlnSubReport"))
    End Sub

    <Fact>
    Public Sub GeneralLedgerStructureShowsEachActiveAccountWithItsBalanceSide()
        Posted(TransactionType.CashReceipt, #8/15/2023#, objBank.GLAccountNumber, "41010", 100D, "Dividend")
        objEntity.AccountCollection.GetAccount("51000").Active = False

        Dim objSet As GeneralLedgerSet = GeneralLedgerReportInfo.CreateDataSet(True, False)

        Dim colRows As List(Of DataRow) = objSet.Tables(0).Rows.Cast(Of DataRow).ToList
        Assert.Equal(5, colRows.Count)
        Dim objIncome As DataRow = colRows.Single(Function(r) r("name").ToString.Contains("41010"))
        Assert.Equal(Money(100D) & " CR", objIncome("balance"))
        Assert.Equal("N", objIncome("taxable"))
        Assert.Equal(Money(100D) & " DR", colRows.Single(Function(r) r("name").ToString.Contains(objBank.GLAccountNumber))("balance"))
        Assert.Equal("S", colRows.Single(Function(r) r("name").ToString.EndsWith("Cash at Bank"))("summarydetail"))
    End Sub

    <Fact>
    Public Sub LedgerShowsTheOpeningBalanceThePeriodsLinesAndTheClosingBalance()
        Posted(TransactionType.CashReceipt, #8/15/2023#, objBank.GLAccountNumber, "41010", 100D, "First dividend")
        Dim objSecond As Transaction = Posted(TransactionType.CashReceipt, #9/15/2023#, objBank.GLAccountNumber, "41010", 40D, "Second dividend")
        Dim objFees As Transaction = Posted(TransactionType.CashPayment, #9/20/2023#, "51000", objBank.GLAccountNumber, 10D, "Fees")

        Dim objSet As LedgerSet = LedgerInfo.CreateDataSet(objBank.GLAccountNumber, #9/1/2023#, #9/30/2023#, True)

        Dim colRows As List(Of DataRow) = objSet.Tables(0).Rows.Cast(Of DataRow).ToList
        Assert.Equal(4, colRows.Count)
        Assert.Equal("Starting Balance", colRows(0)("Details"))
        Assert.Equal(Money(100D), colRows(0)("DR"))
        Assert.Equal(Money(40D), colRows(1)("DR"))
        Assert.Equal(New Object() {objSecond.ID, "CashReceipt"}, New Object() {colRows(1)("id"), colRows(1)("type")})
        Assert.Equal(Money(10D), colRows(2)("CR"))
        Assert.Equal("Ending Balance", colRows(3)("Details"))
        Assert.Equal(Money(130D), colRows(3)("DR"))

        ' Without reversals, the reversed fees and their reversal are both left out.
        Assert.True(objFees.Reverse(False))
        Assert.Equal(5, LedgerInfo.CreateDataSet(objBank.GLAccountNumber, #9/1/2023#, #9/30/2023#, True).Tables(0).Rows.Count)
        colRows = LedgerInfo.CreateDataSet(objBank.GLAccountNumber, #9/1/2023#, #9/30/2023#, False).Tables(0).Rows.Cast(Of DataRow).ToList
        Assert.Equal(New String() {"Starting Balance", "Second dividend", "Ending Balance"}, colRows.Select(Function(r) r("Details").ToString).ToArray)
        Assert.Equal(Money(140D), colRows(2)("DR"))
    End Sub

    <Fact>
    Public Sub AssetSummaryValuesEachHoldingAtCostAndAtItsLastRevaluation()
        Dim objShare As FinancialStandard = BuyShares("ABC", 100D, 2D, 20D, #8/1/2023#)
        objShare.RevaluationCollection.AddRevaluation(New Revaluation(#12/1/2023#, objShare, 3D, Nothing))
        BuyShares("XYZ", 50D, 4D, 0D, #2/1/2024#)

        Dim objSet As AssetSummarySet = AssetSummaryInfo.CreateDataSet("ALL", "ALL", False, #12/31/2023#, False, frmProgress, objEntity)

        Dim objRow As DataRow = Assert.Single(objSet.Tables("AssetTable").Rows.Cast(Of DataRow))
        Assert.Equal("ABC", objRow("AssetCode"))
        Assert.Equal(Money(220D), objRow("AssetCost"))
        Assert.Equal(Money(300D), objRow("AssetMarket"))
        Assert.Equal(Money(80D), objRow("AssetUnrealGainLoss"))
        Assert.Equal(Money(300D), objRow("ClassMarket"))
    End Sub

    <Fact>
    Public Sub ChangeInMarketValueComparesTheValuesAtTheStartAndEndOfThePeriod()
        Dim objShare As FinancialStandard = BuyShares("ABC", 100D, 2D, 20D, #8/1/2023#)
        objShare.RevaluationCollection.AddRevaluation(New Revaluation(#10/1/2023#, objShare, 2.5D, Nothing))
        objShare.RevaluationCollection.AddRevaluation(New Revaluation(#12/1/2023#, objShare, 3D, Nothing))

        Dim objSet As ChangeInMarketValueSet = ChangeinMarketValueInfo.CreateDataSet("ALL", "ALL", #9/1/2023#, #12/31/2023#, frmProgress, objEntity)

        Dim objRow As DataRow = Assert.Single(objSet.Tables(0).Rows.Cast(Of DataRow))
        Assert.Equal(Money(200D), objRow("AssetStartValue"))
        Assert.Equal(Money(300D), objRow("AssetEndValue"))
        Assert.Equal(Money(100D), objRow("AssetChangeDollar"))
        Assert.Equal(Money(100D), objRow("TotalChangeDollar"))
    End Sub

    <Fact>
    Public Sub ChangeInMarketValueStartsAPhysicalAssetBoughtInThePeriodAtItsCostOnAcquisition()
        objEntity.AssetClassCollection.Add(New AssetClass("101", "Plant", False, "12000", AssetClassType.Physical))
        Dim objPlant As New PhysicalAsset("101", True)
        objPlant.ShortName = "Tractor"
        objPlant.AcquisitionDate = #10/1/2023#
        objEntity.AssetCollection.Add(objPlant)
        ' Bought for 1,000, improved for 200 later, and revalued at 1,500.
        objPlant.PartialPayments.AddPartialPayment(#10/1/2023#, New PartialPayment(#10/1/2023#, 1000D, "None", 0D, 0D, "None", 0D))
        objPlant.PartialPayments.AddPartialPayment(#11/1/2023#, New PartialPayment(#11/1/2023#, 200D, "None", 0D, 0D, "None", 0D))
        objPlant.RevaluationCollection.AssetID = objPlant.ID
        objPlant.RevaluationCollection.AddRevaluation(New Revaluation(#12/1/2023#, objPlant, 1500D, Nothing))

        Dim objSet As ChangeInMarketValueSet = ChangeinMarketValueInfo.CreateDataSet("ALL", "ALL", #9/1/2023#, #12/31/2023#, frmProgress, objEntity)

        Dim objRow As DataRow = Assert.Single(objSet.Tables(0).Rows.Cast(Of DataRow))
        Assert.Equal(Money(1000D), objRow("AssetStartValue"))
        Assert.Equal(Money(500D), objRow("AssetChangeDollar"))
    End Sub

    <Fact>
    Public Sub AssetYieldSetsTheIncomeOfTheHoldingAgainstItsCostAndMarketValue()
        Dim objShare As FinancialStandard = BuyShares("ABC", 100D, 2D, 20D, #8/1/2023#)
        objShare.RevaluationCollection.AddRevaluation(New Revaluation(#12/1/2023#, objShare, 2.5D, Nothing))
        Posted(TransactionType.CashReceipt, #11/15/2023#, objBank.GLAccountNumber, "41010", 11D, "Dividend", objShare)
        ' A dividend of 30 reinvested in 12 more units; its line names both lots and counts once.
        Dim objDrp As FinancialStandard = BuyShares("ABC", 12D, 2.5D, 0D, #12/15/2023#, False)
        Posted(TransactionType.CashReceipt, #12/15/2023#, objDrp.AccountNumber, "41010", 30D, "Dividend reinvested", objShare, objDrp)

        Dim objSet As AssetYieldSet = AssetYieldInfo.CreateDataSet("ALL", "ALL", False, #7/1/2023#, #12/31/2023#, frmProgress, False, objEntity)

        Dim objRow As DataRow = objSet.Tables(0).Rows.Cast(Of DataRow).First(Function(r) "ABC".Equals(r("AssetCode")))
        Assert.Equal(Money(220D), objRow("CostTotalAsset"))
        Assert.Equal(Money(250D), objRow("MarketTotalAsset"))
        Assert.Equal(Money(41D), objRow("IncomeBlockTotal"))
        Assert.Equal(Utilities.FormatNumber(16.4D, 4, True) & " %", objRow("YieldByCostFullTotal"))

        ' A holding sold after a dividend it shared with ABC keeps its share of that dividend.
        Dim objSold As FinancialStandard = BuyShares("XYZ", 100D, 1D, 0D, #8/1/2023#, False)
        Posted(TransactionType.CashReceipt, #9/1/2023#, objBank.GLAccountNumber, "41010", 60D, "Dividend", objShare, objSold)
        Sell(objSold, #10/1/2023#, 100D, 1D, 0D, 0D, 0D)
        Assert.Equal(30D, CDec(AssetAnalysis.GetTotalRevenue(#7/1/2023#, #12/31/2023#)(objSold.ID)))
    End Sub

    <Fact>
    Public Sub AssetYieldWithCashSetsTheBankIncomeLessItsExpensesAgainstTheBalance()
        ' The cash asset, added first as the entity wizard adds it.
        Dim objCash As New Cash
        objEntity.AssetCollection.Add(objCash)
        Posted(TransactionType.CashReceipt, #7/15/2023#, objBank.GLAccountNumber, "41010", 1000D, "Deposit")
        Posted(TransactionType.CashReceipt, #8/15/2023#, objBank.GLAccountNumber, "41010", 50D, "Interest", objCash)
        Dim objFee As New Transaction
        objFee.DateMarked = #9/1/2023#
        objFee.Type = TransactionType.CashPayment
        objFee.AddLineItem(New LineItem("51000", 10D, LineItemType.Debit, New ArrayList({objCash.ID})))
        objFee.AddLineItem(New LineItem(objBank.GLAccountNumber, 10D, LineItemType.Credit))
        Assert.True(objFee.Process())

        Dim objSet As AssetYieldSet = AssetYieldInfo.CreateDataSet("ALL", "ALL", True, #8/1/2023#, #12/31/2023#, frmProgress, False, objEntity)

        Dim objRow As DataRow = objSet.Tables(0).Rows.Cast(Of DataRow).Single(Function(r) "CASH".Equals(r("AssetCode")))
        Assert.Equal(Money(40D), objRow("IncomeBlockTotal"))
        Assert.Equal(Utilities.FormatNumber(4D, 4, True) & " %", objRow("YieldByCostBlockTotal"))
    End Sub

    <Fact>
    Public Sub AssetPerformanceAddsIncomeAndGrowthOverThePeriod()
        Dim objShare As FinancialStandard = BuyShares("ABC", 100D, 2D, 20D, #8/1/2023#)
        objShare.RevaluationCollection.AddRevaluation(New Revaluation(#12/1/2023#, objShare, 2.5D, Nothing))
        Posted(TransactionType.CashReceipt, #11/15/2023#, objBank.GLAccountNumber, "41010", 11D, "Dividend", objShare)
        ' A fee on ABC, reversed, is no expense.
        Dim objFee As New Transaction
        objFee.DateMarked = #11/20/2023#
        objFee.Type = TransactionType.CashPayment
        objFee.AddLineItem(New LineItem("51000", 5D, LineItemType.Debit, New ArrayList({objShare.ID})))
        objFee.AddLineItem(New LineItem(objBank.GLAccountNumber, 5D, LineItemType.Credit))
        Assert.True(objFee.Process() AndAlso objFee.Reverse(False))

        Dim objSet As AssetPerformanceSet = AssetPerformanceInfo.CreateDataSet("ALL", "ALL", False, #7/1/2023#, #12/31/2023#, frmProgress, False, False, objEntity)

        Dim objRow As DataRow = objSet.Tables(0).Rows.Cast(Of DataRow).Single(Function(r) "ABC".Equals(r("AssetCode")))
        Assert.Equal(Money(250D), objRow("MktEndAsset"))
        Assert.Equal(Money(11D), objRow("IncomeBlock"))
        Assert.Equal(Money(30D), objRow("IncreaseInValueAsset"))
        Assert.Equal(Money(0D), objRow("ExpenseBlock"))
        Assert.Equal(Money(11D), objRow("NetEarningsFull"))
    End Sub

    <Fact>
    Public Sub AssetMovementSplitsThePeriodIntoOpeningAdditionsAndClosing()
        BuyShares("ABC", 100D, 2D, 20D, #8/1/2023#)
        BuyShares("ABC", 50D, 3D, 0D, #10/1/2023#)

        Dim objSet As AssetMovementSet = AssetMovementInfo.CreateDataSet("ALL", "ALL", False, #9/1/2023#, #12/31/2023#, frmProgress, False, objEntity)

        Dim colRows As List(Of DataRow) = objSet.Tables("AssetTable").Rows.Cast(Of DataRow).ToList
        Assert.Equal(2, colRows.Count)
        Assert.Equal(100D, CDec(colRows(0)("OpeningBalanceAssetQty")))
        Assert.Equal(50D, CDec(colRows(1)("AdditionsAssetQty")))
        Assert.Equal(Money(150D), colRows(1)("AdditionsAssetCost"))
        Assert.Equal(Money(370D), colRows(1)("ClosingBalanceClassCost"))
    End Sub

    Private Function AddDividend(ByVal argType As DividendDistributionType, ByVal argDate As Date, ByVal ParamArray argComponents() As ComponentLine) As Dividend
        Dim objDividend As New Dividend(argDate, argType, "501", "ABC", False, False, 0D, "", objBank.GLAccountNumber)
        objDividend.ComponentLines.AddRange(argComponents)
        objEntity.DividendCollection.Add(objDividend)
        Return objDividend
    End Function

    <Fact>
    Public Sub DividendReportTotalsTheComponentsOfEachDividendOfTheChosenKind()
        AddDividend(DividendDistributionType.Dividend, #8/20/2023#, New ComponentLine("Franked", "41010", False, 70D), New ComponentLine("Unfranked", "41010", False, 30D))
        AddDividend(DividendDistributionType.Dividend, #2/20/2024#, New ComponentLine("Franked", "41010", False, 50D))
        AddDividend(DividendDistributionType.Distribution, #9/1/2023#, New ComponentLine("Interest", "41010", False, 40D))

        Dim objSet As DividendSet = DividendInfo.GetDividendDistributionDataSet(objEntity, frmProgress, #7/1/2023#, #6/30/2024#, "No Filter", "", "Date", DividendDistributionType.Dividend)

        Dim colRows As List(Of DataRow) = objSet.Tables(0).Rows.Cast(Of DataRow).ToList
        Assert.Equal(2, colRows.Count)
        Assert.Equal(Money(100D), colRows(0)("Column7Value"))
        Assert.Equal(Money(50D), colRows(1)("Column7Value"))
        Assert.All(colRows, Sub(r) Assert.Equal(Money(150D), r("Column7Total")))
        Dim intFranked As Integer = Enumerable.Range(1, 5).Single(Function(i) "Franked".Equals(colRows(0)("Column" & i & "Header")))
        Assert.Equal(Money(70D), colRows(0)("Column" & intFranked & "Value"))
        Assert.Equal(Money(120D), colRows(0)("Column" & intFranked & "Total"))
        Assert.Equal(Money(0D), colRows(0)("Column6Value"))

        ' Four more names push Unfranked, the sixth largest, into Other; the class's Other
        ' subtotal of 30 counts once in the total, not once per dividend.
        AddDividend(DividendDistributionType.Dividend, #3/20/2024#, New ComponentLine("Gross", "41010", False, 40D), New ComponentLine("Foreign", "41010", False, 35D), New ComponentLine("Capital", "41010", False, 33D), New ComponentLine("Rent", "41010", False, 32D))
        objSet = DividendInfo.GetDividendDistributionDataSet(objEntity, frmProgress, #7/1/2023#, #6/30/2024#, "No Filter", "", "Date", DividendDistributionType.Dividend)
        Assert.All(objSet.Tables(0).Rows.Cast(Of DataRow), Sub(r) Assert.Equal(Money(30D), r("Column6Total")))
    End Sub

    Private Sub Sell(ByVal argShare As FinancialStandard, ByVal argDate As Date, ByVal argUnits As Decimal, ByVal argPrice As Decimal, ByVal argCost As Decimal, ByVal argTaxable As Decimal, ByVal argNonTaxable As Decimal)
        Dim objLine As New SaleRecordInnerLine
        objLine.AssetID = argShare.ID
        objLine.CostBase = argShare.CostBasePerUnit
        objLine.NumberOfUnitsSold = argUnits
        objLine.TaxableProfitLossAmount = argTaxable
        objLine.NonTaxableProfitLossAmount = argNonTaxable
        objLine.ProfitTotal = argTaxable + argNonTaxable
        Dim objSale As New SaleRecord
        objSale.AssetClassNumber = "501"
        objSale.AssetCode = argShare.Code
        objSale.InnerLines.Add(objLine)
        objSale.SaleDate = argDate
        objSale.SalePricePerUnit = argPrice
        objSale.CostOfSaleExTax = argCost
        objSale.TotalNumberOfUnitsSold = argUnits
        objSale.CapGainLossTaxable = argTaxable
        objSale.CapGainLossNonTaxable = argNonTaxable
        objSale.CapitalGainLossTotal = argTaxable + argNonTaxable
        objEntity.SaleRecordCollection.Add(objSale)
        argShare(argDate) = argShare(argDate) - argUnits
    End Sub

    <Fact>
    Public Sub CapitalGainsListEachSaleLineWithItsNetPriceAndTheTotalsOfItsCode()
        Dim objShare As FinancialStandard = BuyShares("ABC", 100D, 2D, 20D, #8/1/2023#)
        Sell(objShare, #4/1/2024#, 10D, 2D, 0D, -2D, 0D)
        Sell(objShare, #3/1/2024#, 40D, 3D, 8D, 16D, 8D)
        Sell(objShare, #7/10/2024#, 10D, 4D, 0D, 18D, 0D)

        Dim objSet As CapitalGainReportSet = CapitalGainInfo.GetCapitalGainsDataSet(objEntity, frmProgress, #7/1/2023#, #6/30/2024#, "No Filter", "", "Date", False, False)

        Dim colRows As List(Of DataRow) = objSet.Tables(0).Rows.Cast(Of DataRow).ToList
        Assert.Equal(2, colRows.Count)
        Assert.Equal(40D, CDec(colRows(0)("QuantitySold")))
        Assert.Equal(Utilities.FormatAsLocalCurrency(2.8D, 6), colRows(0)("SalePricePerUnit"))
        Assert.Equal(Money(24D), colRows(0)("LineTotalGain"))
        Assert.Equal(Money(22D), colRows(0)("CodeGroupTotalGain"))
        Assert.Equal(Money(14D), colRows(1)("CodeGroupTaxableGain"))
        Assert.Equal(Money(22D), colRows(1)("FinalTotalGain"))
    End Sub

    <Fact>
    Public Sub DepreciationScheduleListsEachDepreciableAssetWithItsItems()
        objEntity.AssetClassCollection.Add(New AssetClass("101", "Plant", False, "12000", AssetClassType.Physical))
        Dim objPlant As New PhysicalAsset("101", True)
        objPlant.ShortName = "Tractor"
        objPlant.AcquisitionDate = #8/1/2023#
        objEntity.AssetCollection.Add(objPlant)
        objPlant.RevaluationCollection.AssetID = objPlant.ID
        objPlant.RevaluationCollection.AddRevaluation(New Revaluation(#8/1/2023#, objPlant, 1000D, Nothing))
        objPlant.DepreciationSchedule = New DepreciationSchedule(objPlant)
        Dim objItem As New DepreciationItem(objPlant)
        objItem.Description = "Engine"
        objItem.Cost = 1000D
        objItem.OpeningAdjustableValue = 800D
        objItem.EffectiveLifeInYears = 5D
        objItem.PercentageRate = 20D
        objPlant.DepreciationSchedule.Add(objItem)
        Dim objShed As New PhysicalAsset("101", True)
        objShed.ShortName = "Shed"
        objShed.AcquisitionDate = #8/1/2023#
        objEntity.AssetCollection.Add(objShed)

        Dim objSet As DepreciationScheduleSet = AssetDepreciationInfo.CreateReportSet(frmProgress, objEntity, False)

        Dim objAssetRow As DataRow = Assert.Single(objSet.Tables("PhysicalAsset").Rows.Cast(Of DataRow))
        Assert.Equal("Tractor", objAssetRow("shortname"))
        Assert.Equal("Plant", objAssetRow("typestring"))
        Assert.Equal(Money(200D), objAssetRow("accdep"))
        Dim objItemRow As DataRow = Assert.Single(objSet.Tables("DepreciationItem").Rows.Cast(Of DataRow))
        Assert.Equal("Engine", objItemRow("description"))
        Assert.Equal(Money(800D), objItemRow("cwdv"))
        Assert.Equal(Money(200D), objItemRow("accdep"))
        Assert.Equal(objPlant.ID, objItemRow("parentassetid"))
    End Sub

    <Fact>
    Public Sub ProfitAndLossShowsThePeriodsIncomeAndExpensesAndTheProfit()
        objEntity.AccountCollection.Add(New Account("42000", "", "Interest", AccountType.Income, False))
        Posted(TransactionType.CashReceipt, #8/15/2023#, objBank.GLAccountNumber, "41010", 100D, "Dividend")
        Posted(TransactionType.CashPayment, #9/1/2023#, "51000", objBank.GLAccountNumber, 10D, "Fees")
        Posted(TransactionType.CashReceipt, #3/1/2024#, objBank.GLAccountNumber, "41010", 40D, "Later dividend")

        Dim objSet As ProfitAndLoss = ProfitAndLossInfo.CreateDataset(objEntity, New ArrayList From {objEntity}, #7/1/2023#, #12/31/2023#, Nothing, Nothing, frmProgress, False, 5, True, False, False)

        Dim colRows As List(Of DataRow) = objSet.Tables(0).Rows.Cast(Of DataRow).ToList
        Assert.Equal(Utilities.FormatNumberForAccounting(100D), colRows.Single(Function(r) r("Title").ToString.Contains("41010"))("EntityCurrent"))
        Assert.Equal(Utilities.FormatNumberForAccounting(10D), colRows.Single(Function(r) r("Title").ToString.Contains("51000"))("EntityCurrent"))
        Assert.DoesNotContain(colRows, Function(r) r("Title").ToString.Contains("42000"))
        Assert.Equal(Utilities.FormatNumberForAccounting(100D), colRows.Single(Function(r) "Total Income".Equals(r("TotalTitle")))("TotalEntityCurrent"))
        Assert.Equal(Utilities.FormatNumberForAccounting(90D), colRows.Single(Function(r) Not r.IsNull("ProfitBeforeTaxTitle"))("ProfitBeforeTaxEntityCurrent"))

        ' The report's levels reach the income accounts' depth, 4, past the balance sheet's 3.
        objEntity.AccountCollection.Add(New Account("40000", "", "Income", AccountType.Income, True))
        objEntity.AccountCollection.Add(New Account("42100", "", "Interest", AccountType.Income, True, Nothing, Nothing, Nothing, objEntity.AccountCollection.GetAccount("40000")))
        objEntity.AccountCollection.Add(New Account("42110", "", "Bank Interest", AccountType.Income, True, Nothing, Nothing, Nothing, objEntity.AccountCollection.GetAccount("42100")))
        objEntity.AccountCollection.Add(New Account("42111", "", "Term Deposits", AccountType.Income, False, Nothing, Nothing, Nothing, objEntity.AccountCollection.GetAccount("42110")))
        Dim objRegistry As EntityRegistry = GlobalValues.EntityRegistry
        GlobalValues.EntityRegistry = New EntityRegistry
        Using frm As New FrmReportTool
            frm.Show()
            Dim pnlReport As ProfitAndLossReportPanel = Find(Of System.Windows.Forms.Panel)(frm, "pnlFinancial").Controls.OfType(Of ProfitAndLossReportPanel).Single
            Assert.Equal({2, 3, 4}, Find(Of System.Windows.Forms.ComboBox)(pnlReport, "cmbLevelOfDetail").Items.Cast(Of Integer))
        End Using
        GlobalValues.EntityRegistry = objRegistry
    End Sub

    <Fact>
    Public Sub ProfitAndLossTaxesTheIncomeAndTakesTheWholeProvisionFromTheProfit()
        ' One band from 1 with no upper limit at 10%; 3 of the tax was withheld and paid.
        Dim objSchedule As New IncomeTaxSchedule("1", "Company tax")
        objSchedule.IncomeTaxes.Add(New IncomeTax(1D, 0D, 10D, 0D, #7/1/2023#, #6/30/2024#, True, "Company"))
        objEntity.IncomeTaxScheduleCollection.Add(objSchedule)
        objEntity.AccountCollection.GetAccount("41010").IncomeTaxSchedules = New ArrayList From {objSchedule.ID}
        objEntity.AccountCollection.Add(New Account("24020", "", "Withholding Tax Paid", AccountType.Liability, False))
        objEntity.AccountReferences("WTAXPAID") = "24020"
        Posted(TransactionType.CashReceipt, #8/15/2023#, objBank.GLAccountNumber, "41010", 100D, "Dividend")
        Posted(TransactionType.GeneralJournal, #8/15/2023#, "24020", objBank.GLAccountNumber, 3D, "Tax withheld")

        Dim objSet As ProfitAndLoss = ProfitAndLossInfo.CreateDataset(objEntity, New ArrayList From {objEntity}, #7/1/2023#, #12/31/2023#, Nothing, Nothing, frmProgress, False, 5, True, False, True)

        Dim objProfit As DataRow = objSet.Tables(0).Rows.Cast(Of DataRow).Single(Function(r) Not r.IsNull("ProfitBeforeTaxTitle"))
        Assert.Equal(Utilities.FormatNumberForAccounting(3D), objProfit("TaxPaidEntityCurrent"))
        Assert.Equal(Utilities.FormatNumberForAccounting(10D), objProfit("ProvisionForTaxEntityCurrent"))
        Assert.Equal(Utilities.FormatNumberForAccounting(90D), objProfit("ProfitAfterTaxEntityCurrent"))
    End Sub

    <Fact>
    Public Sub ProfitAndLossInPercentagesCountsTheFirstDaysTransactions()
        Posted(TransactionType.CashReceipt, #7/1/2023#, objBank.GLAccountNumber, "41010", 60D, "Dividend")
        Posted(TransactionType.CashReceipt, #8/15/2023#, objBank.GLAccountNumber, "41010", 40D, "Dividend")
        Posted(TransactionType.CashPayment, #9/1/2023#, "51000", objBank.GLAccountNumber, 10D, "Fees")

        Dim objSet As ProfitAndLoss = ProfitAndLossInfo.CreateDatasetCommonSize(objEntity, New ArrayList From {objEntity}, #7/1/2023#, #12/31/2023#, Nothing, Nothing, frmProgress, False, 5, True, False, False)

        Assert.Equal(Utilities.FormatNumberForAccounting(10D), objSet.Tables(0).Rows.Cast(Of DataRow).Single(Function(r) r("Title").ToString.Contains("51000"))("EntityCurrent"))
    End Sub

    Private Function AddInvestor() As BusinessCard
        Dim objJane As New Individual("Jane", "Jane", "Doe")
        objJane.IsInvestor = True
        objEntity.BusinessCardCollection.Add(objJane)
        objEntity.AccountCollection.Add(New Account("30000", "", "Equity", AccountType.Equity, True))
        objEntity.AccountCollection.Add(New Account("31000", "", "Jane's capital", AccountType.Equity, False, objJane.ID, Nothing, Nothing, objEntity.AccountCollection.GetAccount("30000")))
        Posted(TransactionType.CashReceipt, #7/2/2023#, objBank.GLAccountNumber, "31000", 500D, "Capital")
        Return objJane
    End Function

    <Fact>
    Public Sub BalanceSheetBalancesTheAssetsWithTheCapitalAndTheUnallocatedProfit()
        AddInvestor()
        BuyShares("ABC", 100D, 2D, 20D, #8/1/2023#)
        Posted(TransactionType.CashReceipt, #8/15/2023#, objBank.GLAccountNumber, "41010", 100D, "Dividend")
        Posted(TransactionType.CashPayment, #9/1/2023#, "51000", objBank.GLAccountNumber, 10D, "Fees")

        Dim objSet As BalanceSheet = BalanceSheetInfo.CreateDataset(objEntity, New ArrayList From {objEntity}, #12/31/2023#, False, 5, False, Nothing, False, frmProgress)

        Dim colRows As List(Of DataRow) = objSet.Tables(0).Rows.Cast(Of DataRow).ToList
        Assert.Equal(Utilities.FormatNumberForAccounting(370D), colRows.Single(Function(r) r("Title").ToString.Contains(objBank.GLAccountNumber))("EntityCurrent"))
        Dim objProfit As DataRow = colRows.Single(Function(r) r("Title").ToString.Contains("Unallocated Profit"))
        Assert.Equal(Utilities.FormatNumberForAccounting(90D), objProfit("EntityCurrent"))
        Assert.Equal(Utilities.FormatNumberForAccounting(590D), objProfit("CategoryTotalEntityCurrent"))
        Assert.All(colRows.Where(Function(r) "Asset".Equals(r("Category")) AndAlso Not r.IsNull("EntityCurrent")), Sub(r) Assert.Equal(Utilities.FormatNumberForAccounting(590D), r("CategoryTotalEntityCurrent")))
        ' At detail level 1 no heading is listed above the unallocated profit.
        objSet = BalanceSheetInfo.CreateDataset(objEntity, New ArrayList From {objEntity}, #12/31/2023#, False, 1, False, Nothing, False, frmProgress)
        Assert.Contains(objSet.Tables(0).Rows.Cast(Of DataRow), Function(r) r("Title").ToString.Contains("Unallocated Profit"))
        ' A loan adds as much to the liabilities as to the assets, so the unallocated profit stays.
        objEntity.AccountCollection.Add(New Account("20000", "", "Loan", AccountType.Liability, False))
        Posted(TransactionType.CashReceipt, #10/1/2023#, objBank.GLAccountNumber, "20000", 100D, "Loan")
        objSet = BalanceSheetInfo.CreateDataset(objEntity, New ArrayList From {objEntity}, #12/31/2023#, False, 5, False, Nothing, False, frmProgress)
        Assert.Equal(Utilities.FormatNumberForAccounting(90D), objSet.Tables(0).Rows.Cast(Of DataRow).Single(Function(r) r("Title").ToString.Contains("Unallocated Profit"))("EntityCurrent"))
    End Sub

    <Fact>
    Public Sub CashFlowListsThePeriodsBankMovementsBetweenTheOpeningAndClosingCash()
        Posted(TransactionType.CashReceipt, #8/15/2023#, objBank.GLAccountNumber, "41010", 100D, "Dividend")
        Posted(TransactionType.CashPayment, #9/1/2023#, "51000", objBank.GLAccountNumber, 10D, "Fees")
        Posted(TransactionType.CashReceipt, #10/1/2023#, objBank.GLAccountNumber, "41010", 30D, "Second dividend")
        Posted(TransactionType.CashReceipt, #3/1/2024#, objBank.GLAccountNumber, "41010", 40D, "Later dividend")

        Dim objSet As CashFlowSet = CashFlowInfo.GetCashFlowDataSet(New ArrayList From {objEntity}, objEntity, frmProgress, #9/1/2023#, #12/31/2023#, Nothing, Nothing, False, True)

        Dim colLines As List(Of DataRow) = objSet.Tables("CashFlow").Rows.Cast(Of DataRow).ToList
        Assert.Equal(Utilities.FormatNumberForAccounting(30D), colLines.Single(Function(r) "B".Equals(r("GrpID")))("EntityCurrAmount"))
        Assert.Equal(Utilities.FormatNumberForAccounting(-10D), colLines.Single(Function(r) "C".Equals(r("GrpID")))("EntityCurrAmount"))
        Dim colGroups As List(Of DataRow) = objSet.Tables("GroupDetails").Rows.Cast(Of DataRow).ToList
        Assert.Equal(Utilities.FormatNumberForAccounting(100D), colGroups.Single(Function(r) "A".Equals(r("GrpID")))("GrpEntityCurrTotal"))
        Assert.Equal(Utilities.FormatNumberForAccounting(120D), colGroups.Single(Function(r) "D".Equals(r("GrpID")))("GrpEntityCurrTotal"))
        ' Cash moved on the last day of the period is in the closing cash.
        objSet = CashFlowInfo.GetCashFlowDataSet(New ArrayList From {objEntity}, objEntity, frmProgress, #9/1/2023#, #10/1/2023#, Nothing, Nothing, False, True)
        Assert.Equal(Utilities.FormatNumberForAccounting(120D), objSet.Tables("GroupDetails").Rows.Cast(Of DataRow).Single(Function(r) "D".Equals(r("GrpID")))("GrpEntityCurrTotal"))
    End Sub

    <Fact>
    Public Sub InvestorPositionAddsTheInvestorsCapitalAndTheirShareOfIncome()
        Dim objJane As BusinessCard = AddInvestor()
        Dim objShare As FinancialStandard = BuyShares("ABC", 100D, 2D, 20D, #8/1/2023#)
        objShare.OwnershipTable.Add(objJane.ID, 50D)
        Posted(TransactionType.CashReceipt, #11/15/2023#, objBank.GLAccountNumber, "41010", 12D, "Dividend", objShare)

        Dim objSet As DataSet = New InvestorPositionInfo().CreateDataSet(#7/1/2023#, #12/31/2023#, objEntity, frmProgress, False, False)

        Dim colRows As List(Of DataRow) = objSet.Tables(0).Rows.Cast(Of DataRow).ToList
        Assert.All(colRows, Sub(r) Assert.Equal("Jane", r("InvestorName")))
        Assert.Equal(Money(500D), colRows.Single(Function(r) "Total Equity".Equals(r("AccountTotalTitle")))("AccountTotalAmount"))
        Dim objIncome As DataRow = colRows.Single(Function(r) "Income".Equals(r("AccountTypeTitle")) AndAlso Not r.IsNull("AccountTitle"))
        Assert.Equal("Dividend (50% ownership)", objIncome("AccountTitle"))
        Assert.Equal(Money(6D), objIncome("AccountAmount"))
        Assert.Equal(Money(506D), colRows.Single(Function(r) Not r.IsNull("TotalPositionTitle"))("TotalPositionAmount"))
    End Sub

    <Fact>
    Public Sub InvestorPositionCountsTheIncomeOfTheInvestorsOwnAccount()
        Dim objJane As BusinessCard = AddInvestor()
        objEntity.AccountCollection.Add(New Account("41500", "", "Jane's interest", AccountType.Income, False, objJane.ID))
        Posted(TransactionType.CashReceipt, #11/15/2023#, objBank.GLAccountNumber, "41500", 20D, "Interest")

        Dim colRows As List(Of DataRow) = New InvestorPositionInfo().CreateDataSet(#7/1/2023#, #12/31/2023#, objEntity, frmProgress, False, False).Tables(0).Rows.Cast(Of DataRow).ToList

        Assert.Equal(Money(20D), colRows.Single(Function(r) "Interest".Equals(r("AccountTitle")))("AccountAmount"))
        Assert.Equal(Money(520D), colRows.Single(Function(r) Not r.IsNull("TotalPositionTitle"))("TotalPositionAmount"))
    End Sub

End Class
