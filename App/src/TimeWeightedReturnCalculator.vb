''' <summary>
''' Computes a time-weighted return, as a percentage, over StartDate to EndDate by chaining daily
''' growth factors: closing value divided by opening value plus that day's net flow.
''' GetTimeWeightedReturn drives the work. It fills the daily market-value table, then builds
''' date-keyed flow tables for one of three modes: whole portfolio (investor contributions less
''' withdrawals), a chosen asset list (purchases less sales), or a benchmark priced from a stock
''' price table. All tables are instance Hashtables keyed by Date, and a date with no entry reads as
''' zero because a missing key yields Nothing. GetDetails reuses those tables to report each day's
''' figures, so outside benchmark mode GetTimeWeightedReturn must run first.
''' </summary>
Public Class TimeWeightedReturnCalculator


    ''' <summary>
    ''' When True, the asset list is every asset of the current entity, and flows come from investor
    ''' contributions and withdrawals rather than from buys and sales.
    ''' </summary>
    Private blnUsingWholePortfolio As Boolean
    ''' <summary>
    ''' Selects the price-based mode, in which AssetIDList holds a benchmark ID followed by a
    ''' portfolio ID.
    ''' </summary>
    Private blnBenchmark As Boolean
    Private dteStartDate As Date
    Private dteEndDate As Date
    Private colAssetIDs As ArrayList

    ''' <summary>
    ''' Total weighted asset value at the end of each day, from the day before StartDate through
    ''' EndDate; each day's opening value is the previous day's entry.
    ''' </summary>
    Private hshRawEndingMarketValues As Hashtable

    ''' <summary>
    ''' Contributions minus withdrawals per day, filled by GatherNetContributions and read only in
    ''' whole-portfolio mode.
    ''' </summary>
    Private hshNetContributions As Hashtable
    ''' <summary>
    ''' Weighted sale proceeds per sale date, subtracted from each day's opening capital in
    ''' asset-list mode.
    ''' </summary>
    Private hshSaleTable As Hashtable

    'The buy table comes from gathering total purchase cash amounts from the beginning of the period to the end
    Private hshBuyTable As Hashtable
    ''' <summary>
    ''' Net cash movements per transaction date from InitialiseCashTables, later merged into the buy
    ''' table.
    ''' </summary>
    Private hshCashBuyTable As Hashtable

    'These two hashtables will be using the InvestorContributionsAndDistributionsHelper class to generate their totals
    Private hshWithdrawalsTable As Hashtable
    Private hshContributionsTable As Hashtable

    Private colAssetIDsWithSales As ArrayList
    Private colAssetIDsWithBuys As ArrayList
    ''' <summary>
    ''' Daily net income from transactions tagged with a listed asset, filled by
    ''' GatherGeneratedNetRevenues.
    ''' </summary>
    Private hshNetRevenuesFromAssets As Hashtable
    ''' <summary>
    ''' Share of each asset to include, keyed by asset ID and held as a percentage such as 25 for a
    ''' quarter; an empty table means every asset counts in full.
    ''' </summary>
    Private hshAssetPercentageTable As Hashtable

    Public Property StartDate() As Date
        Get
            Return Me.dteStartDate
        End Get
        Set(ByVal Value As Date)
            Me.dteStartDate = Value
        End Set
    End Property


    Public Property EndDate() As Date
        Get
            Return Me.dteEndDate
        End Get
        Set(ByVal Value As Date)
            Me.dteEndDate = Value
        End Set
    End Property


    Public Property AssetIDList() As ArrayList
        Get
            Return Me.colAssetIDs
        End Get
        Set(ByVal Value As ArrayList)
            Me.colAssetIDs = Value
        End Set
    End Property


    Public ReadOnly Property SaleTable() As Hashtable
        Get
            Return Me.hshSaleTable
        End Get
    End Property


    ''' <summary>
    ''' In whole-portfolio mode argAssetIDs is ignored and the list is rebuilt from every asset of
    ''' the current entity. Otherwise the caller's ArrayList is kept by reference, so later changes
    ''' to it change what is valued. A Nothing percentage table becomes an empty one, which
    ''' AssetPercentage treats as full weight for every asset.
    ''' </summary>
    Public Sub New(ByVal argStartDate As Date, ByVal argEndDate As Date, ByVal argAssetIDs As ArrayList, ByVal argWholePortfolio As Boolean, ByVal argAssetPercenatgeTable As Hashtable, ByVal argBenchmark As Boolean)
        Me.StartDate = argStartDate
        Me.EndDate = argEndDate
        Me.hshRawEndingMarketValues = New Hashtable
        Me.blnUsingWholePortfolio = argWholePortfolio
        Me.AssetIDList = New ArrayList


        If Me.blnUsingWholePortfolio = True Then
            For Each objAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
                Me.AssetIDList.Add(objAsset.ID)
            Next
        Else
            Me.AssetIDList = argAssetIDs

        End If

        Me.colAssetIDsWithSales = New ArrayList
        Me.colAssetIDsWithBuys = New ArrayList
        Me.hshAssetPercentageTable = argAssetPercenatgeTable

        If Me.hshAssetPercentageTable Is Nothing Then
            Me.hshAssetPercentageTable = New Hashtable
        End If


        Me.blnBenchmark = argBenchmark

    End Sub


    ''' <summary>
    ''' Starts one day before StartDate so that the first day of the period has an opening value to
    ''' read.
    ''' </summary>
    Public Sub GatherRawMarketValues()
        'Iterate through every day the sum total of asset values (native monetary terms)
        Dim dteCurrentDay As Date = Me.StartDate.AddDays(-1)

        While dteCurrentDay <= Me.EndDate
            Dim decMarketValue As Decimal = Me.AssetValues(dteCurrentDay)

            ' Add throws on a repeated key, and this table is created only in the constructor, so
            ' this can run once per instance; a second GetTimeWeightedReturn call on the same
            ' object fails here.
            Me.hshRawEndingMarketValues.Add(dteCurrentDay, decMarketValue)
            dteCurrentDay = dteCurrentDay.AddDays(1)

        End While

    End Sub


    ''' <summary>
    ''' Scans every transaction dated from the day before StartDate to EndDate and sums, per
    ''' transaction date, the revenue effect of line items tagged with any listed asset.
    ''' </summary>
    Public Sub GatherGeneratedNetRevenues()

        If Me.hshNetRevenuesFromAssets Is Nothing Then
            Me.hshNetRevenuesFromAssets = New Hashtable
        End If

        For Each objTransaction As Transaction In GlobalValues.CurrentEntity.TransactionCollection.Items
            If objTransaction.DateMarked >= Me.StartDate.AddDays(-1) AndAlso objTransaction.DateMarked <= Me.EndDate Then
                Dim decNetRevenue As Decimal

                For Each objLineItem As LineItem In objTransaction.LineItems.Items
                    If objLineItem.AssetIDList IsNot Nothing AndAlso objLineItem.AssetIDList.Count > 0 Then
                        ' A line item tagged with two listed assets matches once for each, so its
                        ' amount is added twice.
                        For Each strAssetID As String In Me.colAssetIDs
                            If objLineItem.AssetIDList.Contains(strAssetID) Then
                                Dim objEffectedAccount As Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(objLineItem.AccountNumber)

                                decNetRevenue = 0

                                ' Income credits and expense credits add; income debits and
                                ' expense debits subtract. Example: an income credit of 50 and an
                                ' expense debit of 20 on one date leave 30. Other account types
                                ' add 0 but still create the date key.
                                If objEffectedAccount.Type = AccountType.Income Then
                                    If objLineItem.LineItemType = LineItemType.Credit Then
                                        decNetRevenue = objLineItem.Amount
                                    Else
                                        decNetRevenue = objLineItem.Amount * -1
                                    End If
                                ElseIf objEffectedAccount.Type = AccountType.Expense Then
                                    If objLineItem.LineItemType = LineItemType.Debit Then
                                        decNetRevenue = objLineItem.Amount * -1
                                    Else
                                        decNetRevenue = objLineItem.Amount
                                    End If

                                End If


                                ' The running total for the date is replaced by removing and
                                ' re-adding the key, since Add throws on an existing key.
                                If Me.hshNetRevenuesFromAssets.Contains(objTransaction.DateMarked) Then

                                    Dim decNetRevenues As Decimal = Me.hshNetRevenuesFromAssets(objTransaction.DateMarked)

                                    Me.hshNetRevenuesFromAssets.Remove(objTransaction.DateMarked)
                                    Me.hshNetRevenuesFromAssets.Add(objTransaction.DateMarked, decNetRevenues + decNetRevenue)
                                Else
                                    Me.hshNetRevenuesFromAssets.Add(objTransaction.DateMarked, decNetRevenue)

                                End If


                            End If

                        Next

                    End If

                Next
            End If

        Next

    End Sub


    ''' <summary>
    ''' Needs InitialiseContributionsTable and InitialiseWithdrawalsTable to have run first, because
    ''' both tables are read without a null check. A date missing from either table reads as 0, so a
    ''' day with contributions of 500 and no withdrawals nets 500.
    ''' </summary>
    Public Sub GatherNetContributions()
        Dim dteCurrentDay As Date = Me.StartDate

        Me.hshNetContributions = New Hashtable
        While dteCurrentDay <= Me.EndDate
            Dim decCashIn As Decimal = Me.hshContributionsTable(dteCurrentDay)
            Dim decCashOut As Decimal = Me.hshWithdrawalsTable(dteCurrentDay)
            Me.hshNetContributions.Add(dteCurrentDay, decCashIn - decCashOut)

            dteCurrentDay = dteCurrentDay.AddDays(1)

        End While


    End Sub

    ''' <summary>
    ''' Values the listed assets on one date, each scaled by AssetPercentage. Stocks and derivatives
    ''' use the revaluation price times the object's default indexer for that date; physical assets
    ''' use the revaluation value alone; cash uses GetValueOn. Stocks, derivatives and physical
    ''' assets count only from their purchase, trade or acquisition date, while cash has no date
    ''' gate. An ID that resolves to none of these types adds nothing.
    ''' </summary>
    Private Function AssetValues(ByVal argDate As Date) As Decimal

        Dim decTotalValue As Decimal = 0

        For Each strAssetID As String In Me.AssetIDList

            Dim objAsset As Asset = GlobalValues.CurrentEntity.AssetCollection.GetObjectById(strAssetID)

            If TypeOf objAsset Is FinancialStandard Then
                If Not TypeOf objAsset Is Cash Then
                    'Financial stocks
                    Dim objStock As FinancialStandard = CType(objAsset, FinancialStandard)

                    If objStock.PurchaseDate <= argDate Then decTotalValue += (objStock.RevaluationCollection.GetRevaluation(argDate).NewValue * objStock(argDate)) * Me.AssetPercentage(objAsset.ID)

                ElseIf TypeOf objAsset Is Cash Then
                    'Cash
                    Dim objBankAccount As Cash = CType(objAsset, Cash)

                    decTotalValue += objBankAccount.GetValueOn(argDate).NewValue * Me.AssetPercentage(objAsset.ID)
                End If

            ElseIf TypeOf objAsset Is FinancialDerivative Then
                'Derivatives
                Dim objDerivative As FinancialDerivative = CType(objAsset, FinancialDerivative)

                If objDerivative.DateTakenOrWritten <= argDate Then decTotalValue += (objDerivative.RevaluationCollection.GetRevaluation(argDate).NewValue * objDerivative(argDate)) * Me.AssetPercentage(objAsset.ID)
            ElseIf TypeOf objAsset Is PhysicalAsset Then
                Dim objPhysical As PhysicalAsset = CType(objAsset, PhysicalAsset)

                If objPhysical.AcquisitionDate <= argDate Then decTotalValue += objPhysical.RevaluationCollection.GetRevaluation(argDate).NewValue * Me.AssetPercentage(objAsset.ID)
            End If

        Next

        Return decTotalValue

    End Function

    ''' <summary>
    ''' An empty table means full weight, 1. Otherwise the stored value is a percentage, so 40 gives
    ''' 0.4. An ID missing from a non-empty table converts from Nothing to 0 and drops that asset
    ''' from every total.
    ''' </summary>
    Private Function AssetPercentage(ByVal argAssetID As String) As Decimal
        If Me.hshAssetPercentageTable.Keys.Count = 0 Then
            Return 1
        Else
            Return CDec(Me.hshAssetPercentageTable(argAssetID)) / 100
        End If
    End Function


    ''' <summary>
    ''' Builds sale proceeds per sale date from every sale record, counting only inner lines for
    ''' listed assets. Each line is valued at units sold times the record's price per unit times the
    ''' asset's percentage. Example: 10 units at 5.00 with a percentage of 50 adds 25. A record with
    ''' no listed lines still stores 0 under its date, and records on the same date accumulate.
    ''' </summary>
    Private Sub InitialiseSaleTable()
        Me.hshSaleTable = New Hashtable
        Me.colAssetIDsWithSales = New ArrayList
        Dim dteCurrentDate As Date = Me.StartDate

        For Each objSaleRecord As SaleRecord In GlobalValues.CurrentEntity.SaleRecordCollection.Items

            If Me.hshSaleTable.ContainsKey(objSaleRecord.SaleDate) Then      'N.B. This only works when the amount is a shared proportion of the sale record AS WELL AS a proportion of the sale line

                'Add percentage to the existing total
                Dim decExistingTotal As Decimal = Me.hshSaleTable(objSaleRecord.SaleDate)
                Dim decNewTotal As Decimal = 0

                For Each objInnerLine As SaleRecordInnerLine In objSaleRecord.InnerLines
                    If Me.colAssetIDs.Contains(objInnerLine.AssetID) Then
                        Dim decAmount As Decimal = objInnerLine.NumberOfUnitsSold * objSaleRecord.SalePricePerUnit
                        decNewTotal += decAmount * Me.AssetPercentage(objInnerLine.AssetID)
                    End If

                Next

                Me.hshSaleTable.Remove(objSaleRecord.SaleDate)
                Me.hshSaleTable.Add(objSaleRecord.SaleDate, decExistingTotal + decNewTotal)

            Else
                Dim decTotal As Decimal = 0

                For Each objInnerLine As SaleRecordInnerLine In objSaleRecord.InnerLines
                    If Me.colAssetIDs.Contains(objInnerLine.AssetID) Then
                        Dim decAmount As Decimal = objInnerLine.NumberOfUnitsSold * objSaleRecord.SalePricePerUnit
                        decTotal += decAmount * Me.AssetPercentage(objInnerLine.AssetID)
                    End If

                Next


                Me.hshSaleTable.Add(objSaleRecord.SaleDate, decTotal)
            End If
        Next

    End Sub


    ''' <summary>
    ''' For each listed asset acquired on or after StartDate, adds its cost, scaled by
    ''' AssetPercentage, under its acquisition date. Stocks use TotalPurchaseCost, derivatives the
    ''' premium and physical assets the purchase price. Only the lower bound is checked; a purchase
    ''' after EndDate is stored but never read, because the return loops stop at EndDate.
    ''' </summary>
    Private Sub InitialiseBuyTable()
        Me.hshBuyTable = New Hashtable
        Me.colAssetIDsWithBuys = New ArrayList
        Dim dteCurrentDate As Date = Me.StartDate

        For Each strAssetID As String In Me.colAssetIDs

            Dim objAsset As Asset = GlobalValues.CurrentEntity.AssetCollection.GetObjectById(strAssetID)
            Dim blnBoughtInPeriod As Boolean = False
            Dim decCost As Decimal = 0
            Dim dteTrueDate As Date

            If objAsset IsNot Nothing Then
                If TypeOf objAsset Is FinancialStandard Then
                    Dim objStock As FinancialStandard = CType(objAsset, FinancialStandard)

                    If objStock.PurchaseDate >= Me.StartDate Then blnBoughtInPeriod = True

                    dteTrueDate = objStock.PurchaseDate
                    decCost = objStock.TotalPurchaseCost
                ElseIf TypeOf objAsset Is FinancialDerivative Then
                    Dim objDerivative As FinancialDerivative = CType(objAsset, FinancialDerivative)

                    If objDerivative.DateTakenOrWritten >= Me.StartDate Then blnBoughtInPeriod = True

                    dteTrueDate = objDerivative.DateTakenOrWritten
                    decCost = objDerivative.PremiumPaidOrReceived
                ElseIf TypeOf objAsset Is PhysicalAsset Then
                    Dim objPhysical As PhysicalAsset = CType(objAsset, PhysicalAsset)

                    If objPhysical.AcquisitionDate >= Me.StartDate Then blnBoughtInPeriod = True

                    dteTrueDate = objPhysical.AcquisitionDate
                    decCost = objPhysical.PurchasePrice
                End If

            End If

            ' An ID that resolves to Nothing or to another type keeps a cost of 0 and a False
            ' bought flag, so it adds no entry.
            decCost = decCost * Me.AssetPercentage(strAssetID)

            If blnBoughtInPeriod Then
                If Not Me.colAssetIDsWithBuys.Contains(strAssetID) Then Me.colAssetIDsWithBuys.Add(strAssetID)

                If Me.hshBuyTable.ContainsKey(dteTrueDate) Then
                    Dim decPreviousTotal As Decimal = Me.hshBuyTable(dteTrueDate)
                    Me.hshBuyTable.Remove(dteTrueDate)
                    Me.hshBuyTable.Add(dteTrueDate, decPreviousTotal + decCost)
                Else
                    Me.hshBuyTable.Add(dteTrueDate, decCost)
                End If


            End If

        Next

        Dim dteCashBuyDate As Date
        Dim decSum As Decimal


        'Add in any purchases of cash
        If Me.hshCashBuyTable IsNot Nothing AndAlso Me.hshCashBuyTable.Keys.Count > 0 Then
            ' Merges the net cash movements from InitialiseCashTables by date, without percentage
            ' scaling, so InitialiseCashTables must run first for them to count. Example: a buy of
            ' 300 and a cash movement of -100 on one date leave 200.
            For Each dteCashBuyDate In Me.hshCashBuyTable.Keys
                If Me.hshBuyTable.ContainsKey(dteCashBuyDate) Then
                    decSum = Me.hshBuyTable(dteCashBuyDate)
                    Me.hshBuyTable.Remove(dteCashBuyDate)
                    Me.hshBuyTable.Add(dteCashBuyDate, decSum + CDec(Me.hshCashBuyTable(dteCashBuyDate)))

                Else
                    Me.hshBuyTable.Add(dteCashBuyDate, Me.hshCashBuyTable(dteCashBuyDate))

                End If

            Next

        End If


    End Sub


    ''' <summary>
    ''' Copies the helper's distributions table into a new Hashtable, so adding or removing keys
    ''' here leaves the helper's table unchanged.
    ''' </summary>
    Private Sub InitialiseWithdrawalsTable(ByVal argHelper As InvestorContributionsAndDistributionsHelper)

        Me.hshWithdrawalsTable = New Hashtable(argHelper.GetFullDistributionsTable())

    End Sub

    ''' <summary>
    ''' Makes the same kind of copy for contributions; GatherNetContributions subtracts the
    ''' withdrawals from these amounts day by day.
    ''' </summary>
    Private Sub InitialiseContributionsTable(ByVal argHelper As InvestorContributionsAndDistributionsHelper)

        Me.hshContributionsTable = New Hashtable(argHelper.GetFullContributionsTable())

    End Sub


    ''' <summary>
    ''' Returns, for each date from StartDate to EndDate, a list of opening value, net flow, closing
    ''' value and growth factor, in that order. Outside benchmark mode it reads the market-value and
    ''' flow tables filled by GetTimeWeightedReturn, so that call must come first or the flow-table
    ''' lookups hit Nothing.
    ''' </summary>
    Public Function GetDetails() As Hashtable

        Dim hshReturn As New Hashtable

        Dim dteCurrentDate As Date = Me.StartDate

        If Not Me.blnBenchmark Then

            While dteCurrentDate <= Me.EndDate
                Dim tempList As New ArrayList

                Dim decOpeningValue As Decimal
                Dim decNetFlow As Decimal
                Dim decClosingValue As Decimal
                Dim decGrowthFactor As Decimal

                ' The opening value is the previous day's closing entry, which is why the raw
                ' table starts a day before StartDate.
                decOpeningValue = Me.hshRawEndingMarketValues(dteCurrentDate.AddDays(-1))
                tempList.Add(decOpeningValue)

                decNetFlow = 0
                ' Whole-portfolio flow is contributions less withdrawals; otherwise it is
                ' purchases less sales, with a missing date reading as 0.
                If Me.blnUsingWholePortfolio Then
                    decNetFlow = Me.hshNetContributions(dteCurrentDate)
                    tempList.Add(decNetFlow)
                Else
                    Dim decBuy As Decimal = Me.hshBuyTable(dteCurrentDate)
                    Dim decSale As Decimal = Me.hshSaleTable(dteCurrentDate)
                    decNetFlow = decBuy - decSale

                    tempList.Add(decNetFlow)

                End If

                decClosingValue = Me.hshRawEndingMarketValues(dteCurrentDate)
                tempList.Add(decClosingValue)

                decGrowthFactor = 1
                ' A zero denominator leaves the factor at 1, so the day stays neutral instead of
                ' dividing by zero. Example: opening 1000, flow 100 and closing 1155 give 1155 /
                ' 1100 = 1.05.
                If Not (decOpeningValue + decNetFlow) = 0 Then
                    decGrowthFactor = decClosingValue / (decOpeningValue + decNetFlow)
                End If

                tempList.Add(decGrowthFactor)


                hshReturn.Add(dteCurrentDate, tempList)

                dteCurrentDate = dteCurrentDate.AddDays(1)
            End While
        Else
            'Calculate using NAV
            Dim strBenchmarkID As String = Me.AssetIDList(0)
            ' Index 0 holds the benchmark ID and index 1 the portfolio ID; the price-table call
            ' takes them in the reverse order and spans the day before StartDate through EndDate.
            Dim strPortfolioID As String = Me.AssetIDList(1)

            Dim hshPrices As Hashtable = Controller.GetStockPriceTable(strPortfolioID, strBenchmarkID, Me.StartDate.AddDays(-1), Me.EndDate)
            Dim decLastClosingValue As Decimal = 0
            Dim decLastOpeningValue As Decimal = 0

            While dteCurrentDate <= Me.EndDate
                Dim tempList As New ArrayList

                Dim decOpeningValue As Decimal
                Dim decNetFlow As Decimal
                Dim decClosingValue As Decimal
                Dim decGrowthFactor As Decimal

                ' A 0 price (non-trading day) is replaced by the last nonzero one seen.
                ' decLastOpeningValue tracks opening prices and decLastClosingValue closing prices.
                decOpeningValue = hshPrices(dteCurrentDate.AddDays(-1))
                'Adjust prices to current value. In case of 0 value for stock (Sat/Sun)
                If decOpeningValue = 0 Then decOpeningValue = decLastOpeningValue Else decLastOpeningValue = decOpeningValue
                tempList.Add(decOpeningValue)

                ' Benchmark rows carry no flow, so the factor is the plain ratio of closing to
                ' opening price.
                decNetFlow = 0
                tempList.Add(decNetFlow)

                decClosingValue = hshPrices(dteCurrentDate)

                'Adjust prices to current value. In case of 0 value for stock (Sat/Sun)
                If decClosingValue = 0 Then decClosingValue = decLastClosingValue Else decLastClosingValue = decClosingValue
                tempList.Add(decClosingValue)

                decGrowthFactor = 1
                If Not (decOpeningValue + decNetFlow) = 0 Then
                    decGrowthFactor = decClosingValue / (decOpeningValue + decNetFlow)
                End If

                tempList.Add(decGrowthFactor)


                ' A factor of 0 arises only when the closing price is 0 and no earlier nonzero
                ' closing price exists; such days are left out of the result.
                If decGrowthFactor <> 0 Then hshReturn.Add(dteCurrentDate, tempList)
                dteCurrentDate = dteCurrentDate.AddDays(1)
            End While

        End If

        Return hshReturn

    End Function


    ''' <summary>
    ''' Sums each transaction's NetCashMovement per date, from the day before StartDate to EndDate.
    ''' Transactions with any line item tagged AST00001, and those with no net movement, are
    ''' skipped. InitialiseBuyTable then adds these totals as extra purchases.
    ''' </summary>
    Private Sub InitialiseCashTables()

        Me.hshCashBuyTable = New Hashtable

        Dim tempList As New ArrayList

        For Each objBankAccount As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
            tempList.Add(objBankAccount.GLAccountNumber)
        Next

        For Each objTrans As Transaction In GlobalValues.CurrentEntity.TransactionCollection.Items
            If objTrans.DateMarked >= Me.StartDate.AddDays(-1) AndAlso objTrans.DateMarked <= Me.EndDate Then
                Dim decNetCashAmount As Decimal = objTrans.NetCashMovement
                Dim blnCashAmountIsBuying As Boolean = False

                For Each objLineItem As LineItem In objTrans.LineItems.Items
                    If objLineItem.AssetIDList IsNot Nothing AndAlso objLineItem.AssetIDList.Contains("AST00001") Then
                        blnCashAmountIsBuying = True
                    End If

                Next

                If decNetCashAmount <> 0 AndAlso Not blnCashAmountIsBuying Then
                    'add to total
                    If Me.hshCashBuyTable.ContainsKey(objTrans.DateMarked) Then
                        Dim decTotal As Decimal = Me.hshCashBuyTable(objTrans.DateMarked)
                        Me.hshCashBuyTable.Remove(objTrans.DateMarked)
                        Me.hshCashBuyTable.Add(objTrans.DateMarked, decTotal + decNetCashAmount)
                    Else
                        Me.hshCashBuyTable.Add(objTrans.DateMarked, decNetCashAmount)

                    End If

                End If
            End If
        Next

    End Sub


    ''' <summary>
    ''' Multiplies the daily growth factors from StartDate to EndDate and returns (product − 1) ×
    ''' 100. Example: factors of 1.05 and 0.98 give 1.029, a return of 2.9. The mode flags decide
    ''' which flow tables are built and which loop runs; when both flags are set, whole portfolio
    ''' takes priority over benchmark.
    ''' </summary>
    Public Function GetTimeWeightedReturn() As Decimal

        Dim decTotal As Decimal = 1 'initialised

        Me.GatherRawMarketValues()

        ' Cash totals are built only when the list holds AST00001; without it, the buy table holds
        ' purchases of the other assets alone.
        If Me.colAssetIDs.Contains("AST00001") Then
            'Initialise all the cashflow tables for cash accounts (i.e. flows of interest, dividends, sales and purchases of money market funds)
            Me.InitialiseCashTables()

        End If


        If Not Me.blnUsingWholePortfolio AndAlso Not Me.blnBenchmark Then
            'Initialise sale table from the existing portfolio of sales (and only once)
            Me.InitialiseSaleTable()

            'Initialise buy table from the existing list of current assets & cash (excluding fund purchases)
            Me.InitialiseBuyTable()


            Dim dteCurrentDate As Date = Me.StartDate
            decTotal = 1

            While dteCurrentDate <= Me.EndDate
                Dim decStartMarketValue As Decimal = Me.hshRawEndingMarketValues(dteCurrentDate.AddDays(-1))
                Dim decNetContributions As Decimal = Me.hshBuyTable(dteCurrentDate)
                Dim decSales As Decimal = Me.hshSaleTable(dteCurrentDate)

                Dim decEndMarketValue As Decimal = Me.hshRawEndingMarketValues(dteCurrentDate)

                ' Purchases add to, and sales subtract from, the capital that the day's closing
                ' value is measured against. Example: start 1000, buys 200, sales 50 and end 1230
                ' give 1230 / 1150 ≈ 1.0696.
                Dim decOpeningCapital As Decimal = decStartMarketValue + decNetContributions - decSales
                Dim decClosingValue As Decimal = decEndMarketValue

                Dim decGrowthFactor As Decimal = 1
                ' A zero base leaves the factor at 1, so a day with nothing held neither adds nor
                ' removes return.
                If decOpeningCapital <> 0 Then
                    decGrowthFactor = decClosingValue / decOpeningCapital
                End If

                decTotal = decTotal * decGrowthFactor

                dteCurrentDate = dteCurrentDate.AddDays(1)

            End While

            Return ((decTotal - 1) * 100)
        End If


        If Me.blnUsingWholePortfolio Then
            ' The helper must be initialised for the period before its tables are copied, and both
            ' copies must exist before GatherNetContributions reads them.
            Dim objHelper As New InvestorContributionsAndDistributionsHelper()

            objHelper.InitialiseTable(Me.StartDate, Me.EndDate)

            Me.InitialiseWithdrawalsTable(objHelper)
            Me.InitialiseContributionsTable(objHelper)

            Me.GatherNetContributions()

            Dim dteCurrentDate As Date = Me.StartDate
            decTotal = 1

            While dteCurrentDate <= Me.EndDate
                Dim decStartMarketValue As Decimal = Me.hshRawEndingMarketValues(dteCurrentDate.AddDays(-1))
                Dim decNetContributions As Decimal = Me.hshNetContributions(dteCurrentDate)
                Dim decEndMarketValue As Decimal = Me.hshRawEndingMarketValues(dteCurrentDate)

                ' Net contributions, already contributions less withdrawals, adjust the opening
                ' value; buys and sales play no part in this mode.
                Dim decOpeningCapital As Decimal = decStartMarketValue + decNetContributions
                Dim decClosingValue As Decimal = decEndMarketValue

                Dim decGrowthFactor As Decimal = 1
                If decOpeningCapital <> 0 Then
                    decGrowthFactor = decClosingValue / decOpeningCapital
                End If

                decTotal = decTotal * decGrowthFactor

                dteCurrentDate = dteCurrentDate.AddDays(1)

            End While

            Return ((decTotal - 1) * 100)
        ElseIf Me.blnBenchmark Then
            'Calculate using NAV
            decTotal = 1
            ' AssetIDList must hold at least two IDs here: index 0 the benchmark and index 1 the
            ' portfolio.
            Dim strBenchmarkID As String = Me.AssetIDList(0)
            Dim strPortfolioID As String = Me.AssetIDList(1)

            Dim hshPrices As Hashtable = Controller.GetStockPriceTable(strPortfolioID, strBenchmarkID, Me.StartDate.AddDays(-1), Me.EndDate)
            Dim dteCurrentDate As Date = Me.StartDate
            Dim decLastClosingValue As Decimal = 0
            Dim decLastOpeningValue As Decimal = 0

            While dteCurrentDate <= Me.EndDate
                ' A 0 price is replaced with the last nonzero price seen, with opening and closing
                ' prices each keeping their own carried value. Both carried values start at 0, so
                ' zeros before the first real price stay 0.
                Dim decOpeningValue As Decimal = hshPrices(dteCurrentDate.AddDays(-1))
                'Adjust prices to current value. In case of 0 value for stock (Sat/Sun)
                If decOpeningValue = 0 Then decOpeningValue = decLastOpeningValue Else decLastOpeningValue = decOpeningValue

                Dim decClosingValue As Decimal = hshPrices(dteCurrentDate)
                'Adjust prices to current value. In case of 0 value for stock (Sat/Sun)
                If decClosingValue = 0 Then decClosingValue = decLastClosingValue Else decLastClosingValue = decClosingValue

                Dim decGrowthFactor As Decimal = 1
                ' A zero opening price leaves the factor at 1. A zero factor, from a zero closing
                ' price with no earlier nonzero one, is skipped so it cannot zero the whole
                ' product.
                If decOpeningValue <> 0 Then decGrowthFactor = decClosingValue / decOpeningValue
                If decGrowthFactor <> 0 Then decTotal = decTotal * decGrowthFactor

                dteCurrentDate = dteCurrentDate.AddDays(1)
            End While
            Return ((decTotal - 1) * 100)

        End If


    End Function

End Class
