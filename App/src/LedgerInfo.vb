''' <summary>
''' Builds an account ledger for a date range as rows of display strings: a starting balance row,
''' one row per matching line item of each qualifying transaction in date order, and an ending
''' balance row. CreateDataTable looks up the account and its transactions through
''' GlobalValues.CurrentEntity. It gathers the transactions that own the account's credit and debit
''' lines, sorts them with TransactionByDateComparer and visits each transaction once.
''' LedgerInfo.CreateDataSet calls it and copies every row into the first table of a new LedgerSet,
''' reordering the columns.
''' </summary>
Public Class LedgerDataTable

    ''' <summary>
    ''' Returns a table with six untyped columns, which therefore hold strings. Amounts are
    ''' formatted to two decimals, and "-" marks the unused side of each row.
    ''' </summary>
    Public Function CreateDataTable(ByVal argAccountNumber As String, ByVal argStartDate As Date, ByVal argEndDate As Date, ByVal argIncludeReversals As Boolean) As DataTable
        Dim returnDataTable As DataTable

        Dim l_account As Account
        Dim endingBalance As Decimal
        Dim startingBalance As Decimal


        ' The same account number is used later to match line items by exact string equality.
        l_account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(argAccountNumber)

        returnDataTable = New DataTable

        returnDataTable.Columns.Add(New DataColumn("Date"))
        returnDataTable.Columns.Add(New DataColumn("ID"))
        returnDataTable.Columns.Add(New DataColumn("Type"))
        returnDataTable.Columns.Add(New DataColumn("Details"))
        returnDataTable.Columns.Add(New DataColumn("DR"))
        returnDataTable.Columns.Add(New DataColumn("CR"))

        Dim earliestDataRow As DataRow
        earliestDataRow = returnDataTable.NewRow()
        earliestDataRow.Item("Date") = ""
        earliestDataRow.Item("ID") = ""
        earliestDataRow.Item("Type") = ""
        earliestDataRow.Item("Details") = "Starting Balance"

        ' The opening balance is taken as of the day before argStartDate, so transactions dated on
        ' the start date appear as rows rather than inside this figure.
        startingBalance = l_account.BalanceOn(argStartDate.AddDays(-1), True)
        ' Asset and expense accounts put zero or positive balances in DR. Other types put zero or negative
        ' balances in DR as the absolute value, so a balance of -120 shows as DR 120.00.
        Select Case l_account.Type
            Case AccountType.Asset, AccountType.Expense
                If startingBalance >= 0 Then
                    earliestDataRow.Item("DR") = Utilities.FormatAsLocalCurrency(startingBalance, 2)
                    earliestDataRow.Item("CR") = "-"
                Else
                    earliestDataRow.Item("DR") = "-"
                    earliestDataRow.Item("CR") = Utilities.FormatAsLocalCurrency(Math.Abs(startingBalance), 2)
                End If
            Case Else
                If startingBalance <= 0 Then
                    earliestDataRow.Item("DR") = Utilities.FormatAsLocalCurrency(Math.Abs(startingBalance), 2)
                    earliestDataRow.Item("CR") = "-"
                Else
                    earliestDataRow.Item("DR") = "-"
                    earliestDataRow.Item("CR") = Utilities.FormatAsLocalCurrency(startingBalance, 2)
                End If
        End Select
        returnDataTable.Rows.Add(earliestDataRow)

        ' Collect the transactions for further processing.

        Dim c_transactions As New ArrayList
        Dim l_lineItem As LineItem
        Dim l_transaction As Transaction

        ' A transaction is added once for each line it has on this account, so a transaction with
        ' both a debit and a credit line here is added twice. The ID check in the loop below drops
        ' the repeats.
        For Each l_lineItem In l_account.CreditLines
            l_transaction = CType(GlobalValues.CurrentEntity.TransactionCollection.GetObjectById(l_lineItem.OwnerTransactionID), Transaction)
            c_transactions.Add(l_transaction)
        Next

        For Each l_lineItem In l_account.DebitLines
            l_transaction = CType(GlobalValues.CurrentEntity.TransactionCollection.GetObjectById(l_lineItem.OwnerTransactionID), Transaction)
            c_transactions.Add(l_transaction)
        Next

        ' Sorting by date and then ID puts repeats of the same transaction next to each other and
        ' gives same-date transactions a fixed order.
        c_transactions.Sort(New TransactionByDateComparer)


        ' Loop through the transactions, displaying each involved line item.

        Dim c_transID As New ArrayList
        Dim c_transaction As Transaction
        Dim c_matchingLineItem As LineItem
        Dim c_amount As Decimal
        Dim c_dataRow As DataRow

        For Each c_transaction In c_transactions

            ' The ID is recorded after the first visit whether or not the transaction passed the
            ' filters, so each transaction is considered exactly once.
            If Not c_transID.Contains(c_transaction.ID) Then
                ' Both ends of the range are inclusive. Without reversals, a reversed transaction and
                ' the one its reversal produced are both left out; together they post nothing.
                If c_transaction.DateMarked >= argStartDate AndAlso c_transaction.DateMarked <= argEndDate AndAlso _
                    (argIncludeReversals OrElse Not (c_transaction.Reversed OrElse c_transaction.IsProductOfReversal)) Then
                    ' Every line item of the transaction that posts to this account gets its own
                    ' row. A transaction with two lines on the account therefore yields two rows
                    ' from its single visit.
                    For Each c_matchingLineItem In c_transaction.LineItems.Items
                        If c_matchingLineItem.AccountNumber.Equals(argAccountNumber) Then

                            c_dataRow = returnDataTable.NewRow()

                            c_dataRow.Item("Date") = c_transaction.DateMarked.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
                            c_dataRow.Item("ID") = c_transaction.ID
                            c_dataRow.Item("Type") = c_transaction.Type
                            c_dataRow.Item("Details") = c_transaction.Memo.Trim

                            ' Details keep at most 50 characters of the trimmed memo, so a
                            ' 62-character memo shows only its first 50.
                            If c_transaction.Memo.Trim.Length > 50 Then
                                c_dataRow.Item("Details") = c_transaction.Memo.Trim.Substring(0, 50)
                            End If


                            ' Line amounts are shown as stored. Only the line's own type picks the
                            ' DR or CR column, whereas the balance rows use the account type and
                            ' the sign.
                            c_amount = c_matchingLineItem.Amount
                            If c_matchingLineItem.LineItemType = LineItemType.Debit Then
                                c_dataRow.Item("DR") = Utilities.FormatAsLocalCurrency(c_amount, 2)
                                c_dataRow.Item("CR") = "-"
                            Else
                                c_dataRow.Item("DR") = "-"
                                c_dataRow.Item("CR") = Utilities.FormatAsLocalCurrency(c_amount, 2)
                            End If

                            returnDataTable.Rows.Add(c_dataRow)

                        End If
                    Next

                End If

                c_transID.Add(c_transaction.ID)
            End If

        Next


        Dim latestDataRow As DataRow
        latestDataRow = returnDataTable.NewRow()
        latestDataRow.Item("Date") = ""
        latestDataRow.Item("ID") = ""
        latestDataRow.Item("Type") = ""
        latestDataRow.Item("Details") = "Ending Balance"


        ' The closing balance is taken as of argEndDate itself, matching the inclusive end of the
        ' range. It is placed in DR or CR by the same account-type rule as the starting balance.
        endingBalance = l_account.BalanceOn(argEndDate, True)
        Select Case l_account.Type
            Case AccountType.Asset, AccountType.Expense
                If endingBalance >= 0 Then
                    latestDataRow.Item("DR") = Utilities.FormatAsLocalCurrency(endingBalance, 2)
                    latestDataRow.Item("CR") = "-"
                Else
                    latestDataRow.Item("DR") = "-"
                    latestDataRow.Item("CR") = Utilities.FormatAsLocalCurrency(Math.Abs(endingBalance), 2)
                End If
            Case Else
                If endingBalance <= 0 Then
                    latestDataRow.Item("DR") = Utilities.FormatAsLocalCurrency(Math.Abs(endingBalance), 2)
                    latestDataRow.Item("CR") = "-"
                Else
                    latestDataRow.Item("DR") = "-"
                    latestDataRow.Item("CR") = Utilities.FormatAsLocalCurrency(endingBalance, 2)
                End If
        End Select
        returnDataTable.Rows.Add(latestDataRow)


        Return returnDataTable

    End Function


#Region " TransactionByDateComparer Custom Comparer Class "
    ''' <summary>
    ''' Orders transactions by DateMarked and breaks ties by ID, so transactions on the same date
    ''' sort the same way on every run.
    ''' </summary>
    Private Class TransactionByDateComparer
        Implements System.Collections.IComparer

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer _
        Implements IComparer.Compare

            Dim transX As Transaction
            Dim transY As Transaction

            transX = CType(x, Transaction)
            transY = CType(y, Transaction)

            ' Dates must match exactly, including time of day, before the ID decides the order.
            If Not transX.DateMarked.Equals(transY.DateMarked) Then
                Return transX.DateMarked.CompareTo(transY.DateMarked)
            Else
                Return transX.ID.CompareTo(transY.ID)
            End If

        End Function
    End Class
#End Region

End Class

''' <summary>
''' Wraps the output of LedgerDataTable in the typed LedgerSet.
''' </summary>
Public Class LedgerInfo


    ''' <summary>
    ''' Creates a fresh LedgerDataTable on each call and copies all of its rows into the first table
    ''' of a new LedgerSet, including the starting and ending balance rows. The intermediate
    ''' DataTable is not kept.
    ''' </summary>
    Public Shared Function CreateDataSet(ByVal argAccountNumber As String, ByVal argStartDate As Date, ByVal argEndDate As Date, ByVal argIncludeReversals As Boolean) As LedgerSet

        Dim returnDataSet As New LedgerSet

        Dim l_dataTable As New LedgerDataTable
        Dim l_row As DataRow


        ' Values are copied in the order of LedgerSet's first table (date, type, id, details, DR, CR).
        For Each l_row In l_dataTable.CreateDataTable(argAccountNumber, argStartDate, argEndDate, argIncludeReversals).Rows
            ' Values are placed by position, not by column name, so any change to the column order
            ' of LedgerSet's first table must be matched here.
            returnDataSet.Tables(0).Rows.Add(l_row("Date"), l_row("Type"), l_row("ID"), l_row("Details"), l_row("DR"), l_row("CR"))
        Next

        Return returnDataSet

    End Function

End Class
