' Builds the data for a transaction report on the current entity. CreateDataSet copies the
' entity's transactions into a working list and narrows it with four filters in a fixed order:
' date, transaction type, report-on target, then search criterion. It sorts the result and writes
' one "Transaction" row per transaction and one "LineItem" row per line item into a
' TransactionSet. Between stages it posts status text to the progress form it is given. Each
' filter returns either the list it received or a new list, so none of them changes the entity's
' own collection.
Option Strict On
Option Explicit On 
Imports System.Collections.ArrayList

''' <summary>
''' Holds only shared members. Callers use CreateDataSet, and the remaining functions are private
''' helpers to it.
''' </summary>
Public Class TransactionInfo

    ''' <summary>
    ''' ArgReportOn chooses the target, and ArgObject must then be an Asset for "Asset" or a
    ''' BusinessCard for "Investor". ArgEquals must match the type that the chosen search expects.
    ''' ArgSortBy must equal one of five exact labels, or the order left by the filters is kept.
    ''' Setting ArgBlnIncludeReversed to False drops reversal pairs.
    ''' </summary>
    Public Shared Function CreateDataSet(ByVal ArgStartDate As Date, _
                                         ByVal ArgFinishDate As Date, _
                                         ByVal ArgReportOn As String, _
                                         ByVal ArgObject As Object, _
                                         ByVal ArgTransType As String, _
                                         ByVal ArgSearchBy As String, _
                                         ByVal ArgEquals As Object, _
                                         ByVal ArgSortBy As String, _
                                         ByVal ArgBlnIncludeReversed As Boolean, _
                                         ByRef ArgRef As FrmReportProgress) As TransactionSet


        ' The rows built below assume the set has a "Transaction" table and a "LineItem" table
        ' with the column names used here.
        Dim pDataSet As New TransactionSet

        'Temp data collection used to hold the working set 
        ArgRef.UpdateSetProgress("Preparing Data....")


        'first get the current transactions into the working set
        Dim pTransactionSet As New ArrayList
        ' AddRange copies the item references into a new ArrayList. Sorting this list, or any
        ' filter result that is this same list, therefore reorders only the working copy and not
        ' the entity's collection.
        pTransactionSet.AddRange(GlobalValues.CurrentEntity.TransactionCollection.Items)


        'Now carry out the filtering

        ArgRef.UpdateSetProgress("Filtering Transactions....")

        'by first date as we want the smallest set to work on as possible
        Dim pFilteredTransSet As ArrayList = FilterByDate(pTransactionSet, ArgStartDate, ArgFinishDate)

        'then by transaction type
        pFilteredTransSet = FilterByTransType(pFilteredTransSet, ArgTransType)

        'then by the report on type
        ArgRef.UpdateSetProgress("Date Filter Completed...")
        ' The report-on filter casts ArgObject to Asset or BusinessCard, depending on ArgReportOn.
        ' An object of the wrong type raises an InvalidCastException, but only once there is at
        ' least one transaction to test.
        pFilteredTransSet = FilterByReportOn(pFilteredTransSet, ArgReportOn, ArgObject)

        'then by the search by type
        ArgRef.UpdateSetProgress("Transaction Type Filter Completed...")
        ' The transaction type is passed again because the search options available depend on it.
        ' For example, "Receipt Type" is only recognised under "Cash Receipt".
        pFilteredTransSet = FilterBySearch(pFilteredTransSet, ArgTransType, ArgSearchBy, ArgEquals)

        ArgRef.UpdateSetProgress("Search Filter Completed...")


        'Now we have the filtered transaction set, sort it 
        'then add all transaction data into the 
        'dataset for the report to read and display...

        Dim pTrans As Transaction
        ' The row and lookup variables are declared once and reused for every transaction and line
        ' item in the loop below.
        Dim pRow As DataRow, pLineItemRow As DataRow
        Dim pLineItem As LineItem
        Dim pAsset As Asset
        Dim pInvestor As BusinessCard
        Dim pAccount As Account
        Dim pFinBase As FinancialBase

        'first get them sorted...

        Select Case ArgSortBy

            ' ArrayList.Sort calls the comparer for each pair it compares. It is not a stable
            ' sort, so transactions with equal keys, such as the same date, may come out in any
            ' order.
            Case "Date (ascending)"
                pFilteredTransSet.Sort(New TransactionsByDateAscending)

            Case "Date (descending)"
                pFilteredTransSet.Sort(New TransactionsByDateDescending)

            ' There is no Case Else, so any other label, including an empty string, leaves the
            ' list in the order the filters produced.
            Case "ID"
                pFilteredTransSet.Sort(New TransactionsByID)

            Case "Total Amount (descending)"
                pFilteredTransSet.Sort(New TransactionsByAmountDescend)

            Case "Total Amount (ascending)"
                pFilteredTransSet.Sort(New TransactionsByAmountAscend)
        End Select

        'then add all transaction data into the 
        'dataset for the report to read and display...


        For Each pTrans In pFilteredTransSet

            'if the flag is set to false then skip all reversed 
            'transactions as well as any transactions that are a result of a reversal
            'as both would be forming a pair as they cancel each other out...
            If ArgBlnIncludeReversed = False AndAlso (pTrans.Reversed = True Or pTrans.IsProductOfReversal = True) Then
                ' Both halves of a reversal are skipped. A transaction with Reversed set and the
                ' transaction created by reversing it (IsProductOfReversal) are left out together,
                ' so the report shows neither.
                Continue For
            End If

            ' Four separate If blocks handle the four transaction types, and they differ only in
            ' the header fields they set. A transaction of any other type gets no rows at all.
            If pTrans.Type = TransactionType.CashPayment Then
                'add transaction data
                pRow = pDataSet.Tables("Transaction").NewRow
                pRow("date") = Utilities.FormatDateAsString(pTrans.DateMarked)
                pRow("id") = pTrans.ID
                pRow("type") = "Cash Payment Type"
                pRow("transactiontype") = "Cash Payment"
                pRow("prt") = pTrans.PaymentReceiptJournalType
                ' A card is looked up only when BusinessCardID is a non-empty string. Both an
                ' empty ID and a failed lookup show "N/A".
                If Not pTrans.BusinessCardID Is Nothing AndAlso pTrans.BusinessCardID.Length <> 0 Then
                    Dim bCard As BusinessCard
                    bCard = CurrentEntity.BusinessCardCollection.GetCardByID(pTrans.BusinessCardID)
                    If Not bCard Is Nothing Then
                        ' The BusinessCard object itself is stored here, not its name, so this
                        ' column has to accept both an object and the string "N/A".
                        pRow("card") = bCard
                    Else
                        pRow("card") = "N/A"
                    End If
                Else
                    pRow("card") = "N/A"
                End If
                pRow("memo") = pTrans.Memo
                ' The header totals come from summing this transaction's line items by side. Each
                ' value is formatted to two decimal places in the local currency.
                pRow("totalcredit") = Utilities.FormatAsLocalCurrency(TotalCredits(pTrans), 2)
                pRow("totaldebit") = Utilities.FormatAsLocalCurrency(TotalDebits(pTrans), 2)



                'add linetem data for this transaction
                For Each pLineItem In pTrans.LineItems.Items
                    ' Each line item row carries the parent transaction's ID in "transid", which
                    ' is how the report matches it to its "Transaction" row.
                    pLineItemRow = pDataSet.Tables("LineItem").NewRow
                    pLineItemRow("transid") = pTrans.ID
                    pLineItemRow("id") = pLineItem.ID
                    'if the lineitem has an asset id then lookup the asset else
                    'just display a blank
                    If Not pLineItem.AssetIDList Is Nothing AndAlso pLineItem.AssetIDList.Count >= 1 Then
                        ' Only the first entry in AssetIDList is shown, even when the line refers
                        ' to several assets. The ID is converted to a string for the lookup.
                        pAsset = CType(CurrentEntity.AssetCollection.GetObjectById _
                            (pLineItem.AssetIDList.Item(0).ToString), Asset)
                        ' Assets that are also FinancialBase are shown by their Code. All other
                        ' assets are shown by their ShortName.
                        If TypeOf pAsset Is FinancialBase Then
                            pFinBase = CType(pAsset, FinancialBase)
                            pLineItemRow("asset") = pFinBase.Code
                        Else
                            pLineItemRow("asset") = pAsset.ShortName
                        End If
                    Else
                        pLineItemRow("asset") = "<None>"
                    End If


                    ' InvestorID is tested only for length, so an empty string shows "<None>" and
                    ' anything else is looked up as a card.
                    If Not pLineItem.InvestorID.Length = 0 Then
                        pInvestor = CType(CurrentEntity.BusinessCardCollection.GetObjectById(pLineItem.InvestorID), BusinessCard)
                        pLineItemRow("member") = pInvestor.CardName
                    Else
                        pLineItemRow("member") = "<None>"
                    End If

                    ' Each line fills one side and puts a formatted zero on the other. For
                    ' example, a 250.00 credit gives creditamount 250.00 and debitamount 0.00. Any
                    ' line type other than Credit is shown in the debit column.
                    If pLineItem.LineItemType = LineItemType.Credit Then
                        pLineItemRow("creditamount") = Utilities.FormatAsLocalCurrency(pLineItem.Amount, 2)
                        pLineItemRow("debitamount") = Utilities.FormatAsLocalCurrency(0, 2)
                    Else
                        pLineItemRow("creditamount") = Utilities.FormatAsLocalCurrency(0, 2)
                        pLineItemRow("debitamount") = Utilities.FormatAsLocalCurrency(pLineItem.Amount, 2)
                    End If


                    ' The transaction totals are repeated on every line item row and recalculated
                    ' each time. A transaction with n lines therefore makes 2·n passes of n lines
                    ' each, so 4 lines cost 32 iterations.
                    pLineItemRow("totalcredit") = Utilities.FormatAsLocalCurrency(TotalCredits(pTrans), 2)
                    pLineItemRow("totaldebit") = Utilities.FormatAsLocalCurrency(TotalDebits(pTrans), 2)
                    ' The account is found by its number, and its ToString text is what the report
                    ' shows in the account column.
                    pAccount = CurrentEntity.AccountCollection.GetAccount(pLineItem.AccountNumber)
                    pLineItemRow("account") = pAccount.ToString()
                    ' Line item rows go into their table before the parent row is added at the end
                    ' of the block. The parent row is built first, but it is only added after all
                    ' of its lines.
                    pDataSet.Tables("LineItem").Rows.Add(pLineItemRow)
                Next

                pDataSet.Tables("Transaction").Rows.Add(pRow)
            End If


            ' Builds the same rows as the cash payment block, apart from the two type labels.
            If pTrans.Type = TransactionType.CashReceipt Then
                'add transaction data
                pRow = pDataSet.Tables("Transaction").NewRow
                pRow("date") = Utilities.FormatDateAsString(pTrans.DateMarked)
                pRow("id") = pTrans.ID
                pRow("type") = "Cash Receipt Type"
                pRow("transactiontype") = "Cash Receipt"
                pRow("prt") = pTrans.PaymentReceiptJournalType
                If Not pTrans.BusinessCardID Is Nothing AndAlso pTrans.BusinessCardID.Length <> 0 Then
                    Dim bCard As BusinessCard
                    bCard = CurrentEntity.BusinessCardCollection.GetCardByID(pTrans.BusinessCardID)
                    If Not bCard Is Nothing Then
                        pRow("card") = bCard
                    Else
                        pRow("card") = "N/A"
                    End If
                Else
                    pRow("card") = "N/A"
                End If
                pRow("memo") = pTrans.Memo
                pRow("totalcredit") = Utilities.FormatAsLocalCurrency(TotalCredits(pTrans), 2)
                pRow("totaldebit") = Utilities.FormatAsLocalCurrency(TotalDebits(pTrans), 2)


                'add linetem data for this transaction
                For Each pLineItem In pTrans.LineItems.Items
                    pLineItemRow = pDataSet.Tables("LineItem").NewRow
                    pLineItemRow("transid") = pTrans.ID
                    pLineItemRow("id") = pLineItem.ID
                    'if the lineitem has an asset id then lookup the asset else
                    'just display a blank
                    If Not pLineItem.AssetIDList Is Nothing AndAlso pLineItem.AssetIDList.Count >= 1 Then
                        pAsset = CType(CurrentEntity.AssetCollection.GetObjectById _
                            (pLineItem.AssetIDList.Item(0).ToString), Asset)
                        If TypeOf pAsset Is FinancialBase Then
                            pFinBase = CType(pAsset, FinancialBase)
                            pLineItemRow("asset") = pFinBase.Code
                        Else
                            pLineItemRow("asset") = pAsset.ShortName
                        End If
                    Else
                        pLineItemRow("asset") = "<None>"
                    End If
                    If Not pLineItem.InvestorID.Length = 0 Then
                        pInvestor = CType(CurrentEntity.BusinessCardCollection.GetObjectById(pLineItem.InvestorID), BusinessCard)
                        pLineItemRow("member") = pInvestor.CardName
                    Else
                        pLineItemRow("member") = "<None>"
                    End If
                    If pLineItem.LineItemType = LineItemType.Credit Then
                        pLineItemRow("creditamount") = Utilities.FormatAsLocalCurrency(pLineItem.Amount, 2)
                        pLineItemRow("debitamount") = Utilities.FormatAsLocalCurrency(0, 2)
                    Else
                        pLineItemRow("creditamount") = Utilities.FormatAsLocalCurrency(0, 2)
                        pLineItemRow("debitamount") = Utilities.FormatAsLocalCurrency(pLineItem.Amount, 2)
                    End If


                    pLineItemRow("totalcredit") = Utilities.FormatAsLocalCurrency(TotalCredits(pTrans), 2)
                    pLineItemRow("totaldebit") = Utilities.FormatAsLocalCurrency(TotalDebits(pTrans), 2)
                    pAccount = CurrentEntity.AccountCollection.GetAccount(pLineItem.AccountNumber)
                    pLineItemRow("account") = pAccount.ToString()
                    pDataSet.Tables("LineItem").Rows.Add(pLineItemRow)
                Next

                pDataSet.Tables("Transaction").Rows.Add(pRow)
            End If


            ' General journal rows always show "N/A" for the card, even if the transaction has a
            ' BusinessCardID. The line items are built the same way as for cash transactions.
            If pTrans.Type = TransactionType.GeneralJournal Then
                'add transaction data
                pRow = pDataSet.Tables("Transaction").NewRow
                pRow("date") = Utilities.FormatDateAsString(pTrans.DateMarked)
                pRow("id") = pTrans.ID
                pRow("type") = "General Journal Type"
                pRow("transactiontype") = "General Journal"
                pRow("prt") = pTrans.PaymentReceiptJournalType
                pRow("card") = "N/A"
                pRow("memo") = pTrans.Memo
                pRow("totalcredit") = Utilities.FormatAsLocalCurrency(TotalCredits(pTrans), 2)
                pRow("totaldebit") = Utilities.FormatAsLocalCurrency(TotalDebits(pTrans), 2)


                'add linetem data for this transaction
                For Each pLineItem In pTrans.LineItems.Items
                    pLineItemRow = pDataSet.Tables("LineItem").NewRow
                    pLineItemRow("transid") = pTrans.ID
                    pLineItemRow("id") = pLineItem.ID
                    'if the lineitem has an asset id then lookup the asset else
                    'just display a blank
                    If Not pLineItem.AssetIDList Is Nothing AndAlso pLineItem.AssetIDList.Count >= 1 Then
                        pAsset = CType(CurrentEntity.AssetCollection.GetObjectById _
                            (pLineItem.AssetIDList.Item(0).ToString), Asset)
                        If TypeOf pAsset Is FinancialBase Then
                            pFinBase = CType(pAsset, FinancialBase)
                            pLineItemRow("asset") = pFinBase.Code
                        Else
                            pLineItemRow("asset") = pAsset.ShortName
                        End If
                    Else
                        pLineItemRow("asset") = "<None>"
                    End If
                    If Not pLineItem.InvestorID.Length = 0 Then
                        pInvestor = CType(CurrentEntity.BusinessCardCollection.GetObjectById(pLineItem.InvestorID), BusinessCard)
                        pLineItemRow("member") = pInvestor.CardName
                    Else
                        pLineItemRow("member") = "<None>"
                    End If
                    If pLineItem.LineItemType = LineItemType.Credit Then
                        pLineItemRow("creditamount") = Utilities.FormatAsLocalCurrency(pLineItem.Amount, 2)
                        pLineItemRow("debitamount") = Utilities.FormatAsLocalCurrency(0, 2)
                    Else
                        pLineItemRow("creditamount") = Utilities.FormatAsLocalCurrency(0, 2)
                        pLineItemRow("debitamount") = Utilities.FormatAsLocalCurrency(pLineItem.Amount, 2)
                    End If


                    pLineItemRow("totalcredit") = Utilities.FormatAsLocalCurrency(TotalCredits(pTrans), 2)
                    pLineItemRow("totaldebit") = Utilities.FormatAsLocalCurrency(TotalDebits(pTrans), 2)
                    pAccount = CurrentEntity.AccountCollection.GetAccount(pLineItem.AccountNumber)
                    pLineItemRow("account") = pAccount.ToString()
                    pDataSet.Tables("LineItem").Rows.Add(pLineItemRow)
                Next

                pDataSet.Tables("Transaction").Rows.Add(pRow)
            End If

            ' Opening balance rows leave "type" and "prt" empty and never show a card. Only the
            ' date, ID, memo and totals come from the transaction.
            If pTrans.Type = TransactionType.OpeningBalance Then
                'add transaction data
                pRow = pDataSet.Tables("Transaction").NewRow
                pRow("date") = Utilities.FormatDateAsString(pTrans.DateMarked)
                pRow("id") = pTrans.ID
                pRow("type") = ""
                pRow("transactiontype") = "Opening Balance"
                pRow("prt") = ""
                pRow("card") = "N/A"
                pRow("memo") = pTrans.Memo
                pRow("totalcredit") = Utilities.FormatAsLocalCurrency(TotalCredits(pTrans), 2)
                pRow("totaldebit") = Utilities.FormatAsLocalCurrency(TotalDebits(pTrans), 2)


                'add linetem data for this transaction
                For Each pLineItem In pTrans.LineItems.Items
                    pLineItemRow = pDataSet.Tables("LineItem").NewRow
                    pLineItemRow("transid") = pTrans.ID
                    pLineItemRow("id") = pLineItem.ID
                    'if the lineitem has an asset id then lookup the asset else
                    'just display a blank
                    If Not pLineItem.AssetIDList Is Nothing AndAlso pLineItem.AssetIDList.Count >= 1 Then
                        pAsset = CType(CurrentEntity.AssetCollection.GetObjectById _
                            (pLineItem.AssetIDList.Item(0).ToString), Asset)
                        If TypeOf pAsset Is FinancialBase Then
                            pFinBase = CType(pAsset, FinancialBase)
                            pLineItemRow("asset") = pFinBase.Code
                        Else
                            pLineItemRow("asset") = pAsset.ShortName
                        End If
                    Else
                        pLineItemRow("asset") = "<None>"
                    End If
                    If Not pLineItem.InvestorID.Length = 0 Then
                        pInvestor = CType(CurrentEntity.BusinessCardCollection.GetObjectById(pLineItem.InvestorID), BusinessCard)
                        pLineItemRow("member") = pInvestor.CardName
                    Else
                        pLineItemRow("member") = "<None>"
                    End If
                    If pLineItem.LineItemType = LineItemType.Credit Then
                        pLineItemRow("creditamount") = Utilities.FormatAsLocalCurrency(pLineItem.Amount, 2)
                        pLineItemRow("debitamount") = Utilities.FormatAsLocalCurrency(0, 2)
                    Else
                        pLineItemRow("creditamount") = Utilities.FormatAsLocalCurrency(0, 2)
                        pLineItemRow("debitamount") = Utilities.FormatAsLocalCurrency(pLineItem.Amount, 2)
                    End If


                    pLineItemRow("totalcredit") = Utilities.FormatAsLocalCurrency(TotalCredits(pTrans), 2)
                    pLineItemRow("totaldebit") = Utilities.FormatAsLocalCurrency(TotalDebits(pTrans), 2)
                    pAccount = CurrentEntity.AccountCollection.GetAccount(pLineItem.AccountNumber)
                    pLineItemRow("account") = pAccount.ToString()
                    pDataSet.Tables("LineItem").Rows.Add(pLineItemRow)
                Next

                pDataSet.Tables("Transaction").Rows.Add(pRow)
            End If

        Next

        ' This is the last progress message, posted once every filtered transaction has been
        ' turned into rows.
        ArgRef.UpdateSetProgress("Report Data Compiled...")

        ' AcceptChanges marks every added row as unchanged, so the returned set has no pending
        ' inserts when the report reads it.
        pDataSet.AcceptChanges()

        Return pDataSet

    End Function


    '==========================================================================
    Private Shared Function TotalCredits(ByVal ArgTrans As Transaction) As Decimal
        '==========================================================================
        'calculates the sum of all credits in a transaction

        Dim pDecTotal As Decimal
        ' A transaction with no line items, or with no lines of the matching type, returns zero
        ' because pDecTotal starts at zero.
        Dim pLine As LineItem

        For Each pLine In ArgTrans.LineItems.Items
            ' Only Credit lines are added. For example, credits of 100 and 50 plus a debit of 150
            ' give 150.
            If pLine.LineItemType = LineItemType.Credit Then
                pDecTotal += pLine.Amount
            End If
        Next

        Return pDecTotal
    End Function

    '==========================================================================
    Private Shared Function TotalDebits(ByVal ArgTrans As Transaction) As Decimal
        '==========================================================================
        'calculates the sum of all debits in a transaction

        Dim pDecTotal As Decimal
        Dim pLine As LineItem

        For Each pLine In ArgTrans.LineItems.Items
            ' Only lines whose type is exactly Debit are added here, whereas CreateDataSet's
            ' display puts every non-credit line in the debit column.
            If pLine.LineItemType = LineItemType.Debit Then
                pDecTotal += pLine.Amount
            End If
        Next

        Return pDecTotal

    End Function

    '==========================================================================
    Private Shared Function FilterByDate(ByVal ArgTransactions As ArrayList, _
                                        ByVal ArgStartDate As Date, ByVal ArgFinishDate As Date) As ArrayList
        '==========================================================================
        'Filters all the transactions by date

        Dim pTransSet As New ArrayList
        ' Matching transactions go into a new list. When the filter is skipped, the caller gets
        ' back the same list it passed in.
        Dim pTrans As Transaction

        ' Comparing a Date to Nothing tests for the default Date value. If either bound was left
        ' at that default, date filtering is switched off entirely, not just on one side.
        If ArgStartDate = Nothing OrElse ArgFinishDate = Nothing Then
            Return ArgTransactions
        End If

        'Filter by date
        For Each pTrans In ArgTransactions
            ' Both bounds are inclusive and the time of day counts. With a finish value of 31
            ' March 00:00, a transaction marked 31 March 14:00 is excluded.
            If pTrans.DateMarked >= ArgStartDate AndAlso pTrans.DateMarked <= ArgFinishDate Then
                pTransSet.Add(pTrans)
            End If
        Next

        Return pTransSet

    End Function

    '==========================================================================
    Private Shared Function FilterByTransType(ByVal ArgTransactions As ArrayList, _
                                        ByVal ArgTransType As String) As ArrayList
        '==========================================================================
        'Filters all the transactions by type

        Dim pTransSet As New ArrayList
        Dim pTrans As Transaction
        'If we do not want to filter the transactions then just assign all of them to the working set
        'of filtered transactions
        If (ArgTransType.ToUpper.StartsWith("ALL")) = True Then
            Return ArgTransactions

        Else



            ' These labels are matched exactly and are case-sensitive, unlike the "ALL" test
            ' above. "cash receipt" would fall through to Case Else.
            Select Case ArgTransType

                Case "Cash Receipt"
                    For Each pTrans In ArgTransactions
                        If pTrans.Type = TransactionType.CashReceipt Then
                            pTransSet.Add(pTrans)
                        End If
                    Next

                Case "Cash Payment"
                    For Each pTrans In ArgTransactions
                        If pTrans.Type = TransactionType.CashPayment Then
                            pTransSet.Add(pTrans)
                        End If
                    Next

                Case "General Journal"
                    For Each pTrans In ArgTransactions
                        If pTrans.Type = TransactionType.GeneralJournal Then
                            pTransSet.Add(pTrans)
                        End If
                    Next

                Case "Opening Balance"
                    For Each pTrans In ArgTransactions
                        If pTrans.Type = TransactionType.OpeningBalance Then
                            pTransSet.Add(pTrans)
                        End If
                    Next

                ' A label that is not recognised returns the input list, so this filter then
                ' passes every transaction through.
                Case Else
                    Return ArgTransactions

            End Select

            Return pTransSet

        End If

    End Function

    '==========================================================================
    Private Shared Function FilterByReportOn(ByVal ArgTransactions As ArrayList, _
                                       ByVal ArgReportOn As String, _
                                       ByVal ArgObject As Object) As ArrayList
        '==========================================================================
        'Filters all the transactions by reporton

        Dim pTransSet As New ArrayList
        Dim pTrans As Transaction

        'If we do not want to filter the transactions then just assign all of them to the working set
        'of filtered transactions
        Select Case ArgReportOn.Trim
            Case "Entity"
                Return ArgTransactions

                'Filter by Assets
            Case "Asset"
                For Each pTrans In ArgTransactions
                    ' ArgObject is cast to Asset again on every pass of the loop. Each transaction
                    ' is asked whether any of its content refers to that asset's ID.
                    If pTrans.ContainsAsset(CType(ArgObject, Asset).ID) Then
                        pTransSet.Add(pTrans)
                    End If
                Next

                'Filter by Investors
            Case "Investor"
                For Each pTrans In ArgTransactions
                    ' ArgObject must be a BusinessCard here. The transaction decides, through
                    ' ContainsInvestor, whether that card's ID appears in it.
                    If pTrans.ContainsInvestor(CType(ArgObject, BusinessCard).ID) Then
                        pTransSet.Add(pTrans)
                    End If
                Next

            ' Any other report-on value leaves the list unfiltered.
            Case Else
                Return ArgTransactions

        End Select

        Return pTransSet

    End Function

    '==========================================================================
    Private Shared Function FilterBySearch(ByVal ArgTransactions As ArrayList, _
                                       ByVal ArgTransType As String, _
                                       ByVal ArgSearchBy As String, _
                                       ByVal ArgEquals As Object) As ArrayList
        '==========================================================================
        'Filters all the transactions by search type

        Dim pTransSet As New ArrayList
        Dim pTrans As Transaction
        Dim pLineItem As LineItem

        'If we do not want to filter the transactions then just assign all of them to the working set
        'of filtered transactions
        If (ArgTransType.ToUpper.StartsWith("ALL") = True OrElse ArgSearchBy.ToUpper.StartsWith("ALL")) Then
            Return ArgTransactions
        End If


        ' The type is upper-cased before matching, so this filter ignores case, unlike
        ' FilterByTransType. Each branch accepts its own set of search fields.
        Select Case ArgTransType.ToUpper

            Case "CASH RECEIPT"

                Select Case ArgSearchBy.ToUpper

                    Case "ALL"
                        Return ArgTransactions

                    Case "BANK ACCOUNT"

                        For Each pTrans In ArgTransactions
                            'all we need to is check if any of the line items
                            'in this transaction uses the GL account in question....
                            For Each pLineItem In pTrans.LineItems.Items
                                ' ArgEquals must be a BankAccount. A transaction matches when any
                                ' of its lines posts to that account's GL account number, and Exit
                                ' For stops the inner loop so it is added only once.
                                If pLineItem.AccountNumber.Equals(CType(ArgEquals, BankAccount).GLAccountNumber) Then
                                    pTransSet.Add(pTrans)
                                    Exit For
                                End If
                            Next
                        Next

                        Return pTransSet

                    Case "BUSINESS CARD"

                        For Each pTrans In ArgTransactions
                            ' Transactions with no BusinessCardID are skipped. The rest match when
                            ' their ID equals the ID of the BusinessCard passed as ArgEquals.
                            If Not pTrans.BusinessCardID Is Nothing Then
                                If pTrans.BusinessCardID.Equals(CType(ArgEquals, BusinessCard).ID) Then
                                    pTransSet.Add(pTrans)
                                End If
                            End If
                        Next

                        Return pTransSet

                    Case "RECEIPT TYPE"

                        For Each pTrans In ArgTransactions

                            ' The match uses Equals against ArgEquals as an object, so ArgEquals
                            ' must be a value of the same type as PaymentReceiptJournalType to
                            ' ever match.
                            If pTrans.PaymentReceiptJournalType.Equals(ArgEquals) Then
                                pTransSet.Add(pTrans)
                            End If

                        Next

                        Return pTransSet

                    Case "REFERENCE NUMBER"

                        For Each pTrans In ArgTransactions

                            ' The reference number must equal ArgEquals exactly under Equals, so a
                            ' value of a different type or text with different case does not
                            ' match.
                            If pTrans.ReferenceNumber.Equals(ArgEquals) Then
                                pTransSet.Add(pTrans)
                            End If

                        Next

                        Return pTransSet


                    ' A search field this branch does not know, such as "Payment Type" under cash
                    ' receipts, returns every transaction unfiltered.
                    Case Else
                        Return ArgTransactions

                End Select


            Case "CASH PAYMENT"

                Select Case ArgSearchBy.ToUpper

                    Case "ALL"
                        Return ArgTransactions

                    Case "BANK ACCOUNT"

                        For Each pTrans In ArgTransactions
                            'all we need to is check if any of the line items
                            'in this transaction uses the GL account in question....
                            For Each pLineItem In pTrans.LineItems.Items
                                ' Works the same way as the cash receipt bank account search: the
                                ' first line that posts to the given bank account's GL number adds
                                ' the transaction and ends the inner loop.
                                If pLineItem.AccountNumber.Equals(CType(ArgEquals, BankAccount).GLAccountNumber) Then
                                    pTransSet.Add(pTrans)
                                    Exit For
                                End If
                            Next
                        Next

                        Return pTransSet

                    Case "BUSINESS CARD"

                        For Each pTrans In ArgTransactions
                            If Not pTrans.BusinessCardID Is Nothing Then
                                ' Only the transaction-level BusinessCardID is compared here. A
                                ' card that appears only on a line item's InvestorID does not
                                ' count as a match.
                                If pTrans.BusinessCardID.Equals(CType(ArgEquals, BusinessCard).ID) Then
                                    pTransSet.Add(pTrans)
                                End If
                            End If
                        Next

                        Return pTransSet

                    Case "REFERENCE NUMBER"

                        For Each pTrans In ArgTransactions

                            If pTrans.ReferenceNumber.Equals(ArgEquals) Then
                                pTransSet.Add(pTrans)
                            End If

                        Next

                        Return pTransSet

                    ' For cash payments the payment type is stored in the same
                    ' PaymentReceiptJournalType field that cash receipts use for their receipt
                    ' type.
                    Case "PAYMENT TYPE"
                        For Each pTrans In ArgTransactions

                            If pTrans.PaymentReceiptJournalType.Equals(ArgEquals) Then
                                pTransSet.Add(pTrans)
                            End If

                        Next

                        Return pTransSet
                    ' Any search field not recognised for cash payments leaves the list
                    ' unfiltered.
                    Case Else
                        Return ArgTransactions

                End Select


            Case "GENERAL JOURNAL"

                Select Case ArgSearchBy.ToUpper

                    Case "ALL"
                        Return ArgTransactions

                    ' For general journals, PaymentReceiptJournalType holds the journal's
                    ' transaction type. Transactions where it is Nothing are skipped before Equals
                    ' is called.
                    Case "TRANSACTION TYPE"
                        For Each pTrans In ArgTransactions
                            If Not pTrans.PaymentReceiptJournalType Is Nothing Then
                                If pTrans.PaymentReceiptJournalType.Equals(ArgEquals) Then
                                    pTransSet.Add(pTrans)
                                End If
                            End If
                        Next
                        Return pTransSet

                    Case Else
                        Return ArgTransactions

                End Select

            ' Opening balances have no search fields of their own, so every value of ArgSearchBy
            ' returns the list unchanged.
            Case "OPENING BALANCE"

                Select Case ArgSearchBy.ToUpper

                    Case "ALL"
                        Return ArgTransactions

                    Case Else
                        Return ArgTransactions

                End Select


            ' A transaction type with no search support, for example a string with different
            ' spacing, returns the input list unfiltered.
            Case Else
                Return ArgTransactions


        End Select
    End Function


End Class
