' Builds an investor position report as a MemberPosition dataset, filling only its first table,
' where each row carries some of the title and formatted-amount columns. CreateDataSet walks the
' investor cards in order. For each investor it adds a name row, the investor's equity account
' balances, income line items and an optional market-value change, then expense line items, each
' section followed by a subtotal row, and closes with a total position row. The market-value
' figures come from the asset list built once by GetAssetList, with units from GetNoofUnitsOwned
' and per-unit values from GetStartRevaluation and GetEndRevaluation. Running subtotals live in
' locals shared across the investor loop and are reset after each section, and the progress form
' is ticked throughout.
Option Explicit On

''' <summary>
''' Has no fields; every working value is a local of CreateDataSet, and the helper methods depend
''' only on their arguments.
''' </summary>
Public Class InvestorPositionInfo
    ''' <summary>
    ''' Returns the dataset with rows appended per investor in a fixed order: name, equity accounts,
    ''' Total Equity, income items, market change, Total Income, expense items, Total Expense, Total
    ''' Investor Position. Amounts are stored as formatted strings, so every total is accumulated in
    ''' Decimal variables before formatting. Only the end date drives the equity balances and the
    ''' unit counts, while the start date is used only for the starting market value.
    ''' </summary>
    Public Function CreateDataSet(ByVal argStartDate As Date, ByVal argEndDate As Date, ByVal ArgEntity As Entity, ByRef ArgFrmPrg As FrmReportProgress, ByVal ArgBlnIncludeMarket As Boolean, ByVal ArgBlnShowTransNo As Boolean) As DataSet

        Dim objInvestorPositionDataSet As New MemberPosition
        Dim dr As DataRow

        Dim account As Account

        ' The subtotals are reused across investors, so each one must be zeroed right after its
        ' total row is written. Otherwise one investor's figures would leak into the next
        ' investor's figures.
        Dim decSubTotalEquity As Decimal = 0
        Dim decGrandTotalEquity As Decimal = 0
        Dim decSubTotalIncomes As Decimal = 0
        Dim decSubTotalExpenses As Decimal = 0
        Dim alTrans As New ArrayList

        Dim alTransNonCash As New ArrayList
        Dim alLineItems As New ArrayList
        Dim alNonCashTransLineItems As New ArrayList
        Dim AlMaster As ArrayList

        ' Each investor ticks the progress bar once per account in the equity pass and once per
        ' transaction in each of the two transaction passes. For example, 10 accounts and 5
        ' transactions give 10 + 5 + 5 = 20 ticks per investor.
        Dim intMaxCount As Integer = ((ArgEntity.AccountCollection.Items.Count) + ((ArgEntity.TransactionCollection.Items.Count * 2))) ' assuming income and expense with ten accounts will come to max of 6 twice for (gain/loss and adg) + till completion 
        Dim intMaxcount2 As Integer '(no of investors * 1row each check)+(each investor has (no of accounts+ (net income + total expense))* 10 transactions)
        ' Continuing the example, 3 investors at 20 ticks each give 60, plus 3, so the maximum
        ' becomes 63.
        intMaxcount2 = (ArgEntity.BusinessCardCollection.InvestorsOnly.Count * intMaxCount) + 3


        ' The maximum is set before the first tick, so the bar's scale is fixed for the whole run.
        ArgFrmPrg.UpdateSetMaxValue(intMaxcount2)
        ArgFrmPrg.UpdateSetMessageValue(String.Empty, 0)

        ' The asset list depends only on the dates and the entity, not on the investor, so it is
        ' built once here and reused inside the investor loop.
        AlMaster = GetAssetList(argStartDate, argEndDate, ArgEntity)

        Dim investor As BusinessCard
        For Each investor In ArgEntity.BusinessCardCollection.InvestorsOnly

            ArgFrmPrg.UpdateSetMinorMessageOnly("Investor: " & investor.ToString & " checking account Details.")

            'insert investor name
            dr = objInvestorPositionDataSet.Tables(0).NewRow
            dr("InvestorName") = investor.ToString()
            objInvestorPositionDataSet.Tables(0).Rows.Add(dr)

            'get equity first
            Dim lstAllAccounts As ArrayList = ArgEntity.AccountCollection.Items

            ' ArrayList.Sort with no comparer orders the accounts by their own IComparable
            ' implementation, so the equity rows appear in that order. The sort is repeated for
            ' every investor.
            lstAllAccounts.Sort()

            For Each account In lstAllAccounts
                ArgFrmPrg.UpdateSetValueOnly(1)
                ' Only equity accounts whose CardID matches this investor produce rows. Accounts
                ' of every other type only tick the progress bar here.
                If account.Type = AccountType.Equity Then
                    ''get this investor's ownership
                    If account.CardID <> Nothing Then
                        If account.CardID.Equals(investor.ID) Then
                            'get the balance by passing true for open and close account
                            ArgFrmPrg.UpdateSetMinorMessageOnly("checking accounts: " & account.ToString)
                            ' The balance is taken as at the report end date only, so equity is a
                            ' point-in-time figure, not a movement over the period.
                            Dim equityBalanceOn As Decimal = account.BalanceOn(argEndDate, True)

                            ' add all this data in a row with proper depth for the treeview

                            decSubTotalEquity += equityBalanceOn
                            dr = objInvestorPositionDataSet.Tables(0).NewRow
                            dr("InvestorName") = investor.ToString()
                            dr("AccountTypeTitle") = "Equity"
                            dr("AccountTitle") = account.ToString
                            dr("AccountAmount") = Utilities.FormatAsLocalCurrency(equityBalanceOn, 2)
                            objInvestorPositionDataSet.Tables(0).Rows.Add(dr)
                        End If
                    End If
                End If
            Next

            ' The Total Equity row is written even when the investor has no equity account, in
            ' which case it shows zero.
            dr = objInvestorPositionDataSet.Tables(0).NewRow
            dr("InvestorName") = investor.ToString()
            dr("AccountTypeTitle") = "Equity"
            dr("AccountTotalTitle") = "Total Equity"
            dr("AccountTotalAmount") = Utilities.FormatAsLocalCurrency(decSubTotalEquity, 2)
            objInvestorPositionDataSet.Tables(0).Rows.Add(dr)

            ' The grand total collects equity + income − expenses for the current investor and is
            ' cleared after the Total Investor Position row.
            decGrandTotalEquity = decGrandTotalEquity + decSubTotalEquity

            ''re-initialize the subtotal
            decSubTotalEquity = 0

            ArgFrmPrg.UpdateSetMinorMessageOnly("Investor: " & investor.ToString & " checking income transactions...")

            ' Incomes - inflows
            Dim trans As Transaction
            ' The whole transaction list is scanned again for every investor, so the work grows
            ' with investors × transactions.
            For Each trans In ArgEntity.TransactionCollection.Items
                ArgFrmPrg.UpdateSetValueOnly(1)
                ' A reversed transaction and the transaction produced by reversing it are both
                ' skipped, so a reversal pair contributes nothing to the report.
                If trans.Reversed OrElse trans.IsProductOfReversal Then
                    'dont add this transaction; it is closed
                Else
                    For Each lineItem As LineItem In trans.LineItems.Items
                        account = ArgEntity.AccountCollection.GetAccount(lineItem.AccountNumber)
                        ' A line item on an income account can belong to the investor in three
                        ' ways, checked in this order: through its asset list (pro-rated), through
                        ' its InvestorID, or through the account's CardID. An item that has assets
                        ' never falls back to the other two.
                        If account.Type = AccountType.Income Then

                            Dim decOwnership As Decimal

                            'first check if it is pro-rated for the asset
                            If lineItem.AssetIDList IsNot Nothing AndAlso lineItem.AssetIDList.Count > 0 Then
                                For Each strAssetId As String In lineItem.AssetIDList
                                    Dim asset As Asset = CType(ArgEntity.AssetCollection.GetObjectById(strAssetId), Asset)
                                    ' An asset whose ownership entry for this investor is Nothing
                                    ' is skipped without adding a row.
                                    If Not asset.OwnershipTable(investor.ID) Is Nothing Then
                                        decOwnership = CType(asset.OwnershipTable(investor.ID), Decimal)
                                        ' A zero or negative ownership share also skips the asset,
                                        ' so only positive shares reach the report.
                                        If decOwnership > 0 Then '(if ownership is zero.. no ownership of that asset. move on)

                                            dr = objInvestorPositionDataSet.Tables(0).NewRow
                                            dr("InvestorName") = investor.ToString()
                                            dr("AccountTypeTitle") = "Income"


                                            ' The title is the memo, or the
                                            ' payment/receipt/journal type when the memo is blank
                                            ' or all spaces, optionally prefixed by "ID, ". The
                                            ' percent shown is the ownership converted to Integer,
                                            ' which rounds to nearest-even, so 12.5 displays as 12
                                            ' while the amount still uses 12.5.
                                            If ArgBlnShowTransNo Then
                                                If trans.Memo.Trim.Length <> 0 Then
                                                    dr("AccountTitle") = trans.ID & ", " & trans.Memo & " (" & CType(asset.OwnershipTable(investor.ID), Integer).ToString & "% ownership)"
                                                Else
                                                    dr("AccountTitle") = trans.ID & ", " & trans.PaymentReceiptJournalType & " (" & CType(asset.OwnershipTable(investor.ID), Integer).ToString & "% ownership)"
                                                End If
                                            Else
                                                If trans.Memo.Trim.Length <> 0 Then
                                                    dr("AccountTitle") = trans.Memo & " (" & CType(asset.OwnershipTable(investor.ID), Integer).ToString & "% ownership)"
                                                Else
                                                    dr("AccountTitle") = trans.PaymentReceiptJournalType & " (" & CType(asset.OwnershipTable(investor.ID), Integer).ToString & "% ownership)"
                                                End If
                                            End If


                                            ' The displayed amount is the unsigned share of the
                                            ' line amount. Whether the item is a credit or a debit
                                            ' affects only the subtotal below.
                                            dr("AccountAmount") = Utilities.FormatAsLocalCurrency(lineItem.Amount * (decOwnership / 100), 2)
                                            objInvestorPositionDataSet.Tables(0).Rows.Add(dr)

                                            ' Credits to income raise the subtotal and debits
                                            ' lower it. For example, a credit of 1,000 at 25% adds
                                            ' 250 and a debit of 100 at 25% subtracts 25, leaving
                                            ' 225.
                                            If lineItem.LineItemType = LineItemType.Credit Then
                                                decSubTotalIncomes += lineItem.Amount * (decOwnership / 100)
                                            Else
                                                decSubTotalIncomes -= lineItem.Amount * (decOwnership / 100)
                                            End If
                                        End If
                                    End If
                                Next
                                'not pro-rated, so get ownership directly from the line item
                            Else
                                ' When InvestorID is set but names a different investor, no row is
                                ' written, and the account's CardID is not consulted.
                                If lineItem.InvestorID <> Nothing Then
                                    If lineItem.InvestorID = investor.ID Then
                                        dr = objInvestorPositionDataSet.Tables(0).NewRow
                                        dr("InvestorName") = investor.ToString()
                                        dr("AccountTypeTitle") = "Income"

                                        If ArgBlnShowTransNo Then
                                            If trans.Memo.Trim.Length <> 0 Then
                                                dr("AccountTitle") = trans.ID & ", " & trans.Memo
                                            Else
                                                dr("AccountTitle") = trans.ID & ", " & trans.PaymentReceiptJournalType
                                            End If
                                        Else
                                            If trans.Memo.Trim.Length <> 0 Then
                                                dr("AccountTitle") = trans.Memo
                                            Else
                                                dr("AccountTitle") = trans.PaymentReceiptJournalType
                                            End If
                                        End If

                                        dr("AccountAmount") = Utilities.FormatAsLocalCurrency(lineItem.Amount, 2)
                                        objInvestorPositionDataSet.Tables(0).Rows.Add(dr)

                                        If lineItem.LineItemType = LineItemType.Credit Then
                                            decSubTotalIncomes += lineItem.Amount
                                        Else
                                            decSubTotalIncomes -= lineItem.Amount
                                        End If

                                    End If
                                Else
                                    ' The account card is used only when the line item has neither
                                    ' assets nor an InvestorID, and then the full amount is
                                    ' attributed to the investor.
                                    If account.CardID <> Nothing AndAlso account.CardID.Equals(investor.ID) Then
                                        dr = objInvestorPositionDataSet.Tables(0).NewRow
                                        dr("InvestorName") = investor.ToString()
                                        dr("AccountTypeTitle") = "Income"
                                        If ArgBlnShowTransNo Then
                                            If trans.Memo.Trim.Length <> 0 Then
                                                dr("AccountTitle") = trans.ID & ", " & trans.Memo
                                            Else
                                                dr("AccountTitle") = trans.ID & ", " & trans.PaymentReceiptJournalType
                                            End If
                                        Else
                                            If trans.Memo.Trim.Length <> 0 Then
                                                dr("AccountTitle") = trans.Memo
                                            Else
                                                dr("AccountTitle") = trans.PaymentReceiptJournalType
                                            End If
                                        End If
                                        dr("AccountAmount") = Utilities.FormatAsLocalCurrency(lineItem.Amount, 2)
                                        objInvestorPositionDataSet.Tables(0).Rows.Add(dr)

                                        If lineItem.LineItemType = LineItemType.Credit Then
                                            decSubTotalIncomes += lineItem.Amount
                                        Else
                                            decSubTotalIncomes -= lineItem.Amount
                                        End If
                                    End If
                                End If
                            End If
                            ' The progress message is updated for each income line item, whether
                            ' or not it produced a row.
                            ArgFrmPrg.UpdateSetMinorMessageOnly("Checking income transactions: " & trans.ToString)
                        End If
                    Next
                End If
            Next

            ' another inflow
            If ArgBlnIncludeMarket Then
                ' The market-value change counts as income and is added only when the caller asks
                ' for it and the asset list is non-empty.
                If AlMaster IsNot Nothing AndAlso AlMaster.Count > 0 Then
                    Dim decChangeInMktValuessum As Decimal = 0
                    Dim decTotalChangeInMktValue As Decimal = 0
                    Dim decMemberOwnership As Decimal
                    Dim decNoOfMKTUnitsOwnedEnd As Decimal
                    Dim decChangeInMktValue As Decimal
                    For Each assetMaster As Asset In AlMaster
                        ' Only assets with a positive ownership entry for this investor take part,
                        ' so both sums below cover just those assets.
                        If assetMaster.OwnershipTable.ContainsKey(investor.ID) AndAlso CType(assetMaster.OwnershipTable(investor.ID), Decimal) > 0 Then

                            decMemberOwnership = CType(assetMaster.OwnershipTable(investor.ID), Decimal)
                            decNoOfMKTUnitsOwnedEnd = GetNoofUnitsOwned(assetMaster, argEndDate)
                            ' The change is (end value − start value) × units held at the end
                            ' date, with the same unit count used on both sides. For example, 100
                            ' units revalued from 10 to 12 give 200.
                            decChangeInMktValue = (GetEndRevaluation(assetMaster, argEndDate).NewValue * decNoOfMKTUnitsOwnedEnd) - (GetStartRevaluation(assetMaster, argStartDate, argEndDate).NewValue * decNoOfMKTUnitsOwnedEnd)

                            If decChangeInMktValue <> 0 Then
                                decTotalChangeInMktValue += decChangeInMktValue
                                ' The investor's share of the change is change × ownership / 100.
                                ' For example, 200 at 40% gives 80, and a second asset with a
                                ' change of 300 at 20% adds 60, for a share of 140 out of a total
                                ' of 500.
                                decChangeInMktValuessum += (decChangeInMktValue * decMemberOwnership) / 100
                            End If

                        End If
                    Next

                    ' This guard avoids dividing by zero below. When gains and losses cancel, for
                    ' example +100 at 50% and −100 at 10%, the total is 0, so no row is written
                    ' and the share of 40 is not added to income.
                    If decTotalChangeInMktValue <> 0 Then
                        dr = objInvestorPositionDataSet.Tables(0).NewRow
                        dr("InvestorName") = investor.ToString()
                        dr("AccountTypeTitle") = "Income"
                        ' The percent is share / total × 100, rounded to 2 places. In the example
                        ' above, 140 / 500 gives "28 % of 500".
                        dr("AccountTitle") = "Change in market value of assets (" & Math.Round((decChangeInMktValuessum / decTotalChangeInMktValue) * 100, 2) & " % of " & Utilities.FormatAsLocalCurrency(decTotalChangeInMktValue, 2) & ")"
                        ' The sign of the total decides the display. A negative total shows the
                        ' negated share in parentheses, but the subtotal still receives the signed
                        ' share.
                        If decTotalChangeInMktValue > 0 Then
                            dr("AccountAmount") = Utilities.FormatAsLocalCurrency(decChangeInMktValuessum, 2)
                        Else
                            dr("AccountAmount") = "(" & Utilities.FormatAsLocalCurrency(-decChangeInMktValuessum, 2) & ")"
                        End If
                        objInvestorPositionDataSet.Tables(0).Rows.Add(dr)

                        decSubTotalIncomes += decChangeInMktValuessum
                    End If
                End If
            End If

            ' The Total Income row is always written, showing zero if nothing matched.
            dr = objInvestorPositionDataSet.Tables(0).NewRow
            dr("InvestorName") = investor.ToString()
            dr("AccountTypeTitle") = "Income"
            dr("AccountTotalTitle") = "Total Income"
            dr("AccountTotalAmount") = Utilities.FormatAsLocalCurrency(decSubTotalIncomes, 2)
            objInvestorPositionDataSet.Tables(0).Rows.Add(dr)

            ' At this point income has been added to the grand total, which already holds the
            ' equity.
            decGrandTotalEquity = decGrandTotalEquity + decSubTotalIncomes

            ''re-initialize the subtotal for Net Income
            decSubTotalIncomes = 0

            ArgFrmPrg.UpdateSetMinorMessageOnly("Investor: " & investor.ToString & " checking expense transactions...")

            ' outlfows
            For Each trans In ArgEntity.TransactionCollection.Items
                ArgFrmPrg.UpdateSetValueOnly(1)
                If trans.Reversed OrElse trans.IsProductOfReversal Then
                    'dont add this transaction; it is closed
                Else
                    For Each lineItem As LineItem In trans.LineItems.Items
                        account = ArgEntity.AccountCollection.GetAccount(lineItem.AccountNumber)
                        ' Only line items posted to expense accounts are considered in this pass.
                        If account.Type = AccountType.Expense Then

                            Dim decOwnership As Decimal

                            'first check if it is pro-rated for the asset
                            If lineItem.AssetIDList IsNot Nothing AndAlso lineItem.AssetIDList.Count > 0 Then

                                For Each strAssetId As String In lineItem.AssetIDList
                                    Dim asset As Asset = CType(ArgEntity.AssetCollection.GetObjectById(strAssetId), Asset)
                                    If Not asset.OwnershipTable(investor.ID) Is Nothing Then
                                        decOwnership = CType(asset.OwnershipTable(investor.ID), Decimal)
                                        If decOwnership > 0 Then '(if ownership is zero.. no ownership of that asset. move on)
                                            dr = objInvestorPositionDataSet.Tables(0).NewRow
                                            dr("InvestorName") = investor.ToString()
                                            dr("AccountTypeTitle") = "Expense"
                                            If ArgBlnShowTransNo Then
                                                If trans.Memo.Trim.Length <> 0 Then
                                                    dr("AccountTitle") = trans.ID & ", " & trans.Memo & " (" & CType(asset.OwnershipTable(investor.ID), Integer).ToString & "% ownership)"
                                                Else
                                                    dr("AccountTitle") = trans.ID & ", " & trans.PaymentReceiptJournalType & " (" & CType(asset.OwnershipTable(investor.ID), Integer).ToString & "% ownership)"
                                                End If
                                            Else
                                                If trans.Memo.Trim.Length <> 0 Then
                                                    dr("AccountTitle") = trans.Memo & " (" & CType(asset.OwnershipTable(investor.ID), Integer).ToString & "% ownership)"
                                                Else
                                                    dr("AccountTitle") = trans.PaymentReceiptJournalType & " (" & CType(asset.OwnershipTable(investor.ID), Integer).ToString & "% ownership)"
                                                End If
                                            End If

                                            dr("AccountAmount") = Utilities.FormatAsLocalCurrency(lineItem.Amount * (decOwnership / 100), 2)
                                            objInvestorPositionDataSet.Tables(0).Rows.Add(dr)

                                            ' Debits to expense raise the subtotal and credits
                                            ' lower it. For example, a debit of 400 at 50% adds
                                            ' 200.
                                            If lineItem.LineItemType = LineItemType.Credit Then
                                                decSubTotalExpenses -= lineItem.Amount * (decOwnership / 100)
                                            Else
                                                decSubTotalExpenses += lineItem.Amount * (decOwnership / 100)
                                            End If
                                        End If
                                    End If
                                Next
                            Else
                                ' A line item tagged with another investor's ID adds nothing here
                                ' and does not fall back to the account card.
                                If lineItem.InvestorID <> Nothing Then
                                    If lineItem.InvestorID = investor.ID Then
                                        dr = objInvestorPositionDataSet.Tables(0).NewRow
                                        dr("InvestorName") = investor.ToString()
                                        dr("AccountTypeTitle") = "Expense"
                                        If ArgBlnShowTransNo Then
                                            If trans.Memo.Trim.Length <> 0 Then
                                                dr("AccountTitle") = trans.ID & ", " & trans.Memo
                                            Else
                                                dr("AccountTitle") = trans.ID & ", " & trans.PaymentReceiptJournalType
                                            End If
                                        Else

                                            If trans.Memo.Trim.Length <> 0 Then
                                                dr("AccountTitle") = trans.Memo
                                            Else
                                                dr("AccountTitle") = trans.PaymentReceiptJournalType
                                            End If
                                        End If
                                        dr("AccountAmount") = Utilities.FormatAsLocalCurrency(lineItem.Amount, 2)
                                        objInvestorPositionDataSet.Tables(0).Rows.Add(dr)


                                        If lineItem.LineItemType = LineItemType.Credit Then
                                            decSubTotalExpenses -= lineItem.Amount
                                        Else
                                            decSubTotalExpenses += lineItem.Amount
                                        End If

                                    End If
                                Else
                                    ' Without assets or an InvestorID, the account's card decides
                                    ' ownership, and the full amount goes to the investor.
                                    If account.CardID <> Nothing AndAlso account.CardID.Equals(investor.ID) Then
                                        dr = objInvestorPositionDataSet.Tables(0).NewRow
                                        dr("InvestorName") = investor.ToString()
                                        dr("AccountTypeTitle") = "Expense"
                                        If ArgBlnShowTransNo Then
                                            If trans.Memo.Trim.Length <> 0 Then
                                                dr("AccountTitle") = trans.ID & ", " & trans.Memo
                                            Else
                                                dr("AccountTitle") = trans.ID & ", " & trans.PaymentReceiptJournalType
                                            End If
                                        Else
                                            If trans.Memo.Trim.Length <> 0 Then
                                                dr("AccountTitle") = trans.Memo
                                            Else
                                                dr("AccountTitle") = trans.PaymentReceiptJournalType
                                            End If
                                        End If
                                        dr("AccountAmount") = Utilities.FormatAsLocalCurrency(lineItem.Amount, 2)
                                        objInvestorPositionDataSet.Tables(0).Rows.Add(dr)

                                        If lineItem.LineItemType = LineItemType.Credit Then
                                            decSubTotalExpenses -= lineItem.Amount
                                        Else
                                            decSubTotalExpenses += lineItem.Amount
                                        End If
                                    End If
                                End If

                            End If
                            ' As in the income pass, this message is updated for every expense
                            ' line item examined.
                            ArgFrmPrg.UpdateSetMinorMessageOnly("Checking expense transactions: " & trans.ToString)
                        End If
                    Next

                End If
            Next

            dr = objInvestorPositionDataSet.Tables(0).NewRow
            dr("InvestorName") = investor.ToString()
            dr("AccountTypeTitle") = "Expense"
            dr("AccountTotalTitle") = "Total Expense"
            dr("AccountTotalAmount") = Utilities.FormatAsLocalCurrency(decSubTotalExpenses, 2)
            objInvestorPositionDataSet.Tables(0).Rows.Add(dr)

            ' Expenses are subtracted from the grand total. For example, equity of 5,000 plus
            ' income of 225 minus expenses of 200 gives a position of 5,025.
            decGrandTotalEquity = decGrandTotalEquity - decSubTotalExpenses

            ''re-initialize the subtotal for Net Income
            decSubTotalExpenses = 0

            ' The closing row uses the TotalPosition columns rather than the AccountTotal columns,
            ' which keeps it apart from the section subtotal rows.
            dr = objInvestorPositionDataSet.Tables(0).NewRow
            dr("InvestorName") = investor.ToString()
            dr("TotalPositionTitle") = "Total Investor Position"

            dr("TotalPositionAmount") = Utilities.FormatAsLocalCurrency(decGrandTotalEquity, 2)
            objInvestorPositionDataSet.Tables(0).Rows.Add(dr)

            ''re-initialize the subtotal for Grand Total
            decGrandTotalEquity = 0

        Next

        ' With no investors, the loop never runs and the table comes back empty.
        Return objInvestorPositionDataSet

    End Function

    ''' <summary>
    ''' Returns the units held at the end date for financial assets and 1 for physical assets. Any
    ''' other asset type keeps the Decimal default of 0, which zeroes its market change so that it
    ''' adds nothing.
    ''' </summary>
    Private Function GetNoofUnitsOwned(ByVal ArgAsset As Asset, ByVal ArgEndDate As Date) As Decimal
        Dim decNoofUnitsOwned As Decimal
        If TypeOf (ArgAsset) Is FinancialBase Then
            With CType(ArgAsset, FinancialBase)
                decNoofUnitsOwned = .NumberOfUnitsOwned(ArgEndDate)
            End With
        ElseIf TypeOf (ArgAsset) Is PhysicalAsset Then
            decNoofUnitsOwned = 1
        Else
            'child improvements
        End If
        Return decNoofUnitsOwned
    End Function

    ''' <summary>
    ''' The start date is not used here; only the end date decides which assets are held. Cash is
    ''' excluded, and any asset that is not a FinancialBase is cast to PhysicalAsset, so every such
    ''' asset must be one.
    ''' </summary>
    Private Function GetAssetList(ByVal argStartDate As Date, ByVal ReportEndDate As Date, ByVal ArgEntity As Entity) As ArrayList

        Dim Master As New ArrayList

        For Each Asset As Asset In ArgEntity.AssetCollection.Items

            If TypeOf (Asset) Is FinancialBase Then
                If TypeOf (Asset) Is Cash Then
                ElseIf TypeOf (Asset) Is FinancialStandard Then

                    ' Comparing to Nothing treats a numeric zero as Nothing, so only standard
                    ' holdings with units at the end date are included.
                    If CType(Asset, FinancialBase).NumberOfUnitsOwned(ReportEndDate) <> Nothing Then
                        Master.Add(Asset)
                    End If

                ElseIf TypeOf (Asset) Is FinancialDerivative Then

                    ' Derivatives must also have a nonzero unit count at the end date and carry
                    ' the Take action to be included.
                    If CType(Asset, FinancialBase).NumberOfUnitsOwned(ReportEndDate) <> Nothing AndAlso CType(Asset, FinancialDerivative).DerivativeAction = DerivativeAction.Take Then
                        Master.Add(Asset)
                    End If

                End If
            ElseIf CType(Asset, PhysicalAsset).AcquisitionDate <= ReportEndDate AndAlso (CType(Asset, PhysicalAsset).SaleDate = Nothing OrElse CType(Asset, PhysicalAsset).SaleDate > ReportEndDate) Then
                ' Only master assets are added directly. Their improvements are each tested
                ' against the same held rule on their own, regardless of whether the master itself
                ' passed that test.
                If CType(Asset, PhysicalAsset).IsMaster Then
                    Master.Add(Asset)

                    For Each Improvment As PhysicalAsset In CType(Asset, PhysicalAsset).AllImprovements
                        If Improvment.AcquisitionDate <= ReportEndDate AndAlso (Improvment.SaleDate = Nothing OrElse Improvment.SaleDate > ReportEndDate) Then
                            Master.Add(Improvment)
                        End If
                    Next

                End If
            Else
                ' When the master is not held, any of its improvements still held at the end date
                ' are still added on their own.
                If CType(Asset, PhysicalAsset).IsMaster Then
                    For Each Improvment As PhysicalAsset In CType(Asset, PhysicalAsset).AllImprovements
                        If Improvment.AcquisitionDate <= ReportEndDate AndAlso (Improvment.SaleDate = Nothing OrElse Improvment.SaleDate > ReportEndDate) Then
                            Master.Add(Improvment)
                        End If
                    Next
                End If

            End If
        Next

        Return Master

    End Function

    ''' <summary>
    ''' A physical asset acquired on or after the start date starts from its cost base at the end
    ''' date, so its change is end value minus cost. Otherwise its start value comes from the
    ''' revaluation collection. A financial asset starts from its adjusted starting market value per
    ''' unit over the period.
    ''' </summary>
    Private Shared Function GetStartRevaluation(ByVal ArgAsset As Asset, ByVal ReportStartDate As Date, ByVal ReportEndDate As Date) As Revaluation
        If TypeOf (ArgAsset) Is PhysicalAsset Then
            If ReportStartDate <= CType(ArgAsset, PhysicalAsset).AcquisitionDate Then
                Dim CostPerUnit As Decimal = CType(ArgAsset, PhysicalAsset).CostBase(ReportEndDate)
                Return New Revaluation(ReportStartDate, ArgAsset, CostPerUnit, Nothing)
            Else
                Return ArgAsset.RevaluationCollection.GetRevaluation(ReportStartDate)
            End If
        Else
            Dim CostPerUnit As Decimal = CType(ArgAsset, FinancialBase).AdjustedStartingMarketValuePerUnit(ReportStartDate, ReportEndDate)
            Return New Revaluation(ReportStartDate, ArgAsset, CostPerUnit, Nothing)
        End If
    End Function

    ''' <summary>
    ''' The end value is the revaluation the collection returns for the end date, and it is used for
    ''' every asset type.
    ''' </summary>
    Private Shared Function GetEndRevaluation(ByVal ArgAsset As Asset, ByVal ReportEndDate As Date) As Revaluation
        Return ArgAsset.RevaluationCollection.GetRevaluation(ReportEndDate)
    End Function

End Class
