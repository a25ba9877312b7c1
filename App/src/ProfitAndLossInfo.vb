' Builds the data for a profit and loss report on one entity, with consolidated columns summed
' over a list of entities and optional comparison-period columns. CreateDataset and
' CreateDatasetCommonSize walk the entity's sorted accounts, add a row per income or expense
' account to the first table of a ProfitAndLoss dataset, then add two total rows and one row of
' profit, tax and tax-deferred figures; the common-size variant turns most figures into
' percentages of income. Tax comes from GetEntityTaxableAmounts and GetConsolidatedTaxableAmounts,
' and the paid, rebate and credit lines come from helpers that each read one referenced account.
' Consolidating code makes each listed entity GlobalValues.CurrentEntity while reading it and then
' sets that shared value back. Entity after-tax profit must be taken before the consolidated tax
' call, which reuses the entity tax variables.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

''' <summary>
''' Has no fields and every method is Shared. Results travel through return values, ByRef arguments
''' and the shared GlobalValues.CurrentEntity, which both report methods leave set to argMakeCurrent
''' when they return.
''' </summary>
Public Class ProfitAndLossInfo

    ''' <summary>
    ''' Returns a ProfitAndLoss dataset whose first table gets the account rows, then Total Income
    ''' and Total Expenses rows, then one row holding profit before tax, the tax lines, tax-deferred
    ''' income and profit after tax. argMakeCurrent supplies the rows and the entity columns, and
    ''' argEntityList is summed per account ID for the consolidated columns. A comparison period
    ''' counts as given only when both comparison dates differ from Nothing; otherwise the past
    ''' columns are left unset. intLevel caps account depth, hideZeros drops rows whose four figures
    ''' are all zero, and argBlnShowTaxes controls the tax-paid, credit, provision and tax-payable
    ''' columns.
    ''' </summary>
    Public Shared Function CreateDataset(ByVal argMakeCurrent As Entity, ByVal argEntityList As ArrayList, ByVal argStartDate As Date, ByVal argEndDate As Date, ByVal argComparisonStartDate As Date, ByVal argComparisonEndDate As Date, ByRef frmProg As FrmReportProgress, ByVal showAccNum As Boolean, ByVal intLevel As Integer, ByVal hideZeros As Boolean, ByVal ArgBlnShowConsolidated As Boolean, ByVal argBlnShowTaxes As Boolean) As ProfitAndLoss
        ' The progress bar runs on a 0 to 100 scale: 2 and 5 while loading, a climb through the
        ' account loop, then 75 for entity tax and 90 for consolidated tax.
        frmProg.UpdateSetMaxValue(100)
        ' Makes the reporting entity current before any balance is read. Each consolidation loop
        ' below switches to other entities and must set this back before the next account of
        ' argMakeCurrent is handled.
        GlobalValues.CurrentEntity = argMakeCurrent
        ' Moves the start back one day, so that each period figure, BalanceOn(end) minus
        ' BalanceOn(start), is measured from the closing balance of the day before the period.
        ' Example: a balance of 5,000 at the end date and 1,200 on the shifted start gives a
        ' movement of 3,800. The shifted date is also what the tax and tax-deferred helpers
        ' receive, and they do not shift it again.
        argStartDate = argStartDate.AddDays(-1)
        ' A Date compared with Nothing is compared with its default, Date.MinValue, so an omitted
        ' comparison start keeps that value. It is not shifted, because AddDays(-1) on
        ' Date.MinValue would throw an ArgumentOutOfRangeException.
        If argComparisonStartDate <> Nothing Then argComparisonStartDate = argComparisonStartDate.AddDays(-1)

        Dim decProfitbeforetaxconsolidatedcurrent As Decimal = 0
        Dim decProfitbeforetaxuntiyCurrent As Decimal = 0
        Dim decProfitaftertaxdeferredcurrent As Decimal = 0
        Dim decProfitaftertaxdeferredpast As Decimal = 0
        Dim decProfitbeforetaxconsolidatedPast As Decimal = 0
        Dim decProfitbeforetaxuntiypast As Decimal = 0
        Dim decprofitafterTaxUntiyCurrent As Decimal = 0
        Dim decprofitafterTaxUntiyPast As Decimal = 0
        Dim decTotalProvisionConsolidatedCurrent As Decimal = 0
        Dim decTotalProvisionConsolidatedPast As Decimal = 0
        Dim decTotalProvisionEntityCurrent As Decimal = 0
        Dim decTotalProvisionEntityPast As Decimal = 0
        Dim decTotalConsolidatedExpensesCurrent As Decimal = 0
        Dim decTotalEntityExpensesCurrent As Decimal = 0
        Dim decTotalConsolidatedExpensePast As Decimal = 0
        Dim decTotalEntityExpensesPast As Decimal = 0
        Dim decTotalConsolidatedIncomeCurrent As Decimal = 0
        Dim decTotalEntityIncomeCurrent As Decimal = 0
        Dim decTotalConsolidatedIncomePast As Decimal = 0
        Dim decTotalEntityIncomePast As Decimal = 0
        ' Filled by GetEntityTaxableAmounts when taxes are shown, then reused as scratch by
        ' GetConsolidatedTaxableAmounts, which leaves the last listed entity's tax in it.
        Dim decTotalEntityTaxCurrent As Decimal = 0
        Dim decTotalEntityTaxPast As Decimal = 0
        Dim decTotalTaxDeferred As Decimal = 0
        Dim decTotalTaxDeferredPast As Decimal = 0

        ' Per-account flags, reset at the top of each loop pass. blnIsSummary stays True when the
        ' account only gets a header row, and blnHasControlOver decides whether the row is added
        ' to the table at all.
        Dim blnIsSummary As Boolean = True
        Dim blnTransactedTransaction As Boolean = False
        Dim blnHasControlOver As Boolean = True
        Dim htEntityCurrentTaxAmounts As New Hashtable
        Dim htEntityPastTaxAmounts As New Hashtable
        Dim htConsolidatedCurrentTaxAmounts As New Hashtable
        Dim htConsolidatedPastTaxAmounts As New Hashtable
        ' These four are ByRef outputs of GetConsolidatedTaxableAmounts, which adds into them
        ' rather than assigning, so they must start at zero; they are zeroed again just before
        ' that call.
        Dim decProfitAfterTaxConsolidatedCurrent As Decimal = 0
        Dim decProfitAfterTaxConsoidatedPast As Decimal = 0
        Dim decTaxDefferedIncome As Decimal = 0
        Dim decConsolidatedTaxDeferred As Decimal = 0
        Dim decConsolidatedTaxDeferredPast As Decimal = 0

        frmProg.UpdateSetMessageValue("Loading accounts for reporting", 2)
        'Create a Dataset
        Dim proftAndloss As New ProfitAndLoss
        ' Sort puts the accounts into the order defined by Account's own comparison, and that
        ' order becomes the row order of the report. ArrayList.Sort needs the elements to
        ' implement IComparable, and it reorders the list that Items returns in place.
        Dim intlistOfAccounts As ArrayList = argMakeCurrent.AccountCollection.Items
        intlistOfAccounts.Sort()

        Dim currentString As String

        ' Per-account figures: the movement of argMakeCurrent's own account and the sum over the
        ' matching accounts of argEntityList, each for the current and the comparison period. They
        ' are cleared or overwritten for each account before use.
        Dim decCurrentbalanceEntityamount As Decimal
        Dim decCurrentbalanceConsoAmount As Decimal
        Dim decPastBalanceEntity As Decimal
        Dim DecPastBalanceConso As Decimal


        ' Running totals for the Total Income and Total Expenses rows and for profit before tax.
        ' Only rows that carry figures add to them, so a header row for a summary account never
        ' counts on top of the rows beneath it.
        Dim decIncomeEntityCurrentTotal As Decimal = 0
        Dim decIncomeConsoCurrentTotal As Decimal = 0
        Dim decExpensesEntityCurrentTotal As Decimal = 0
        Dim decExpensesConsoCurrentTotal As Decimal = 0
        Dim decIncomeEntityPastTotal As Decimal = 0
        Dim decIncomeConsoPastTotal As Decimal = 0
        Dim decExpensesEntityPastTotal As Decimal = 0
        Dim decExpensesConsopastTotal As Decimal = 0
        Dim decTaxableAmount As Decimal = 0
        Dim decTaxableAmountPast As Decimal = 0

        ' Reused for each account row. NewRow gives a row with the table's columns that is not
        ' part of the table until Rows.Add is called.
        Dim incomeExpenseRow As DataRow

        frmProg.UpdateSetMessageValue("Extracting Income and Expense Account Details", 5)
        ' The account loop moves progress across 60 points. Example: 120 accounts add 0.5 each, so
        ' progress goes from 0 up to 60. With no accounts the divisor is taken as 1, since the loop
        ' below then never runs.
        Dim factoredProgMaxValue As Decimal = 60 / Math.Max(intlistOfAccounts.Count, 1)
        ' Grows for every account in the list, including balance-sheet and inactive accounts that
        ' produce no row.
        Dim progBarValue As Decimal = 0

        ' One pass per account. Income and expense accounts that are active and no deeper than
        ' intLevel get a row, and all other accounts are skipped. The two branches run the same
        ' steps, but the expense branch also gathers the percentage-deduction shares.
        For Each acc As Account In intlistOfAccounts
            blnIsSummary = True
            blnHasControlOver = True
            progBarValue += factoredProgMaxValue
            ' Level <= intLevel keeps accounts down to the requested depth. An account deeper than
            ' intLevel gets no row and adds nothing to the totals.
            If acc.Type = AccountType.Income AndAlso acc.Active AndAlso acc.Level <= intLevel Then
                ' Caps the value at the bar maximum of 100 that was set at the start.
                If progBarValue > 100 Then
                    progBarValue = 100
                End If
                currentString = ""
                ' The loop runs Level + 1 times, so a level-0 account is indented three spaces and
                ' a level-2 account nine. The prefix goes in front of the title.
                For levelCount As Integer = 0 To acc.Level
                    currentString &= "   "
                Next
                ' Convert.ToInt32 on a Decimal rounds to the nearest integer and sends halves to
                ' the even number, so 7.5 becomes 8 and 8.5 also becomes 8.
                frmProg.UpdateSetMessageValue("Extracting Account - " & acc.ToString, Convert.ToInt32(progBarValue))

                decCurrentbalanceEntityamount = 0
                decPastBalanceEntity = 0
                decCurrentbalanceConsoAmount = 0
                DecPastBalanceConso = 0

                'Create a new row for the account
                incomeExpenseRow = proftAndloss.Tables(0).NewRow
                'Set the category name
                incomeExpenseRow.Item("Category") = "Income"

                ' With showAccNum False the title is the indent, the number, a colon and the name,
                ' for example indent + 4000 : Sales. With showAccNum True it is the indent and the
                ' name only.
                If showAccNum = False Then
                    incomeExpenseRow.Item("Title") = currentString & acc.Number & " : " & acc.Name
                Else
                    incomeExpenseRow.Item("Title") = currentString & acc.Name
                End If
                ' An account gets figures when it sits exactly at intLevel or is not a summary
                ' account. A summary account above intLevel gets a header row with a title only,
                ' and a summary account at intLevel shows its own balance as a single line.
                If acc.Level = intLevel OrElse Not acc.IsSummary Then
                    blnIsSummary = False
                    ' VB string equality treats Nothing as equal to an empty string, so an account
                    ' whose note numbers are either Nothing or empty shows a dash.
                    If acc.NoteNos = "" Then
                        incomeExpenseRow("Notes") = "-"
                    Else
                        incomeExpenseRow("Notes") = acc.NoteNos
                    End If
                    ' Period movement of the reporting entity's own account. Example:
                    ' BalanceOn(end) of 9,500 and BalanceOn(shifted start) of 2,000 put 7,500 in
                    ' EntityCurrent.
                    decCurrentbalanceEntityamount = acc.BalanceOn(argEndDate) - acc.BalanceOn(argStartDate)
                    ' Without comparison dates both arguments are Date.MinValue, so the same
                    ' balance date is used twice, and the past columns are not written anyway.
                    decPastBalanceEntity = acc.BalanceOn(argComparisonEndDate) - acc.BalanceOn(argComparisonStartDate)

                    decCurrentbalanceConsoAmount = 0
                    DecPastBalanceConso = 0
                    '''''''' Consolidate account balances of various entities
                    For Each cEntity As Entity In argEntityList
                        ' Each listed entity is made current while its matching account is read,
                        ' and argMakeCurrent is made current again after the loop.
                        GlobalValues.CurrentEntity = cEntity

                        ' Accounts are matched across entities by ID, so each entity in
                        ' argEntityList is expected to hold an account with acc.ID. The
                        ' consolidated figure is the sum of those matched accounts, whether or not
                        ' argMakeCurrent is itself in the list.
                        Dim currentAcc As Account = cEntity.AccountCollection.GetObjectById(acc.ID)
                        ' Example: matched accounts moving 7,500, 3,000 and -500 give a
                        ' ConsolidatedCurrent of 10,000.
                        decCurrentbalanceConsoAmount += currentAcc.BalanceOn(argEndDate) - currentAcc.BalanceOn(argStartDate)
                        DecPastBalanceConso += currentAcc.BalanceOn(argComparisonEndDate) - currentAcc.BalanceOn(argComparisonStartDate)
                    Next

                    GlobalValues.CurrentEntity = argMakeCurrent
                    ' With hideZeros set, a detail row is dropped only when all four figures are
                    ' zero, and one non-zero figure keeps it. Example: entity 0, past 0,
                    ' consolidated current 150 and consolidated past 0 keep the row. Figures of a
                    ' dropped row still go into the totals below, which changes nothing because
                    ' they are all zero.
                    If hideZeros = True AndAlso decCurrentbalanceEntityamount = 0 AndAlso decPastBalanceEntity = 0 AndAlso decCurrentbalanceConsoAmount = 0 AndAlso DecPastBalanceConso = 0 Then
                        blnHasControlOver = False
                    End If
                    ' Entity current is written for every detail row. The past and consolidated
                    ' columns depend on the comparison dates and on ArgBlnShowConsolidated.
                    incomeExpenseRow.Item("EntityCurrent") = Utilities.FormatNumberForAccounting(decCurrentbalanceEntityamount)
                    If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
                        incomeExpenseRow.Item("EntityPast") = Utilities.FormatNumberForAccounting(decPastBalanceEntity)
                    End If
                    ' Consolidated figures are computed for every detail row but written only when
                    ' ArgBlnShowConsolidated is set. They still feed the consolidated totals and
                    ' the consolidated profit before tax.
                    If ArgBlnShowConsolidated = True Then
                        incomeExpenseRow.Item("ConsolidatedCurrent") = Utilities.FormatNumberForAccounting(decCurrentbalanceConsoAmount)
                        If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
                            incomeExpenseRow.Item("ConsolidatedPast") = Utilities.FormatNumberForAccounting(DecPastBalanceConso)
                        End If
                    End If

                    '********* Adding current values to the total value of the row
                    decIncomeConsoPastTotal = decIncomeConsoPastTotal + (DecPastBalanceConso)
                    ' Totals are kept for all four columns whichever of them are shown, so the
                    ' total rows can be written for any combination of flags.
                    decIncomeConsoCurrentTotal = decIncomeConsoCurrentTotal + (decCurrentbalanceConsoAmount)
                    decIncomeEntityPastTotal = decIncomeEntityPastTotal + (decPastBalanceEntity)
                    decIncomeEntityCurrentTotal = decIncomeEntityCurrentTotal + (decCurrentbalanceEntityamount)
                End If
                '''''''' Now compute if row has zero balance, and if show non transacted accounts is false -> Do not add row and skip
                If blnIsSummary = True AndAlso hideZeros = True Then
                    ' Only header rows reach this point. With hideZeros set, the summary account's
                    ' own movements are computed just to test whether the header should appear;
                    ' they are not written to the row and do not reach the totals.
                    decCurrentbalanceEntityamount = acc.BalanceOn(argEndDate) - acc.BalanceOn(argStartDate)
                    decPastBalanceEntity = acc.BalanceOn(argComparisonEndDate) - acc.BalanceOn(argComparisonStartDate)

                    decCurrentbalanceConsoAmount = 0
                    DecPastBalanceConso = 0

                    '''''''' Consolidate account balances of various entities
                    For Each cEntity As Entity In argEntityList
                        GlobalValues.CurrentEntity = cEntity

                        Dim currentAcc As Account = cEntity.AccountCollection.GetObjectById(acc.ID)
                        decCurrentbalanceConsoAmount += currentAcc.BalanceOn(argEndDate) - currentAcc.BalanceOn(argStartDate)
                        DecPastBalanceConso += currentAcc.BalanceOn(argComparisonEndDate) - currentAcc.BalanceOn(argComparisonStartDate)
                    Next

                    GlobalValues.CurrentEntity = argMakeCurrent
                    ' A header whose own entity and consolidated movements are all zero is
                    ' dropped. Without hideZeros this block is skipped and every header row stays.
                    If decCurrentbalanceEntityamount = 0 AndAlso decPastBalanceEntity = 0 AndAlso decCurrentbalanceConsoAmount = 0 AndAlso DecPastBalanceConso = 0 Then
                        blnHasControlOver = False
                    End If
                End If
                ' A row that is not added here is discarded, because NewRow does not attach it to
                ' the table.
                If blnHasControlOver = True Then
                    proftAndloss.Tables(0).Rows.Add(incomeExpenseRow)
                End If
            ElseIf acc.Type = AccountType.Expense AndAlso acc.Active AndAlso acc.Level <= intLevel Then
                incomeExpenseRow = proftAndloss.Tables(0).NewRow
                'Set the category name
                incomeExpenseRow.Item("Category") = "Expense"
                If progBarValue > 100 Then
                    progBarValue = 100
                End If
                currentString = ""
                For levelCount As Integer = 0 To acc.Level
                    currentString &= "   "
                Next
                frmProg.UpdateSetMessageValue("Extracting Account - " & acc.ToString, Convert.ToInt32(progBarValue))

                If showAccNum = False Then
                    incomeExpenseRow.Item("Title") = currentString & acc.Number & " : " & acc.Name
                Else
                    incomeExpenseRow.Item("Title") = currentString & acc.Name
                End If
                If acc.Level = intLevel OrElse Not acc.IsSummary Then
                    blnIsSummary = False
                    If acc.NoteNos = "" Then
                        incomeExpenseRow("Notes") = "-"
                    Else
                        incomeExpenseRow("Notes") = acc.NoteNos
                    End If
                    ' The row shows the full movement. The deductible share below affects only the
                    ' separate percentage totals.
                    decCurrentbalanceEntityamount = acc.BalanceOn(argEndDate) - acc.BalanceOn(argStartDate)
                    decPastBalanceEntity = acc.BalanceOn(argComparisonEndDate) - acc.BalanceOn(argComparisonStartDate)
                    ' PercentageDeduction is a percentage of the movement: a movement of 2,000 at
                    ' 50 adds 1,000 to the entity's deductible total. An account at 0 adds
                    ' nothing, and the past period uses the same percentage.
                    If Not acc.PercentageDeduction = 0 Then
                        decTotalEntityExpensesCurrent += (decCurrentbalanceEntityamount * (acc.PercentageDeduction / 100))
                        decTotalEntityExpensesPast += (decPastBalanceEntity * (acc.PercentageDeduction / 100))
                    End If

                    decCurrentbalanceConsoAmount = 0
                    DecPastBalanceConso = 0
                    '''''''' Consolidate account balances of various entities
                    For Each cEntity As Entity In argEntityList
                        ' Makes each listed entity current. The next lookup goes through
                        ' GlobalValues.CurrentEntity, which at that moment is cEntity, so it finds
                        ' the same account that a direct cEntity lookup would.
                        GlobalValues.CurrentEntity = cEntity
                        Dim currentAcc As Account = Nothing
                        currentAcc = GlobalValues.CurrentEntity.AccountCollection.GetObjectById(acc.ID)
                        decCurrentbalanceConsoAmount += currentAcc.BalanceOn(argEndDate) - currentAcc.BalanceOn(argStartDate)
                        DecPastBalanceConso += currentAcc.BalanceOn(argComparisonEndDate) - currentAcc.BalanceOn(argComparisonStartDate)
                        ' The consolidated deductible share uses each entity's own
                        ' PercentageDeduction for its matched account, so entities can deduct
                        ' different shares of the same account. Example: 1,000 at 100 plus 3,000
                        ' at 50 adds 2,500.
                        If Not currentAcc.PercentageDeduction = 0 Then
                            decTotalConsolidatedExpensesCurrent += ((currentAcc.BalanceOn(argEndDate) - currentAcc.BalanceOn(argStartDate)) * (currentAcc.PercentageDeduction / 100))
                            decTotalConsolidatedExpensePast += ((currentAcc.BalanceOn(argComparisonEndDate) - currentAcc.BalanceOn(argComparisonStartDate)) * (currentAcc.PercentageDeduction / 100))
                        End If
                    Next

                    GlobalValues.CurrentEntity = argMakeCurrent
                    ' Same rule as for income detail rows: the row is hidden only when all four
                    ' figures are zero.
                    If hideZeros = True AndAlso decCurrentbalanceEntityamount = 0 AndAlso decPastBalanceEntity = 0 AndAlso decCurrentbalanceConsoAmount = 0 AndAlso DecPastBalanceConso = 0 Then
                        blnHasControlOver = False
                    End If

                    incomeExpenseRow.Item("EntityCurrent") = Utilities.FormatNumberForAccounting(decCurrentbalanceEntityamount)
                    If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
                        incomeExpenseRow.Item("EntityPast") = Utilities.FormatNumberForAccounting(decPastBalanceEntity)
                    End If
                    If ArgBlnShowConsolidated = True Then
                        incomeExpenseRow.Item("ConsolidatedCurrent") = Utilities.FormatNumberForAccounting(decCurrentbalanceConsoAmount)
                        If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
                            incomeExpenseRow.Item("ConsolidatedPast") = Utilities.FormatNumberForAccounting(DecPastBalanceConso)
                        End If
                    End If

                    '********* Adding current values to the total value of the row
                    decExpensesConsopastTotal = decExpensesConsopastTotal + (DecPastBalanceConso)
                    ' Expense totals use the full movement, not the deductible share, so Total
                    ' Expenses and profit before tax do not depend on PercentageDeduction.
                    decExpensesConsoCurrentTotal = decExpensesConsoCurrentTotal + (decCurrentbalanceConsoAmount)
                    decExpensesEntityPastTotal = decExpensesEntityPastTotal + (decPastBalanceEntity)
                    decExpensesEntityCurrentTotal = decExpensesEntityCurrentTotal + (decCurrentbalanceEntityamount)
                End If

                ' Same header test as for income: with hideZeros set, a summary expense account
                ' whose own movements are all zero gets no header.
                If blnIsSummary = True AndAlso hideZeros = True Then
                    decCurrentbalanceEntityamount = acc.BalanceOn(argEndDate) - acc.BalanceOn(argStartDate)
                    decPastBalanceEntity = acc.BalanceOn(argComparisonEndDate) - acc.BalanceOn(argComparisonStartDate)

                    decCurrentbalanceConsoAmount = 0
                    DecPastBalanceConso = 0
                    '''''''' Consolidate account balances of various entities
                    For Each cEntity As Entity In argEntityList
                        GlobalValues.CurrentEntity = cEntity
                        Dim currentAcc As Account = cEntity.AccountCollection.GetObjectById(acc.ID)
                        decCurrentbalanceConsoAmount += currentAcc.BalanceOn(argEndDate) - currentAcc.BalanceOn(argStartDate)
                        DecPastBalanceConso += currentAcc.BalanceOn(argComparisonEndDate) - currentAcc.BalanceOn(argComparisonStartDate)
                    Next

                    GlobalValues.CurrentEntity = argMakeCurrent
                    If decCurrentbalanceEntityamount = 0 AndAlso decPastBalanceEntity = 0 AndAlso decCurrentbalanceConsoAmount = 0 AndAlso DecPastBalanceConso = 0 Then
                        blnHasControlOver = False
                    End If
                End If
                If blnHasControlOver = True Then
                    proftAndloss.Tables(0).Rows.Add(incomeExpenseRow)
                End If

            End If

        Next
        ' The total rows carry the same Category as the detail rows. They fill TotalTitle and the
        ' Total columns instead of Title and the per-account columns.
        Dim newRow As DataRow
        newRow = proftAndloss.Tables(0).NewRow
        newRow.Item("Category") = "Income"
        newRow.Item("TotalTitle") = "Total Income"
        If ArgBlnShowConsolidated = True Then
            newRow.Item("TotalConsolidatedCurrent") = Utilities.FormatNumberForAccounting(decIncomeConsoCurrentTotal)
            If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
                newRow.Item("TotalConsolidatedPast") = Utilities.FormatNumberForAccounting(decIncomeConsoPastTotal)
            End If
        End If
        ' Entity total income is written in every case, while the comparison and consolidated
        ' totals follow the same flags as the detail rows.
        newRow.Item("TotalEntityCurrent") = Utilities.FormatNumberForAccounting(decIncomeEntityCurrentTotal)

        If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
            newRow.Item("TotalEntityPast") = Utilities.FormatNumberForAccounting(decIncomeEntityPastTotal)
        End If
        proftAndloss.Tables(0).Rows.Add(newRow)

        ' Reuses newRow for the expense total. The income total row has already been added, so
        ' reassigning the variable leaves that row in the table.
        newRow = proftAndloss.Tables(0).NewRow
        newRow.Item("Category") = "Expense"
        newRow.Item("TotalTitle") = "Total Expenses"
        If ArgBlnShowConsolidated = True Then
            newRow.Item("TotalConsolidatedCurrent") = Utilities.FormatNumberForAccounting(decExpensesConsoCurrentTotal)
            If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
                newRow.Item("TotalConsolidatedPast") = Utilities.FormatNumberForAccounting(decExpensesConsopastTotal)
            End If
        End If

        newRow.Item("TotalEntityCurrent") = Utilities.FormatNumberForAccounting(decExpensesEntityCurrentTotal)
        If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
            newRow.Item("TotalEntityPast") = Utilities.FormatNumberForAccounting(decExpensesEntityPastTotal)
        End If
        proftAndloss.Tables(0).Rows.Add(newRow)

        ' This single row receives every figure from here to the end of the method. It is added to
        ' the table only at the very end, once profit after tax is known.
        newRow = proftAndloss.Tables(0).NewRow
        newRow.Item("ProfitBeforeTaxTitle") = "Profit Before Tax Expense"

        ' Profit before tax is the income total minus the expense total, worked out for each of
        ' the four columns. Example: income of 80,000 and expenses of 30,000 give 50,000.
        decProfitbeforetaxconsolidatedcurrent = decIncomeConsoCurrentTotal - decExpensesConsoCurrentTotal
        decProfitbeforetaxconsolidatedPast = decIncomeConsoPastTotal - decExpensesConsopastTotal

        decProfitbeforetaxuntiyCurrent = decIncomeEntityCurrentTotal - decExpensesEntityCurrentTotal
        decProfitbeforetaxuntiypast = decIncomeEntityPastTotal - decExpensesEntityPastTotal

        If ArgBlnShowConsolidated = True Then
            newRow.Item("ProfitBeforeTaxConsolidatedCurrent") = Utilities.FormatNumberForAccounting(decProfitbeforetaxconsolidatedcurrent)
            If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
                newRow.Item("ProfitBeforeTaxConsolidatedPast") = Utilities.FormatNumberForAccounting(decProfitbeforetaxconsolidatedPast)
            End If
        End If

        newRow.Item("ProfitBeforeTaxEntityCurrent") = Utilities.FormatNumberForAccounting(decProfitbeforetaxuntiyCurrent)
        If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
            newRow.Item("ProfitBeforeTaxEntityPast") = Utilities.FormatNumberForAccounting(decProfitbeforetaxuntiypast)
        End If


        ' Progress jumps to 75 here, wherever the account loop left it.
        frmProg.UpdateSetMessageValue("Calculating Taxes for " & argMakeCurrent.Name, 75)
        'Calculate tax amount for the entity using the tax schedule and hash it
        decCurrentbalanceConsoAmount = 0
        DecPastBalanceConso = 0
        decCurrentbalanceEntityamount = 0
        decPastBalanceEntity = 0
        decTaxableAmount = 0

        ' Tax paid, rebates, credits, provision and tax payable are filled only when
        ' argBlnShowTaxes is set. The entity tax itself is also computed only inside this block,
        ' so with taxes off the entity tax totals stay zero.
        If argBlnShowTaxes = True Then
            ' Adds the entity's tax for both periods into decTotalEntityTaxCurrent and
            ' decTotalEntityTaxPast, which are still zero at this point. It receives the already
            ' shifted start dates, which match the movements used for the rows.
            GetEntityTaxableAmounts(argMakeCurrent, argStartDate, argEndDate, argComparisonStartDate, argComparisonEndDate, decTotalEntityTaxCurrent, decTotalEntityTaxPast)

            Dim decTaxAccountcurrentAmount As Decimal = 0
            Dim decTaxAccountPastamount As Decimal = 0
            Dim strTaxpaidortaxrebate As String = String.Empty
            ' Prefix for each deduction title. The leading spaces indent it under the provision
            ' line.
            Dim lessString As String = "         Less: "
            ' Each entity helper zeroes its two ByRef amounts, fills them when the entity has the
            ' referenced account, and returns number : name for the title. When the reference is
            ' absent it returns Nothing, the amounts stay 0, and the title is just the Less:
            ' prefix, because concatenating Nothing adds nothing.
            strTaxpaidortaxrebate = GetEntityTaxPaid(decTaxAccountcurrentAmount, decTaxAccountPastamount, argMakeCurrent, argEndDate, argComparisonEndDate)
            ' The current amount is written even when it is 0, so the tax-payable sum below finds
            ' a value in every entity current column it reads.
            newRow.Item("TaxPaidEntityCurrent") = Utilities.FormatNumberForAccounting(decTaxAccountcurrentAmount)
            newRow.Item("TaxPaidTitle") = lessString & strTaxpaidortaxrebate
            If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
                newRow.Item("TaxPaidEntityPast") = Utilities.FormatNumberForAccounting(decTaxAccountPastamount)
            End If
            ' Resets before each helper call. The helpers also zero these amounts on entry.
            decTaxAccountcurrentAmount = 0
            decTaxAccountPastamount = 0
            strTaxpaidortaxrebate = String.Empty
            ' Rebates come from the account referenced as TAX-REBATES.
            strTaxpaidortaxrebate = GetEntityTaxRebate(decTaxAccountcurrentAmount, decTaxAccountPastamount, argMakeCurrent, argEndDate, argComparisonEndDate)
            newRow.Item("TaxRebatesEntityCurrent") = Utilities.FormatNumberForAccounting(decTaxAccountcurrentAmount)
            newRow.Item("TaxRebateTitle") = lessString & strTaxpaidortaxrebate
            If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
                newRow.Item("TaxRebatesEntityPast") = Utilities.FormatNumberForAccounting(decTaxAccountPastamount)
            End If

            decTaxAccountcurrentAmount = 0
            decTaxAccountPastamount = 0
            strTaxpaidortaxrebate = String.Empty
            ' The foreign tax credit line reads the account referenced as FORTAXCRED-CO.
            strTaxpaidortaxrebate = GetEntityForeignTaxCredit(decTaxAccountcurrentAmount, decTaxAccountPastamount, argMakeCurrent, argEndDate, argComparisonEndDate)
            newRow.Item("ForeignTaxCreditEntityCurrent") = Utilities.FormatNumberForAccounting(decTaxAccountcurrentAmount)
            newRow.Item("ForeignTaxCreditTitle") = lessString & strTaxpaidortaxrebate
            If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
                newRow.Item("ForeignTaxCreditEntityPast") = Utilities.FormatNumberForAccounting(decTaxAccountPastamount)
            End If

            decTaxAccountcurrentAmount = 0
            decTaxAccountPastamount = 0
            strTaxpaidortaxrebate = String.Empty
            ' The imputation credit line reads the account referenced as IMPCRED.
            strTaxpaidortaxrebate = GetEntityImputationTaxCredit(decTaxAccountcurrentAmount, decTaxAccountPastamount, argMakeCurrent, argEndDate, argComparisonEndDate)
            newRow.Item("ImputationTaxCreditEntityCurrent") = Utilities.FormatNumberForAccounting(decTaxAccountcurrentAmount)
            newRow.Item("ImputationTaxCreditTitle") = lessString & strTaxpaidortaxrebate
            If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
                newRow.Item("ImputationTaxCreditEntityPast") = Utilities.FormatNumberForAccounting(decTaxAccountPastamount)
            End If

            decTaxAccountcurrentAmount = 0
            decTaxAccountPastamount = 0
            strTaxpaidortaxrebate = String.Empty
            ' The foreign tax rebate line reads the account referenced as FORTAXCRED, which is a
            ' different key from the one used for the foreign tax credit line above.
            strTaxpaidortaxrebate = GetEntityForTaxRebate(decTaxAccountcurrentAmount, decTaxAccountPastamount, argMakeCurrent, argEndDate, argComparisonEndDate)
            newRow.Item("ForeignTaxRebateEntityCurrent") = Utilities.FormatNumberForAccounting(decTaxAccountcurrentAmount)
            ' Columns are looked up by name string, so each name written here has to match a
            ' column of the ProfitAndLoss table exactly.
            newRow.Item("ForeignTaxRabateTitle") = lessString & strTaxpaidortaxrebate
            If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
                newRow.Item("ForeignTaxRebateEntityPast") = Utilities.FormatNumberForAccounting(decTaxAccountPastamount)
            End If

            decTaxAccountcurrentAmount = 0
            decTaxAccountPastamount = 0
            strTaxpaidortaxrebate = String.Empty
            ' The last deduction reads the account referenced as OTHERTAXREBATE.
            strTaxpaidortaxrebate = GetEntityOtherTaxRebate(decTaxAccountcurrentAmount, decTaxAccountPastamount, argMakeCurrent, argEndDate, argComparisonEndDate)
            newRow.Item("OtherTaxRebateEntityCurrent") = Utilities.FormatNumberForAccounting(decTaxAccountcurrentAmount)
            newRow.Item("OtherTaxRebateTitle") = lessString & strTaxpaidortaxrebate
            If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
                newRow.Item("OtherTaxRebateEntityPast") = Utilities.FormatNumberForAccounting(decTaxAccountPastamount)
            End If

            ' The consolidated deductions mirror the six entity lines, and each one sums the same
            ' referenced account across argEntityList. They set no titles, since the entity lines
            ' already supply them.
            If ArgBlnShowConsolidated = True Then
                decTaxAccountcurrentAmount = 0
                decTaxAccountPastamount = 0
                ' GetConsolidatedTaxPaid sums the raw balances across entities and negates the
                ' total once, which gives the same figure as negating each entity's balance.
                GetConsolidatedTaxPaid(decTaxAccountcurrentAmount, decTaxAccountPastamount, argEntityList, argEndDate, argComparisonEndDate)
                newRow.Item("TaxPaidConsolidatedCurrent") = Utilities.FormatNumberForAccounting(decTaxAccountcurrentAmount)
                If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
                    newRow.Item("TaxPaidConsolidatedPast") = Utilities.FormatNumberForAccounting(decTaxAccountPastamount)
                End If

                decTaxAccountcurrentAmount = 0
                decTaxAccountPastamount = 0
                GetConsolidatedTaxRebate(decTaxAccountcurrentAmount, decTaxAccountPastamount, argEntityList, argEndDate, argComparisonEndDate)
                newRow.Item("TaxRebatesConsolidatedCurrent") = Utilities.FormatNumberForAccounting(decTaxAccountcurrentAmount)
                If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
                    newRow.Item("TaxRebatesConsolidatedPast") = Utilities.FormatNumberForAccounting(decTaxAccountPastamount)
                End If

                decTaxAccountcurrentAmount = 0
                decTaxAccountPastamount = 0
                GetConsolidatedForeignTaxCredit(decTaxAccountcurrentAmount, decTaxAccountPastamount, argEntityList, argEndDate, argComparisonEndDate)
                newRow.Item("ForeignTaxCreditConsolidatedCurrent") = Utilities.FormatNumberForAccounting(decTaxAccountcurrentAmount)
                If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
                    newRow.Item("ForeignTaxCreditConsolidatedPast") = Utilities.FormatNumberForAccounting(decTaxAccountPastamount)
                End If

                decTaxAccountcurrentAmount = 0
                decTaxAccountPastamount = 0
                GetConsolidatedImputationTaxCredit(decTaxAccountcurrentAmount, decTaxAccountPastamount, argEntityList, argEndDate, argComparisonEndDate)
                newRow.Item("ImputationTaxCreditConsolidatedCurrent") = Utilities.FormatNumberForAccounting(decTaxAccountcurrentAmount)
                If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
                    newRow.Item("ImputationTaxCreditConsolidatedPast") = Utilities.FormatNumberForAccounting(decTaxAccountPastamount)
                End If

                decTaxAccountcurrentAmount = 0
                decTaxAccountPastamount = 0
                GetConsolidatedForTaxRebate(decTaxAccountcurrentAmount, decTaxAccountPastamount, argEntityList, argEndDate, argComparisonEndDate)
                newRow.Item("ForeignTaxRebateConsolidatedCurrent") = Utilities.FormatNumberForAccounting(decTaxAccountcurrentAmount)
                If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
                    newRow.Item("ForeignTaxRebateConsolidatedPast") = Utilities.FormatNumberForAccounting(decTaxAccountPastamount)
                End If

                decTaxAccountcurrentAmount = 0
                decTaxAccountPastamount = 0

                GetConsolidatedOtherTaxRebate(decTaxAccountcurrentAmount, decTaxAccountPastamount, argEntityList, argEndDate, argComparisonEndDate)
                newRow.Item("OtherTaxRebateConsolidatedCurrent") = Utilities.FormatNumberForAccounting(decTaxAccountcurrentAmount)
                If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
                    newRow.Item("OtherTaxRebateConsolidatedPast") = Utilities.FormatNumberForAccounting(decTaxAccountPastamount)
                End If
            End If
        End If

        ' Entity after-tax profit is taken here, before GetConsolidatedTaxableAmounts runs. That
        ' call reuses decTotalEntityTaxCurrent and decTotalEntityTaxPast as scratch and leaves the
        ' last listed entity's tax in them, so these two lines must stay ahead of it.
        decprofitafterTaxUntiyCurrent = decProfitbeforetaxuntiyCurrent - decTotalEntityTaxCurrent
        decprofitafterTaxUntiyPast = decProfitbeforetaxuntiypast - decTotalEntityTaxPast

        '--------------Tax Deferred Income-----------------------
        Dim dateArr As ArrayList
        Dim compLine As ComponentLine

        decTaxDefferedIncome = 0
        decTotalTaxDeferredPast = 0

        ' Tax-deferred income for the period is the sum of Amount over the component lines that
        ' the utility returns for the shifted start and the end date. The utility takes only the
        ' two dates.
        dateArr = Utilities.GetComponentLinesBetweenDatesWithTaxDeferredIncome(argStartDate, argEndDate)
        For Each compLine In dateArr
            decTaxDefferedIncome += compLine.Amount
        Next

        ' Runs even without comparison dates, in which case both arguments are Date.MinValue. The
        ' past value is written only when both comparison dates are given.
        dateArr = Utilities.GetComponentLinesBetweenDatesWithTaxDeferredIncome(argComparisonStartDate, argComparisonEndDate)
        For Each compLine In dateArr
            decTotalTaxDeferredPast += compLine.Amount
        Next
        '-------------------------------------------------------------
        'Consolidated Tax Fields
        decProfitAfterTaxConsolidatedCurrent = 0
        decProfitAfterTaxConsoidatedPast = 0

        decConsolidatedTaxDeferred = 0
        decConsolidatedTaxDeferredPast = 0

        ' Only the progress message depends on ArgBlnShowConsolidated; the consolidated tax call
        ' below runs in every case.
        If ArgBlnShowConsolidated = True Then
            frmProg.UpdateSetMessageValue("Calculating Taxes for consolidated accounts ", 90)
        End If

        ' Provision totals, which GetConsolidatedTaxableAmounts fills with the sum of each listed
        ' entity's tax.
        Dim decTotalConsCurrProvision As Decimal = 0
        Dim decTotalConsPastProvision As Decimal = 0
        ' Passes the entity tax variables and six consolidated variables ByRef. Of its outputs,
        ' this method uses the provision totals and decConsolidatedTaxDeferred and
        ' decConsolidatedTaxDeferredPast for the consolidated tax-deferred cells.
        GetConsolidatedTaxableAmounts(argMakeCurrent, argEntityList, argStartDate, argEndDate, argComparisonStartDate, argComparisonEndDate, decTotalEntityTaxCurrent, decTotalEntityTaxPast, decProfitAfterTaxConsolidatedCurrent, decProfitAfterTaxConsoidatedPast, decConsolidatedTaxDeferred, decConsolidatedTaxDeferredPast, decTotalConsCurrProvision, decTotalConsPastProvision)

        If argBlnShowTaxes = True Then
            ' Leading spaces indent the provision line under the profit before tax line.
            newRow.Item("ProvisionForTaxTitle") = "     Provision for Tax"
            ' The provision equals before-tax profit minus after-tax profit, which is the entity
            ' tax from GetEntityTaxableAmounts. Example: 50,000 before tax and 38,000 after tax
            ' give 12,000.
            newRow.Item("ProvisionForTaxEntityCurrent") = Utilities.FormatNumberForAccounting(decProfitbeforetaxuntiyCurrent - decprofitafterTaxUntiyCurrent)
            If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
                newRow.Item("ProvisionForTaxEntityPast") = Utilities.FormatNumberForAccounting(decProfitbeforetaxuntiypast - decprofitafterTaxUntiyPast)
            End If
            If ArgBlnShowConsolidated = True Then
                ' The consolidated provision is the sum of each entity's tax from
                ' GetConsolidatedTaxableAmounts, which covers every active non-summary account of
                ' each entity and works out each entity's tax from its own schedules.
                newRow.Item("ProvisionForTaxConsolidatedCurrent") = Utilities.FormatNumberForAccounting(decTotalConsCurrProvision)
                If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
                    newRow.Item("ProvisionForTaxConsolidatedPast") = Utilities.FormatNumberForAccounting(decTotalConsPastProvision)
                End If
            End If
            Dim decTotalTaxPayableEntityCurrent As Decimal = 0
            Dim decTotalTaxPayableEntityPast As Decimal = 0

            ' Tax payable is the provision less the six deductions, each read back from a cell
            ' just written, so every figure here passes through FormatNumberForAccounting and then
            ' CDec. Example: a provision of 12,000, tax paid of 3,000, rebates of 500 and no other
            ' deductions leave 8,500.
            decTotalTaxPayableEntityCurrent = CDec(newRow.Item("ProvisionForTaxEntityCurrent")) - CDec(newRow.Item("TaxPaidEntityCurrent")) - CDec(newRow.Item("TaxRebatesEntityCurrent")) _
                                                - CDec(newRow.Item("ForeignTaxCreditEntityCurrent")) - CDec(newRow.Item("ImputationTaxCreditEntityCurrent")) - CDec(newRow.Item("ForeignTaxRebateEntityCurrent")) _
                                                - CDec(newRow.Item("OtherTaxRebateEntityCurrent"))

            newRow.Item("TotalTaxPayableEntityCurrent") = Utilities.FormatNumberForAccounting(decTotalTaxPayableEntityCurrent)

            If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
                ' The past figure uses the past cells, which exist only under the same
                ' comparison-date test that guards this block.
                decTotalTaxPayableEntityPast = CDec(newRow.Item("ProvisionForTaxEntityPast")) - CDec(newRow.Item("TaxPaidEntityPast")) - CDec(newRow.Item("TaxRebatesEntityPast")) _
                                                - CDec(newRow.Item("ForeignTaxCreditEntityPast")) - CDec(newRow.Item("ImputationTaxCreditEntityPast")) - CDec(newRow.Item("ForeignTaxRebateEntityPast")) _
                                                - CDec(newRow.Item("OtherTaxRebateEntityPast"))

                newRow.Item("TotalTaxPayableEntityPast") = Utilities.FormatNumberForAccounting(decTotalTaxPayableEntityPast)
            End If

            newRow.Item("TotaltaxPayableTitle") = "Less: Total Tax Payable "
            ' The consolidated payable reads consolidated cells, which are written only when
            ' ArgBlnShowConsolidated is set, the same condition as here.
            If ArgBlnShowConsolidated = True Then
                Dim decTotalTaxPayableConsolidatedCurrent As Decimal = 0
                Dim decTotalTaxPayableConsolidatedPast As Decimal = 0
                decTotalTaxPayableConsolidatedCurrent = CDec(newRow.Item("ProvisionForTaxConsolidatedCurrent")) - CDec(newRow.Item("TaxPaidConsolidatedCurrent")) - CDec(newRow.Item("TaxRebatesConsolidatedCurrent")) _
                                                - CDec(newRow.Item("ForeignTaxCreditConsolidatedCurrent")) - CDec(newRow.Item("ImputationTaxCreditConsolidatedCurrent")) - CDec(newRow.Item("ForeignTaxRebateConsolidatedCurrent")) _
                                                - CDec(newRow.Item("OtherTaxRebateConsolidatedCurrent"))

                newRow.Item("TotalTaxPayableConsolidatedCurrent") = Utilities.FormatNumberForAccounting(decTotalTaxPayableConsolidatedCurrent)
                If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
                    decTotalTaxPayableConsolidatedPast = CDec(newRow.Item("ProvisionForTaxConsolidatedPast")) - CDec(newRow.Item("TaxPaidConsolidatedPast")) - CDec(newRow.Item("TaxRebatesConsolidatedPast")) _
                                                    - CDec(newRow.Item("ForeignTaxCreditConsolidatedPast")) - CDec(newRow.Item("ImputationTaxCreditConsolidatedPast")) - CDec(newRow.Item("ForeignTaxRebateConsolidatedPast")) _
                                                    - CDec(newRow.Item("OtherTaxRebateConsolidatedPast"))

                    newRow.Item("TotalTaxPayableConsolidatedPast") = Utilities.FormatNumberForAccounting(decTotalTaxPayableConsolidatedPast)
                End If
            End If


        End If

        ' Tax-deferred income is written whether or not taxes are shown, and it is added into
        ' profit after tax below in either case.
        newRow.Item("TaxDeferredTitle") = "Tax Deferred Income"
        newRow.Item("TaxDeferredEntityCurrent") = Utilities.FormatNumberForAccounting(decTaxDefferedIncome)
        If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
            newRow.Item("TaxDeferredEntityPast") = Utilities.FormatNumberForAccounting(decTotalTaxDeferredPast)
        End If
        If ArgBlnShowConsolidated = True Then
            newRow.Item("TaxDeferredConsolidatedCurrent") = Utilities.FormatNumberForAccounting(decConsolidatedTaxDeferred)
            If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
                newRow.Item("TaxDeferredConsolidatedPast") = Utilities.FormatNumberForAccounting(decConsolidatedTaxDeferredPast)
            End If
        End If


        newRow.Item("ProfitAfterTaxTitle") = "Profit After Tax Expense"
        ' When the tax block did not run, the tax payable cell is unset and IsNumeric returns
        ' False, so no provision is subtracted. When it did run, the provision cell was written in
        ' the same block.
        If IsNumeric(newRow.Item("TotalTaxPayableEntityCurrent")) Then
            ' Profit after tax = profit before tax + tax-deferred income − provision for tax.
            ' Tax paid and credits only settle the provision, so they do not change the expense.
            ' Example: 50,000 + 2,000 − 12,000 = 40,000.
            newRow.Item("ProfitAfterTaxEntityCurrent") = Utilities.FormatNumberForAccounting((decProfitbeforetaxuntiyCurrent + decTaxDefferedIncome) - CDec(newRow.Item("ProvisionForTaxEntityCurrent")))
        Else
            ' With taxes hidden there is no provision, so profit after tax is profit before tax
            ' plus tax-deferred income. Example: 50,000 + 2,000 = 52,000.
            newRow.Item("ProfitAfterTaxEntityCurrent") = Utilities.FormatNumberForAccounting(decProfitbeforetaxuntiyCurrent + decTaxDefferedIncome)
        End If
        If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
            ' Past entity profit after tax follows the same rule, using the past provision and the
            ' past tax-deferred amount.
            If IsNumeric(newRow.Item("TotalTaxPayableEntityPast")) Then
                newRow.Item("ProfitAfterTaxEntityPast") = Utilities.FormatNumberForAccounting((decProfitbeforetaxuntiypast + decTotalTaxDeferredPast) - CDec(newRow.Item("ProvisionForTaxEntityPast")))
            Else
                newRow.Item("ProfitAfterTaxEntityPast") = Utilities.FormatNumberForAccounting(decProfitbeforetaxuntiypast + decTotalTaxDeferredPast)
            End If
        End If

        If ArgBlnShowConsolidated = True Then
            ' Consolidated profit after tax is built here from consolidated profit before tax,
            ' consolidated tax-deferred income and the consolidated provision cell, not from the
            ' after-tax sum that GetConsolidatedTaxableAmounts returned.
            If IsNumeric(newRow.Item("TotalTaxPayableConsolidatedCurrent")) Then
                newRow.Item("ProfitAfterTaxConsolidatedCurrent") = Utilities.FormatNumberForAccounting((decProfitbeforetaxconsolidatedcurrent + decConsolidatedTaxDeferred) - CDec(newRow.Item("ProvisionForTaxConsolidatedCurrent")))
            Else
                newRow.Item("ProfitAfterTaxConsolidatedCurrent") = Utilities.FormatNumberForAccounting(decProfitbeforetaxconsolidatedcurrent + decConsolidatedTaxDeferred)
            End If
            If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
                ' The past consolidated branch tests the current tax payable cell. Inside this
                ' comparison-date block both cells are written together, so the test gives the
                ' same answer the past cell would.
                If IsNumeric(newRow.Item("TotalTaxPayableConsolidatedCurrent")) Then
                    newRow.Item("ProfitAfterTaxConsolidatedPast") = Utilities.FormatNumberForAccounting((decProfitbeforetaxconsolidatedPast + decConsolidatedTaxDeferredPast) - CDec(newRow.Item("ProvisionForTaxConsolidatedPast")))
                Else
                    newRow.Item("ProfitAfterTaxConsolidatedPast") = Utilities.FormatNumberForAccounting(decProfitbeforetaxconsolidatedPast + decConsolidatedTaxDeferredPast)
                End If
            End If
        End If

        ' The summary row joins the table last, after both total rows.
        proftAndloss.Tables(0).Rows.Add(newRow)
        ' Leaves the reporting entity current for the caller.
        GlobalValues.CurrentEntity = argMakeCurrent
        Return proftAndloss
    End Function

    ''' <summary>
    ''' Other tax rebate for one entity. Reads the account whose identifier is stored under
    ''' OTHERTAXREBATE in AccountReferences and returns its negated balance at each end date through
    ''' the ByRef arguments, plus number : name for the title. The figure is the balance to date,
    ''' not a movement over the period, so no start date is needed. Example: a balance of -400 gives
    ''' 400.
    ''' </summary>
    Public Shared Function GetEntityOtherTaxRebate(ByRef argDecOtherTaxRebateEntityCurrent As Decimal, ByRef argDecOtherTaxRebateEntityPast As Decimal, ByVal argEntity As Entity, ByVal ArgReportEndDate As Date, ByVal argComparisonEndDate As Date) As String
        argDecOtherTaxRebateEntityCurrent = 0.0
        argDecOtherTaxRebateEntityPast = 0.0
        Dim strDisplayString As String = Nothing
        Dim currentAccount As Account = Nothing
        Dim strTaxOutUnid As String = String.Empty
        ' Without the reference the amounts stay 0 and Nothing is returned, which the caller turns
        ' into a bare Less: title.
        If argEntity.AccountReferences.ContainsKey("OTHERTAXREBATE") Then
            strTaxOutUnid = argEntity.AccountReferences("OTHERTAXREBATE")
            ' GetAccount looks the account up by the stored identifier, whereas the row code
            ' matches accounts by ID through GetObjectById.
            currentAccount = argEntity.AccountCollection.GetAccount(strTaxOutUnid)
            argDecOtherTaxRebateEntityCurrent = -(currentAccount.BalanceOn(ArgReportEndDate))
            ' Also read at the comparison end date. Without comparison dates that date is
            ' Date.MinValue and the caller does not write the result.
            argDecOtherTaxRebateEntityPast = -(currentAccount.BalanceOn(argComparisonEndDate))
            strDisplayString = currentAccount.Number & " : " & currentAccount.Name
        End If
        Return strDisplayString
    End Function

    ''' <summary>
    ''' Consolidated other tax rebate. Sums the balance of the OTHERTAXREBATE account at each end
    ''' date over every listed entity that has the reference, then negates the totals; entities
    ''' without the reference add nothing. Example: balances of -300 and -200 give 500. The entity
    ''' that was current on entry is saved and restored.
    ''' </summary>
    Public Shared Sub GetConsolidatedOtherTaxRebate(ByRef argDecOtherTaxRebateConsoCurrent As Decimal, ByRef argDecOtherTaxRebateConsoPast As Decimal, ByVal argEntityList As ArrayList, ByVal ArgReportEndDate As Date, ByVal argComparisonEndDate As Date)
        Dim argEntity As Entity
        Dim myPresentent As Entity
        Dim strTaxAccountUnid As String = String.Empty
        Dim currentAccount As Account = Nothing

        ' Saved before the loop changes it.
        myPresentent = GlobalValues.CurrentEntity
        argDecOtherTaxRebateConsoCurrent = 0.0
        argDecOtherTaxRebateConsoPast = 0.0
        For Each argEntity In argEntityList
            ' Each entity is made current while its balances are read.
            GlobalValues.CurrentEntity = argEntity
            strTaxAccountUnid = String.Empty
            Dim blnTaxPaid As Boolean = argEntity.AccountReferences.ContainsKey("OTHERTAXREBATE")
            If blnTaxPaid = True Then
                strTaxAccountUnid = argEntity.AccountReferences("OTHERTAXREBATE")
                currentAccount = argEntity.AccountCollection.GetAccount(strTaxAccountUnid)
                argDecOtherTaxRebateConsoCurrent += currentAccount.BalanceOn(ArgReportEndDate)
                argDecOtherTaxRebateConsoPast += currentAccount.BalanceOn(argComparisonEndDate)
            End If
        Next
        ' One negation of the total equals the sum of the per-entity negations that the entity
        ' helper uses.
        argDecOtherTaxRebateConsoCurrent = -argDecOtherTaxRebateConsoCurrent
        argDecOtherTaxRebateConsoPast = -argDecOtherTaxRebateConsoPast

        ' Restores the entity that was current on entry rather than forcing argMakeCurrent.
        GlobalValues.CurrentEntity = myPresentent
    End Sub

    ''' <summary>
    ''' Foreign tax rebate for one entity, from the account referenced under FORTAXCRED. Uses the
    ''' same lookup, sign change and Nothing result on a missing reference as the other entity
    ''' helpers.
    ''' </summary>
    Public Shared Function GetEntityForTaxRebate(ByRef argDecForTaxRebateEntityCurrent As Decimal, ByRef argDecForTaxRebateEntityPast As Decimal, ByVal argEntity As Entity, ByVal ArgReportEndDate As Date, ByVal argComparisonEndDate As Date) As String
        argDecForTaxRebateEntityCurrent = 0.0
        argDecForTaxRebateEntityPast = 0.0
        Dim strDisplayString As String = Nothing
        Dim currentAccount As Account = Nothing
        Dim strTaxOutUnid As String = String.Empty
        If argEntity.AccountReferences.ContainsKey("FORTAXCRED") Then
            strTaxOutUnid = argEntity.AccountReferences("FORTAXCRED")
            currentAccount = argEntity.AccountCollection.GetAccount(strTaxOutUnid)
            argDecForTaxRebateEntityCurrent = -(currentAccount.BalanceOn(ArgReportEndDate))
            argDecForTaxRebateEntityPast = -(currentAccount.BalanceOn(argComparisonEndDate))
            strDisplayString = currentAccount.Number & " : " & currentAccount.Name
        End If
        Return strDisplayString
    End Function

    ''' <summary>
    ''' Consolidated counterpart for FORTAXCRED: sums the referenced account's balances over the
    ''' listed entities, negates once and restores the current entity.
    ''' </summary>
    Public Shared Sub GetConsolidatedForTaxRebate(ByRef argDecForTaxRebateConsoCurrent As Decimal, ByRef argDecForTaxRebateConsoPast As Decimal, ByVal argEntityList As ArrayList, ByVal ArgReportEndDate As Date, ByVal argComparisonEndDate As Date)
        Dim argEntity As Entity
        Dim myPresentent As Entity
        Dim strTaxAccountUnid As String = String.Empty
        Dim currentAccount As Account = Nothing

        myPresentent = GlobalValues.CurrentEntity
        argDecForTaxRebateConsoCurrent = 0.0
        argDecForTaxRebateConsoPast = 0.0
        For Each argEntity In argEntityList
            GlobalValues.CurrentEntity = argEntity
            strTaxAccountUnid = String.Empty
            Dim blnTaxPaid As Boolean = argEntity.AccountReferences.ContainsKey("FORTAXCRED")
            If blnTaxPaid = True Then
                strTaxAccountUnid = argEntity.AccountReferences("FORTAXCRED")
                currentAccount = argEntity.AccountCollection.GetAccount(strTaxAccountUnid)
                argDecForTaxRebateConsoCurrent += currentAccount.BalanceOn(ArgReportEndDate)
                argDecForTaxRebateConsoPast += currentAccount.BalanceOn(argComparisonEndDate)
            End If
        Next
        argDecForTaxRebateConsoCurrent = -argDecForTaxRebateConsoCurrent
        argDecForTaxRebateConsoPast = -argDecForTaxRebateConsoPast

        GlobalValues.CurrentEntity = myPresentent
    End Sub

    ''' <summary>
    ''' Imputation credit for one entity, from the IMPCRED reference. The amounts are negated
    ''' balances to date at the two end dates.
    ''' </summary>
    Public Shared Function GetEntityImputationTaxCredit(ByRef argDecImputationTaxCreditEntityCurrent As Decimal, ByRef argDecImputationTaxCreditEntityPast As Decimal, ByVal argEntity As Entity, ByVal ArgReportEndDate As Date, ByVal argComparisonEndDate As Date) As String
        argDecImputationTaxCreditEntityCurrent = 0.0
        argDecImputationTaxCreditEntityPast = 0.0
        Dim strDisplayString As String = Nothing
        Dim currentAccount As Account = Nothing
        Dim strTaxOutUnid As String = String.Empty
        If argEntity.AccountReferences.ContainsKey("IMPCRED") Then
            strTaxOutUnid = argEntity.AccountReferences("IMPCRED")
            currentAccount = argEntity.AccountCollection.GetAccount(strTaxOutUnid)
            argDecImputationTaxCreditEntityCurrent = -(currentAccount.BalanceOn(ArgReportEndDate))
            argDecImputationTaxCreditEntityPast = -(currentAccount.BalanceOn(argComparisonEndDate))
            strDisplayString = currentAccount.Number & " : " & currentAccount.Name
        End If
        Return strDisplayString
    End Function

    ''' <summary>
    ''' Consolidated imputation credit over the listed entities, from each entity's IMPCRED
    ''' reference. An entity without that reference contributes zero.
    ''' </summary>
    Public Shared Sub GetConsolidatedImputationTaxCredit(ByRef argDecImputationTaxCreditConsoCurrent As Decimal, ByRef argImputationTaxCreditConsoPast As Decimal, ByVal argEntityList As ArrayList, ByVal ArgReportEndDate As Date, ByVal argComparisonEndDate As Date)
        Dim argEntity As Entity
        Dim myPresentent As Entity
        Dim strTaxAccountUnid As String = String.Empty
        Dim currentAccount As Account = Nothing

        myPresentent = GlobalValues.CurrentEntity
        argDecImputationTaxCreditConsoCurrent = 0.0
        argImputationTaxCreditConsoPast = 0.0
        For Each argEntity In argEntityList
            GlobalValues.CurrentEntity = argEntity
            strTaxAccountUnid = String.Empty
            Dim blnTaxPaid As Boolean = argEntity.AccountReferences.ContainsKey("IMPCRED")
            If blnTaxPaid = True Then
                strTaxAccountUnid = argEntity.AccountReferences("IMPCRED")
                currentAccount = argEntity.AccountCollection.GetAccount(strTaxAccountUnid)
                argDecImputationTaxCreditConsoCurrent += currentAccount.BalanceOn(ArgReportEndDate)
                argImputationTaxCreditConsoPast += currentAccount.BalanceOn(argComparisonEndDate)
            End If
        Next
        argDecImputationTaxCreditConsoCurrent = -argDecImputationTaxCreditConsoCurrent
        argImputationTaxCreditConsoPast = -argImputationTaxCreditConsoPast

        GlobalValues.CurrentEntity = myPresentent
    End Sub

    ''' <summary>
    ''' Foreign tax credit for one entity, from the FORTAXCRED-CO reference, which is a separate key
    ''' from the FORTAXCRED one read by GetEntityForTaxRebate.
    ''' </summary>
    Public Shared Function GetEntityForeignTaxCredit(ByRef argDecForTaxCreditEntityCurrent As Decimal, ByRef argDecFortaxCreditEntityPast As Decimal, ByVal argEntity As Entity, ByVal ArgReportEndDate As Date, ByVal argComparisonEndDate As Date) As String
        argDecForTaxCreditEntityCurrent = 0.0
        argDecFortaxCreditEntityPast = 0.0
        Dim strDisplayString As String = Nothing
        Dim currentAccount As Account = Nothing
        Dim strTaxOutUnid As String = String.Empty
        If argEntity.AccountReferences.ContainsKey("FORTAXCRED-CO") Then
            strTaxOutUnid = argEntity.AccountReferences("FORTAXCRED-CO")
            currentAccount = argEntity.AccountCollection.GetAccount(strTaxOutUnid)
            argDecForTaxCreditEntityCurrent = -(currentAccount.BalanceOn(ArgReportEndDate))
            argDecFortaxCreditEntityPast = -(currentAccount.BalanceOn(argComparisonEndDate))
            strDisplayString = currentAccount.Number & " : " & currentAccount.Name
        End If
        Return strDisplayString
    End Function

    ''' <summary>
    ''' Consolidated foreign tax credit from each entity's FORTAXCRED-CO reference, summed and
    ''' negated, with the current entity restored afterwards.
    ''' </summary>
    Public Shared Sub GetConsolidatedForeignTaxCredit(ByRef argDecForTaxCreditConsoCurrent As Decimal, ByRef argFortaxCreditConsoPast As Decimal, ByVal argEntityList As ArrayList, ByVal ArgReportEndDate As Date, ByVal argComparisonEndDate As Date)
        Dim argEntity As Entity
        Dim myPresentent As Entity
        Dim strTaxAccountUnid As String = String.Empty
        Dim currentAccount As Account = Nothing

        myPresentent = GlobalValues.CurrentEntity
        argDecForTaxCreditConsoCurrent = 0.0
        argFortaxCreditConsoPast = 0.0
        For Each argEntity In argEntityList
            GlobalValues.CurrentEntity = argEntity
            strTaxAccountUnid = String.Empty
            Dim blnTaxPaid As Boolean = argEntity.AccountReferences.ContainsKey("FORTAXCRED-CO")
            If blnTaxPaid = True Then
                strTaxAccountUnid = argEntity.AccountReferences("FORTAXCRED-CO")
                currentAccount = argEntity.AccountCollection.GetAccount(strTaxAccountUnid)
                argDecForTaxCreditConsoCurrent += currentAccount.BalanceOn(ArgReportEndDate)
                argFortaxCreditConsoPast += currentAccount.BalanceOn(argComparisonEndDate)
            End If
        Next
        argDecForTaxCreditConsoCurrent = -argDecForTaxCreditConsoCurrent
        argFortaxCreditConsoPast = -argFortaxCreditConsoPast

        GlobalValues.CurrentEntity = myPresentent
    End Sub

    ''' <summary>
    ''' Tax rebates for one entity, from the TAX-REBATES reference.
    ''' </summary>
    Public Shared Function GetEntityTaxRebate(ByRef argDecTaxRebateEntityCurrent As Decimal, ByRef argDecTaxRebateEntityPast As Decimal, ByVal argEntity As Entity, ByVal ArgReportEndDate As Date, ByVal argComparisonEndDate As Date) As String
        argDecTaxRebateEntityCurrent = 0.0
        argDecTaxRebateEntityPast = 0.0
        Dim strDisplayString As String = Nothing
        Dim currentAccount As Account = Nothing
        Dim strTaxOutUnid As String = String.Empty
        If argEntity.AccountReferences.ContainsKey("TAX-REBATES") Then
            strTaxOutUnid = argEntity.AccountReferences("TAX-REBATES")
            currentAccount = argEntity.AccountCollection.GetAccount(strTaxOutUnid)
            argDecTaxRebateEntityCurrent = -(currentAccount.BalanceOn(ArgReportEndDate))
            argDecTaxRebateEntityPast = -(currentAccount.BalanceOn(argComparisonEndDate))
            strDisplayString = currentAccount.Number & " : " & currentAccount.Name
        End If
        Return strDisplayString
    End Function

    ''' <summary>
    ''' Consolidated tax rebates from each entity's TAX-REBATES reference.
    ''' </summary>
    Public Shared Sub GetConsolidatedTaxRebate(ByRef argDecTaxRebateConsoCurrent As Decimal, ByRef argDecTaxRebateConsoPast As Decimal, ByVal argEntityList As ArrayList, ByVal ArgReportEndDate As Date, ByVal argComparisonEndDate As Date)
        Dim argEntity As Entity
        Dim myPresentent As Entity
        Dim strTaxAccountUnid As String = String.Empty
        Dim currentAccount As Account = Nothing

        myPresentent = GlobalValues.CurrentEntity
        argDecTaxRebateConsoCurrent = 0.0
        argDecTaxRebateConsoPast = 0.0
        For Each argEntity In argEntityList
            GlobalValues.CurrentEntity = argEntity
            strTaxAccountUnid = String.Empty
            Dim blnTaxPaid As Boolean = argEntity.AccountReferences.ContainsKey("TAX-REBATES")
            If blnTaxPaid = True Then
                strTaxAccountUnid = argEntity.AccountReferences("TAX-REBATES")
                currentAccount = argEntity.AccountCollection.GetAccount(strTaxAccountUnid)
                argDecTaxRebateConsoCurrent += currentAccount.BalanceOn(ArgReportEndDate)
                argDecTaxRebateConsoPast += currentAccount.BalanceOn(argComparisonEndDate)
            End If
        Next
        argDecTaxRebateConsoCurrent = -argDecTaxRebateConsoCurrent
        argDecTaxRebateConsoPast = -argDecTaxRebateConsoPast

        GlobalValues.CurrentEntity = myPresentent
    End Sub

    ''' <summary>
    ''' Tax paid for one entity, from the WTAXPAID reference. The negated balance at the report end
    ''' date becomes the Less: tax paid line.
    ''' </summary>
    Public Shared Function GetEntityTaxPaid(ByRef argDecTaxPaidEntityCurrent As Decimal, ByRef argDecTaxPaidEntityPast As Decimal, ByVal argEntity As Entity, ByVal ArgReportEndDate As Date, ByVal argComparisonEndDate As Date) As String
        argDecTaxPaidEntityCurrent = 0.0
        argDecTaxPaidEntityPast = 0.0
        Dim strDisplayString As String = Nothing
        Dim currentAccount As Account = Nothing
        Dim strTaxOutUnid As String = String.Empty
        If argEntity.AccountReferences.ContainsKey("WTAXPAID") Then
            strTaxOutUnid = argEntity.AccountReferences("WTAXPAID")
            currentAccount = argEntity.AccountCollection.GetAccount(strTaxOutUnid)
            argDecTaxPaidEntityCurrent = -(currentAccount.BalanceOn(ArgReportEndDate))
            argDecTaxPaidEntityPast = -(currentAccount.BalanceOn(argComparisonEndDate))
            strDisplayString = currentAccount.Number & " : " & currentAccount.Name
        End If
        Return strDisplayString
    End Function

    ''' <summary>
    ''' Consolidated tax paid from each entity's WTAXPAID reference. Example: balances of -1,000 and
    ''' -2,500 give 3,500.
    ''' </summary>
    Public Shared Sub GetConsolidatedTaxPaid(ByRef argDecTaxPaidConsoCurrent As Decimal, ByRef argDecTaxPaidConsoPast As Decimal, ByVal argEntityList As ArrayList, ByVal ArgReportEndDate As Date, ByVal argComparisonEndDate As Date)
        Dim argEntity As Entity
        Dim myPresentent As Entity
        Dim strTaxAccountUnid As String = String.Empty
        Dim currentAccount As Account = Nothing

        myPresentent = GlobalValues.CurrentEntity
        argDecTaxPaidConsoCurrent = 0.0
        argDecTaxPaidConsoPast = 0.0
        For Each argEntity In argEntityList
            GlobalValues.CurrentEntity = argEntity
            strTaxAccountUnid = String.Empty
            Dim blnTaxPaid As Boolean = argEntity.AccountReferences.ContainsKey("WTAXPAID")
            If blnTaxPaid = True Then
                strTaxAccountUnid = argEntity.AccountReferences("WTAXPAID")
                currentAccount = argEntity.AccountCollection.GetAccount(strTaxAccountUnid)
                argDecTaxPaidConsoCurrent += currentAccount.BalanceOn(ArgReportEndDate)
                argDecTaxPaidConsoPast += currentAccount.BalanceOn(argComparisonEndDate)
            End If
        Next
        argDecTaxPaidConsoCurrent = -argDecTaxPaidConsoCurrent
        argDecTaxPaidConsoPast = -argDecTaxPaidConsoPast

        GlobalValues.CurrentEntity = myPresentent
    End Sub

    ''' <summary>
    ''' Works out the entity's tax for both periods and adds it into decTaxEntityCurrent and
    ''' decTaxEntityPast, which it does not zero. Active non-summary income and expense accounts of
    ''' argMakeCurrent, at any level, feed one taxable bucket per tax schedule ID listed on the
    ''' account, and each schedule of the current entity is then taxed band by band. The start dates
    ''' must already be shifted back a day, as both callers do.
    ''' </summary>
    Public Shared Sub GetEntityTaxableAmounts(ByVal argMakeCurrent As Entity, ByVal ArgStartDate As Date, ByVal ArgEndDate As Date, ByVal argComparisonStartDate As Date, ByVal argComparisonEndDate As Date, ByRef decTaxEntityCurrent As Decimal, ByRef decTaxEntityPast As Decimal)
        Dim htEntityCurrentTaxAmounts As New Hashtable
        Dim htEntityPastTaxAmounts As New Hashtable
        Dim decProfitbeforetaxuntiyCurrent As Decimal = 0
        Dim decProfitbeforetaxuntiypast As Decimal = 0
        Dim decEntityCurrentPCTAmount As Decimal = 0
        Dim decEntityPastPCTAmount As Decimal = 0

        ' Unlike the row loop, intLevel and hideZeros play no part here; every account in the
        ' collection is checked.
        For Each acc As Account In argMakeCurrent.AccountCollection.Items

            If acc.Type = AccountType.Income AndAlso acc.Active AndAlso Not acc.IsSummary Then
                Dim decCurrentbalanceEntityamount As Decimal = acc.BalanceOn(ArgEndDate) - acc.BalanceOn(ArgStartDate)
                Dim decPastBalanceEntity As Decimal = acc.BalanceOn(argComparisonEndDate) - acc.BalanceOn(argComparisonStartDate)
                decProfitbeforetaxuntiyCurrent += decCurrentbalanceEntityamount
                decProfitbeforetaxuntiypast += decPastBalanceEntity

                ' An account whose IncomeTaxSchedules is Nothing adds to no bucket. An account
                ' listing several schedules adds its full movement to each of them.
                If Not acc.IncomeTaxSchedules Is Nothing Then
                    For Each taxSchedId As String In acc.IncomeTaxSchedules
                        If Not htEntityCurrentTaxAmounts.ContainsKey(taxSchedId) Then
                            htEntityCurrentTaxAmounts.Add(taxSchedId, decCurrentbalanceEntityamount)
                        Else
                            ' Hashtable values are Objects, so the running value is converted with
                            ' CDec before adding. Example: income accounts of 30,000 and 10,000 on
                            ' the same schedule make that bucket 40,000.
                            htEntityCurrentTaxAmounts(taxSchedId) = CDec(htEntityCurrentTaxAmounts(taxSchedId)) + decCurrentbalanceEntityamount
                        End If
                        If Not htEntityPastTaxAmounts.ContainsKey(taxSchedId) Then
                            htEntityPastTaxAmounts.Add(taxSchedId, decPastBalanceEntity)
                        Else
                            htEntityPastTaxAmounts(taxSchedId) = CDec(htEntityPastTaxAmounts(taxSchedId)) + decPastBalanceEntity
                        End If
                    Next
                End If

            ElseIf acc.Type = AccountType.Expense AndAlso acc.Active AndAlso Not acc.IsSummary Then
                ' Only the deductible share of an expense reduces taxable income: a movement of
                ' 8,000 at PercentageDeduction 50 takes 4,000 off each schedule bucket the account
                ' lists.
                decEntityCurrentPCTAmount = (acc.BalanceOn(ArgEndDate) - acc.BalanceOn(ArgStartDate)) * (acc.PercentageDeduction / 100)
                decEntityPastPCTAmount = (acc.BalanceOn(argComparisonEndDate) - acc.BalanceOn(argComparisonStartDate)) * (acc.PercentageDeduction / 100)
                decProfitbeforetaxuntiyCurrent -= decEntityCurrentPCTAmount
                decProfitbeforetaxuntiypast -= decEntityPastPCTAmount

                ''****** Deduct tax deductible expense Current
                If Not acc.IncomeTaxSchedules Is Nothing Then
                    For Each taxSchedId As String In acc.IncomeTaxSchedules
                        If Not htEntityCurrentTaxAmounts.ContainsKey(taxSchedId) Then
                            ' A bucket first reached through an expense starts negative, so it
                            ' ends below zero when deductions exceed income.
                            htEntityCurrentTaxAmounts.Add(taxSchedId, -decEntityCurrentPCTAmount)
                        Else
                            htEntityCurrentTaxAmounts(taxSchedId) = CDec(htEntityCurrentTaxAmounts(taxSchedId)) - decEntityCurrentPCTAmount
                        End If
                        If Not htEntityPastTaxAmounts.ContainsKey(taxSchedId) Then
                            htEntityPastTaxAmounts.Add(taxSchedId, -decEntityPastPCTAmount)
                        Else
                            htEntityPastTaxAmounts(taxSchedId) = CDec(htEntityPastTaxAmounts(taxSchedId)) - decEntityPastPCTAmount
                        End If
                    Next
                End If
            End If
        Next

        ' Schedules are read from GlobalValues.CurrentEntity, not from argMakeCurrent, so the
        ' caller has to make argMakeCurrent current first; both callers in this class do so before
        ' calling.
        For Each taxSche As IncomeTaxSchedule In GlobalValues.CurrentEntity.IncomeTaxScheduleCollection.Items
            Dim decTaxableIncomeEntity As Decimal = 0
            Dim decTaxableIncomeEntityPast As Decimal = 0

            ' A schedule that no account lists has no bucket. The ContainsKey tests below then
            ' skip every band, so it adds no tax and no SetAmount.
            If htEntityCurrentTaxAmounts.ContainsKey(taxSche.ID) Then
                decTaxableIncomeEntity = htEntityCurrentTaxAmounts(taxSche.ID)
            End If

            If htEntityPastTaxAmounts.ContainsKey(taxSche.ID) Then
                decTaxableIncomeEntityPast = htEntityPastTaxAmounts(taxSche.ID)
            End If

            ' Bands are applied independently: each band taxes the slice of income that falls
            ' inside it, and the results add up.
            For Each income As IncomeTax In taxSche.IncomeTaxes
                Dim decBetweenBands As Decimal = 0

                If htEntityCurrentTaxAmounts.ContainsKey(taxSche.ID) Then
                    ' A band with UpperLimit False is bounded. If income reaches
                    ' MinimumIncomeLevel, the slice runs from MinimumIncomeLevel up to the lower
                    ' of income and MaximumIncomeLevel, counted inclusively by subtracting
                    ' MinimumIncomeLevel - 1. Example with bands 1 to 10,000 at 10 and 10,001 to
                    ' 50,000 at 20, and income of 30,000: the first slice is 10,000 - 0 = 10,000,
                    ' giving tax of 1,000, and the second is 30,000 - 10,000 = 20,000, giving
                    ' 4,000.
                    If Not income.UpperLimit Then
                        ' Income below MinimumIncomeLevel skips the band and adds no SetAmount. A
                        ' bucket driven negative by deductions skips every band that starts at
                        ' zero or above.
                        If decTaxableIncomeEntity >= income.MinimumIncomeLevel Then
                            If decTaxableIncomeEntity < income.MaximumIncomeLevel Then
                                decBetweenBands = decTaxableIncomeEntity - (income.MinimumIncomeLevel - 1)
                            Else
                                ' Income at or above MaximumIncomeLevel takes the full width of
                                ' the band, which is 40,000 for 10,001 to 50,000.
                                decBetweenBands = income.MaximumIncomeLevel - (income.MinimumIncomeLevel - 1)
                            End If
                            ' MarginalRate is a percentage, so 20 takes a fifth of the slice.
                            ' SetAmount is added once for each band the income reaches.
                            decTaxEntityCurrent += (decBetweenBands * (income.MarginalRate / 100))
                            decTaxEntityCurrent += income.SetAmount
                        End If
                    Else
                        ' A band with UpperLimit True has no ceiling, so everything from
                        ' MinimumIncomeLevel up is taxed. Example: a top band from 50,001 at 30
                        ' with income of 60,000 taxes 10,000, giving 3,000.
                        If decTaxableIncomeEntity >= income.MinimumIncomeLevel Then
                            decBetweenBands = decTaxableIncomeEntity - (income.MinimumIncomeLevel - 1)
                            decTaxEntityCurrent += (decBetweenBands * (income.MarginalRate / 100))
                            decTaxEntityCurrent += income.SetAmount
                        End If
                    End If
                End If

                ' Cleared so the past calculation cannot pick up the current slice.
                decBetweenBands = 0

                ' The past period repeats the same band rules on the past bucket.
                If htEntityPastTaxAmounts.ContainsKey(taxSche.ID) Then
                    If Not income.UpperLimit Then
                        If decTaxableIncomeEntityPast >= income.MinimumIncomeLevel Then
                            If decTaxableIncomeEntityPast < income.MaximumIncomeLevel Then
                                decBetweenBands = decTaxableIncomeEntityPast - (income.MinimumIncomeLevel - 1)
                            Else
                                decBetweenBands = income.MaximumIncomeLevel - (income.MinimumIncomeLevel - 1)
                            End If
                            decTaxEntityPast += (decBetweenBands * (income.MarginalRate / 100))
                            decTaxEntityPast += income.SetAmount
                        End If
                    Else
                        If decTaxableIncomeEntityPast >= income.MinimumIncomeLevel Then
                            decBetweenBands = decTaxableIncomeEntityPast - (income.MinimumIncomeLevel - 1)
                            decTaxEntityPast += (decBetweenBands * (income.MarginalRate / 100))
                            decTaxEntityPast += income.SetAmount
                        End If
                    End If
                End If
            Next
        Next

    End Sub

    'Calculates the entity profit after tax expense currrent for consolidation into the consolidated profit after tax expense
    Public Shared Sub GetConsolidatedTaxableAmounts(ByVal argMakeCurrent As Entity, ByVal argEntityList As ArrayList, ByVal ArgStartDate As Date, ByVal ArgEndDate As Date, ByVal argComparisonStartDate As Date, ByVal argComparisonEndDate As Date, ByRef decTaxEntityCurrent As Decimal, ByRef decTaxEntityPast As Decimal, ByRef decProfitAfterTaxConsolidatedCurrent As Decimal, ByRef decProfitAfterTaxConsolidatedPast As Decimal, ByRef decTaxDeferredConsolidatedCurrent As Decimal, ByRef decTaxDeferredConsolidatedPast As Decimal, ByRef decTotalConsCurrProvision As Decimal, ByRef decTotalConsPastProvision As Decimal)
        ' Runs the same bucket and band calculation as GetEntityTaxableAmounts once for each
        ' listed entity, with that entity made current and its own schedules used. For each entity
        ' it adds the tax to the provision totals, the before-tax profit less tax to the
        ' consolidated after-tax outputs, and tax-deferred income to the deferred outputs. None of
        ' these ByRef outputs is zeroed, so callers pass zeros. decTaxEntityCurrent and
        ' decTaxEntityPast are reset per entity and end up holding the last entity's tax.
        Dim htEntityCurrentTaxAmounts As New Hashtable
        Dim htEntityPastTaxAmounts As New Hashtable
        Dim decProfitbeforetaxuntiyCurrent As Decimal = 0
        Dim decProfitbeforetaxuntiypast As Decimal = 0
        Dim decEntityCurrentPCTAmount As Decimal = 0
        Dim decEntityPastPCTAmount As Decimal = 0

        ' With an empty argEntityList nothing is added, and only the final reset of the current
        ' entity happens.
        For Each argEntity As Entity In argEntityList
            GlobalValues.CurrentEntity = argEntity
            decProfitbeforetaxuntiyCurrent = 0
            decProfitbeforetaxuntiypast = 0
            ' Zeroed per entity so that each entity's tax can be added to the provision totals on
            ' its own.
            decTaxEntityCurrent = 0
            decTaxEntityPast = 0
            ' Before-tax profit here subtracts the full expense movement, while the taxable bucket
            ' subtracts only the deductible share.
            For Each acc As Account In argEntity.AccountCollection.Items
                If acc.Type = AccountType.Income AndAlso acc.Active AndAlso Not acc.IsSummary Then
                    Dim decCurrentbalanceEntityamount As Decimal = acc.BalanceOn(ArgEndDate) - acc.BalanceOn(ArgStartDate)
                    Dim decPastBalanceEntity As Decimal = acc.BalanceOn(argComparisonEndDate) - acc.BalanceOn(argComparisonStartDate)
                    decProfitbeforetaxuntiyCurrent += decCurrentbalanceEntityamount
                    decProfitbeforetaxuntiypast += decPastBalanceEntity

                    If Not acc.IncomeTaxSchedules Is Nothing Then
                        For Each taxSchedId As String In acc.IncomeTaxSchedules
                            ' Keys join the entity Name, a hyphen and the schedule ID, which keeps
                            ' buckets from different entities apart in the two shared Hashtables;
                            ' entities with the same Name would share buckets.
                            If Not htEntityCurrentTaxAmounts.ContainsKey(argEntity.Name & "-" & taxSchedId) Then
                                htEntityCurrentTaxAmounts.Add(argEntity.Name & "-" & taxSchedId, decCurrentbalanceEntityamount)
                            Else
                                htEntityCurrentTaxAmounts(argEntity.Name & "-" & taxSchedId) = CDec(htEntityCurrentTaxAmounts(argEntity.Name & "-" & taxSchedId)) + decCurrentbalanceEntityamount
                            End If
                            If Not htEntityPastTaxAmounts.ContainsKey(argEntity.Name & "-" & taxSchedId) Then
                                htEntityPastTaxAmounts.Add(argEntity.Name & "-" & taxSchedId, decPastBalanceEntity)
                            Else
                                htEntityPastTaxAmounts(argEntity.Name & "-" & taxSchedId) = CDec(htEntityPastTaxAmounts(argEntity.Name & "-" & taxSchedId)) + decPastBalanceEntity
                            End If
                        Next
                    End If

                ElseIf acc.Type = AccountType.Expense AndAlso acc.Active AndAlso Not acc.IsSummary Then
                    ' Holds the full expense movement, which comes off before-tax profit whole.
                    decEntityCurrentPCTAmount = (acc.BalanceOn(ArgEndDate) - acc.BalanceOn(ArgStartDate))
                    decEntityPastPCTAmount = (acc.BalanceOn(argComparisonEndDate) - acc.BalanceOn(argComparisonStartDate))
                    decProfitbeforetaxuntiyCurrent -= decEntityCurrentPCTAmount
                    decProfitbeforetaxuntiypast -= decEntityPastPCTAmount

                    ''****** Deduct tax deductible expense Current
                    If Not acc.IncomeTaxSchedules Is Nothing Then
                        For Each taxSchedId As String In acc.IncomeTaxSchedules
                            If Not htEntityCurrentTaxAmounts.ContainsKey(argEntity.Name & "-" & taxSchedId) Then
                                ' The bucket loses only PercentageDeduction percent of the
                                ' movement: 8,000 at 25 takes 2,000 off.
                                htEntityCurrentTaxAmounts.Add(argEntity.Name & "-" & taxSchedId, -(decEntityCurrentPCTAmount * (acc.PercentageDeduction / 100)))
                            Else
                                htEntityCurrentTaxAmounts(argEntity.Name & "-" & taxSchedId) = CDec(htEntityCurrentTaxAmounts(argEntity.Name & "-" & taxSchedId)) - (decEntityCurrentPCTAmount * (acc.PercentageDeduction / 100))
                            End If
                            If Not htEntityPastTaxAmounts.ContainsKey(argEntity.Name & "-" & taxSchedId) Then
                                htEntityPastTaxAmounts.Add(argEntity.Name & "-" & taxSchedId, -(decEntityPastPCTAmount * (acc.PercentageDeduction / 100)))
                            Else
                                htEntityPastTaxAmounts(argEntity.Name & "-" & taxSchedId) = CDec(htEntityPastTaxAmounts(argEntity.Name & "-" & taxSchedId)) - (decEntityPastPCTAmount * (acc.PercentageDeduction / 100))
                            End If
                        Next
                    End If
                End If
            Next

            ' Schedules come from argEntity itself, so each entity is taxed on its own bands.
            For Each taxSche As IncomeTaxSchedule In argEntity.IncomeTaxScheduleCollection.Items
                Dim decTaxableIncomeEntity As Decimal = 0
                Dim decTaxableIncomeEntityPast As Decimal = 0

                If htEntityCurrentTaxAmounts.ContainsKey(argEntity.Name & "-" & taxSche.ID) Then
                    decTaxableIncomeEntity = htEntityCurrentTaxAmounts(argEntity.Name & "-" & taxSche.ID)
                End If

                If htEntityPastTaxAmounts.ContainsKey(argEntity.Name & "-" & taxSche.ID) Then
                    decTaxableIncomeEntityPast = htEntityPastTaxAmounts(argEntity.Name & "-" & taxSche.ID)
                End If

                For Each income As IncomeTax In taxSche.IncomeTaxes
                    Dim decBetweenBands As Decimal = 0

                    ' The band rules match GetEntityTaxableAmounts: bounded bands tax the
                    ' inclusive slice up to MaximumIncomeLevel, open bands tax everything from
                    ' MinimumIncomeLevel, and SetAmount is added for each band reached.
                    If htEntityCurrentTaxAmounts.ContainsKey(argEntity.Name & "-" & taxSche.ID) Then
                        If Not income.UpperLimit Then
                            If decTaxableIncomeEntity >= income.MinimumIncomeLevel Then
                                If decTaxableIncomeEntity < income.MaximumIncomeLevel Then
                                    decBetweenBands = decTaxableIncomeEntity - (income.MinimumIncomeLevel - 1)
                                Else
                                    decBetweenBands = income.MaximumIncomeLevel - (income.MinimumIncomeLevel - 1)
                                End If
                                decTaxEntityCurrent += (decBetweenBands * (income.MarginalRate / 100))
                                decTaxEntityCurrent += income.SetAmount
                            End If
                        Else
                            If decTaxableIncomeEntity >= income.MinimumIncomeLevel Then
                                decBetweenBands = decTaxableIncomeEntity - (income.MinimumIncomeLevel - 1)
                                decTaxEntityCurrent += (decBetweenBands * (income.MarginalRate / 100))
                                decTaxEntityCurrent += income.SetAmount
                            End If
                        End If
                    End If

                    decBetweenBands = 0

                    If htEntityPastTaxAmounts.ContainsKey(argEntity.Name & "-" & taxSche.ID) Then
                        If Not income.UpperLimit Then
                            If decTaxableIncomeEntityPast >= income.MinimumIncomeLevel Then
                                If decTaxableIncomeEntityPast < income.MaximumIncomeLevel Then
                                    decBetweenBands = decTaxableIncomeEntityPast - (income.MinimumIncomeLevel - 1)
                                Else
                                    decBetweenBands = income.MaximumIncomeLevel - (income.MinimumIncomeLevel - 1)
                                End If
                                decTaxEntityPast += (decBetweenBands * (income.MarginalRate / 100))
                                decTaxEntityPast += income.SetAmount
                            End If
                        Else
                            If decTaxableIncomeEntityPast >= income.MinimumIncomeLevel Then
                                decBetweenBands = decTaxableIncomeEntityPast - (income.MinimumIncomeLevel - 1)
                                decTaxEntityPast += (decBetweenBands * (income.MarginalRate / 100))
                                decTaxEntityPast += income.SetAmount
                            End If
                        End If
                    End If
                Next
            Next
            ' The provision is the plain sum of the entity taxes. Example: entity taxes of 12,000
            ' and 4,000 give a consolidated provision of 16,000.
            decTotalConsCurrProvision += decTaxEntityCurrent
            decTotalConsPastProvision += decTaxEntityPast

            ' Consolidated after-tax profit adds up each entity's before-tax profit less its tax:
            ' 50,000 - 12,000 plus 20,000 - 4,000 gives 54,000.
            decProfitAfterTaxConsolidatedCurrent += decProfitbeforetaxuntiyCurrent - decTaxEntityCurrent
            decProfitAfterTaxConsolidatedPast += decProfitbeforetaxuntiypast - decTaxEntityPast

            'Consolidated Tax derred
            Dim intDateArr As ArrayList
            Dim compLine As ComponentLine

            ' Tax-deferred component lines are fetched once per entity while that entity is
            ' current, and their amounts accumulate across the whole list.
            intDateArr = Utilities.GetComponentLinesBetweenDatesWithTaxDeferredIncome(ArgStartDate, ArgEndDate)
            For Each compLine In intDateArr
                decTaxDeferredConsolidatedCurrent += compLine.Amount
            Next

            intDateArr = Utilities.GetComponentLinesBetweenDatesWithTaxDeferredIncome(argComparisonStartDate, argComparisonEndDate)
            For Each compLine In intDateArr
                decTaxDeferredConsolidatedPast += compLine.Amount
            Next

        Next
        ' Ends with argMakeCurrent current, rather than whichever entity was current on entry.
        GlobalValues.CurrentEntity = argMakeCurrent
    End Sub

    ''' <summary>
    ''' Same statement as CreateDataset, but every figure is a percentage of total income: the
    ''' entity's own income for the entity columns and consolidated income for the consolidated
    ''' ones. Returns Nothing, after showing a message, when a divisor it would need is zero. As in
    ''' CreateDataset the start dates are shifted back a day.
    ''' </summary>
    Public Shared Function CreateDatasetCommonSize(ByVal argMakeCurrent As Entity, ByVal argEntityList As ArrayList, ByVal argStartDate As Date, ByVal argEndDate As Date, ByVal argComparisonStartDate As Date, ByVal argComparisonEndDate As Date, ByRef frmProg As FrmReportProgress, ByVal showAccNum As Boolean, ByVal intLevel As Integer, ByVal hideZeros As Boolean, ByVal ArgBlnShowConsolidated As Boolean, ByVal argBlnShowTaxes As Boolean) As ProfitAndLoss
        ' Sets the main task caption on the progress form, then uses the same 0 to 100 scale as
        ' CreateDataset.
        frmProg.UpdateSetMajorTask("Creating Profit and Loss Statement for " & argMakeCurrent.Name)
        frmProg.UpdateSetMaxValue(100)
        GlobalValues.CurrentEntity = argMakeCurrent
        argStartDate = argStartDate.AddDays(-1)
        If argComparisonStartDate <> Nothing Then argComparisonStartDate = argComparisonStartDate.AddDays(-1)

        Dim blnIsSummary As Boolean = True
        Dim blnTransactedTransaction As Boolean = False
        Dim blnHasControlOver As Boolean = True
        frmProg.UpdateSetMessageValue("Loading accounts for reporting", 2)
        'Create a Dataset
        Dim proftAndloss As New ProfitAndLoss
        ' Sorted in place as in CreateDataset, so both passes below see the accounts in the same
        ' order.
        Dim intlistOfAccounts As ArrayList = argMakeCurrent.AccountCollection.Items
        intlistOfAccounts.Sort()

        Dim decCurrentbalanceEntityamount As Decimal = 0
        Dim decCurrentbalanceConsoAmount As Decimal = 0
        Dim decPastBalanceEntity As Decimal = 0
        Dim DecPastBalanceConso As Decimal = 0

        Dim decIncomeEntityCurrentTotal As Decimal = 0
        Dim decIncomeConsoCurrentTotal As Decimal = 0
        Dim decExpensesEntityCurrentTotal As Decimal = 0
        Dim decExpensesConsoCurrentTotal As Decimal = 0
        Dim decIncomeEntityPastTotal As Decimal = 0
        Dim decIncomeConsoPastTotal As Decimal = 0
        Dim decExpensesEntityPastTotal As Decimal = 0
        Dim decExpensesConsopastTotal As Decimal = 0
        Dim decTaxableAmount As Decimal = 0
        Dim decTaxableAmountPast As Decimal = 0
        Dim decEntityCurrentPCT As Decimal = 0
        Dim decEntityPastPCT As Decimal = 0
        Dim decConsoCurrentPCT As Decimal = 0
        Dim decConsoPastPCT As Decimal = 0
        Dim incomeExpenseRow As DataRow

        frmProg.UpdateSetMessageValue("Calculating total incomes", 3)
        'Get the total incomes for entity and consolidated
        Dim decEntityIncome As Decimal = 0
        Dim decEntityIncomePast As Decimal = 0
        Dim decConsoIncome As Decimal = 0
        Dim decConsoIncomePast As Decimal = 0

        ' First pass. The common-size divisors are total income over exactly the accounts that the
        ' row pass treats as income detail rows: active, with Level no greater than intLevel, and
        ' either at intLevel or non-summary. For that reason the Total Income row comes out as
        ' 100.
        For Each acc As Account In intlistOfAccounts
            If acc.Type = AccountType.Income AndAlso acc.Active AndAlso acc.Level <= intLevel Then
                If acc.Level = intLevel OrElse Not acc.IsSummary Then
                    decCurrentbalanceEntityamount = acc.BalanceOn(argEndDate) - acc.BalanceOn(argStartDate)
                    decPastBalanceEntity = acc.BalanceOn(argComparisonEndDate) - acc.BalanceOn(argComparisonStartDate)
                    decCurrentbalanceConsoAmount = 0
                    DecPastBalanceConso = 0
                    ' Consolidated income is summed over the matched account of each listed
                    ' entity, with each entity made current for the read.
                    For Each ent As Entity In argEntityList
                        GlobalValues.CurrentEntity = ent
                        Dim currAcc As Account = ent.AccountCollection.GetObjectById(acc.ID)
                        decCurrentbalanceConsoAmount += currAcc.BalanceOn(argEndDate) - currAcc.BalanceOn(argStartDate)
                        DecPastBalanceConso += currAcc.BalanceOn(argComparisonEndDate) - currAcc.BalanceOn(argComparisonStartDate)
                    Next
                    GlobalValues.CurrentEntity = argMakeCurrent

                    decConsoIncomePast += DecPastBalanceConso
                    decConsoIncome += decCurrentbalanceConsoAmount

                    decEntityIncomePast += decPastBalanceEntity
                    decEntityIncome += decCurrentbalanceEntityamount
                End If
            End If
        Next

        ' Set again before the zero checks so that an early exit still leaves the reporting entity
        ' current.
        GlobalValues.CurrentEntity = argMakeCurrent

        ' Checks run in order: entity current income, then entity past income when comparison
        ' dates are given, then consolidated current and past income only when consolidated
        ' columns are shown. The first zero found shows its message and ends the method, so at
        ' most one message appears.
        If decEntityIncome = 0 Then
            MessageBox.Show("Current entity income amounts to 0. Therefore, common size report cannot be generated as a divide by zero error will occur." & vbNewLine & vbNewLine & "Please check your income for this entity is not zero and try again.", "Profit and Loss Report", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
        End If

        If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing AndAlso decEntityIncomePast = 0 Then
            MessageBox.Show("Past entity income amounts to 0. Therefore, common size report cannot be generated as a divide by zero error will occur." & vbNewLine & vbNewLine & "Please check your past income for this entity is not zero and try again.", "Profit and Loss Report", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
        End If

        If ArgBlnShowConsolidated = True Then
            If decConsoIncome = 0 Then
                MessageBox.Show("Current consolidated incomes amount to 0. Therefore, common size report cannot be generated as a divide by zero error will occur." & vbNewLine & vbNewLine & "Please check your incomes are not zero and try again.", "Profit and Loss Report", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Function
            ElseIf argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing AndAlso decConsoIncomePast = 0 Then
                MessageBox.Show("Past consolidated incomes amount to 0. Therefore, common size report cannot be generated as a divide by zero error will occur." & vbNewLine & vbNewLine & "Please check your incomes are not zero and try again.", "Profit and Loss Report", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Function
            End If
        End If

        frmProg.UpdateSetMessageValue("Extracting Income and Expense Account Details", 5)

        ' An empty account list gives zero entity income and the method has already returned at
        ' the first check, so Count is at least one here.
        Dim factoredProgMaxValue As Decimal = 60 / intlistOfAccounts.Count
        Dim progBarValue As Decimal = 0

        ' The second pass builds the rows as CreateDataset does, except that each written figure
        ' is divided by the matching income total and multiplied by 100.
        For Each acc As Account In intlistOfAccounts
            blnIsSummary = True
            blnHasControlOver = True
            progBarValue += factoredProgMaxValue
            If acc.Type = AccountType.Income AndAlso acc.Active AndAlso acc.Level <= intLevel Then
                If progBarValue > 100 Then
                    progBarValue = 100
                End If
                Dim currentString As String = ""
                For levelCount As Integer = 0 To acc.Level
                    currentString &= "   "
                Next
                frmProg.UpdateSetMessageValue("Extracting Account - " & acc.ToString, Convert.ToInt32(progBarValue))
                decCurrentbalanceEntityamount = 0
                decPastBalanceEntity = 0
                decCurrentbalanceConsoAmount = 0
                DecPastBalanceConso = 0

                'Create a new row for the account
                incomeExpenseRow = proftAndloss.Tables(0).NewRow
                'Set the category name
                incomeExpenseRow.Item("Category") = "Income"

                If showAccNum = False Then
                    incomeExpenseRow.Item("Title") = currentString & acc.Number & " : " & acc.Name
                Else
                    incomeExpenseRow.Item("Title") = currentString & acc.Name
                End If
                If acc.Level = intLevel OrElse Not acc.IsSummary Then
                    blnIsSummary = False
                    If acc.NoteNos = "" Then
                        incomeExpenseRow("Notes") = "-"
                    Else
                        incomeExpenseRow("Notes") = acc.NoteNos
                    End If
                    decCurrentbalanceEntityamount = acc.BalanceOn(argEndDate) - acc.BalanceOn(argStartDate)
                    decPastBalanceEntity = acc.BalanceOn(argComparisonEndDate) - acc.BalanceOn(argComparisonStartDate)
                    decCurrentbalanceConsoAmount = 0
                    DecPastBalanceConso = 0
                    '''''''' Consolidate account balances of various entities
                    For Each cEntity As Entity In argEntityList
                        GlobalValues.CurrentEntity = cEntity

                        Dim currentAcc As Account = cEntity.AccountCollection.GetObjectById(acc.ID)
                        decCurrentbalanceConsoAmount += currentAcc.BalanceOn(argEndDate) - currentAcc.BalanceOn(argStartDate)
                        DecPastBalanceConso += currentAcc.BalanceOn(argComparisonEndDate) - currentAcc.BalanceOn(argComparisonStartDate)
                    Next

                    GlobalValues.CurrentEntity = argMakeCurrent
                    If hideZeros = True AndAlso decCurrentbalanceEntityamount = 0 AndAlso decPastBalanceEntity = 0 AndAlso decCurrentbalanceConsoAmount = 0 AndAlso DecPastBalanceConso = 0 Then
                        blnHasControlOver = False
                    End If

                    ' Example: an account moving 12,000 against entity income of 80,000 shows 15.
                    ' Past figures are divided by past entity income, and consolidated figures by
                    ' consolidated income.
                    incomeExpenseRow.Item("EntityCurrent") = Utilities.FormatNumberForAccounting((decCurrentbalanceEntityamount / decEntityIncome) * 100)
                    If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
                        incomeExpenseRow.Item("EntityPast") = Utilities.FormatNumberForAccounting((decPastBalanceEntity / decEntityIncomePast) * 100)
                    End If
                    If ArgBlnShowConsolidated = True Then
                        incomeExpenseRow.Item("ConsolidatedCurrent") = Utilities.FormatNumberForAccounting((decCurrentbalanceConsoAmount / decConsoIncome) * 100)
                        If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
                            incomeExpenseRow.Item("ConsolidatedPast") = Utilities.FormatNumberForAccounting((DecPastBalanceConso / decConsoIncomePast) * 100)
                        End If
                    End If

                    '********* Adding current values to the total value of the row
                    decIncomeConsoPastTotal = decIncomeConsoPastTotal + (DecPastBalanceConso)
                    decIncomeConsoCurrentTotal = decIncomeConsoCurrentTotal + (decCurrentbalanceConsoAmount)
                    decIncomeEntityPastTotal = decIncomeEntityPastTotal + (decPastBalanceEntity)
                    decIncomeEntityCurrentTotal = decIncomeEntityCurrentTotal + (decCurrentbalanceEntityamount)
                End If
                If blnIsSummary = True AndAlso hideZeros = True Then
                    decCurrentbalanceEntityamount = acc.BalanceOn(argEndDate) - acc.BalanceOn(argStartDate)
                    decPastBalanceEntity = acc.BalanceOn(argComparisonEndDate) - acc.BalanceOn(argComparisonStartDate)

                    decCurrentbalanceConsoAmount = 0
                    DecPastBalanceConso = 0
                    '''''''' Consolidate account balances of various entities
                    For Each cEntity As Entity In argEntityList
                        GlobalValues.CurrentEntity = cEntity

                        Dim currentAcc As Account = cEntity.AccountCollection.GetObjectById(acc.ID)
                        decCurrentbalanceConsoAmount += currentAcc.BalanceOn(argEndDate) - currentAcc.BalanceOn(argStartDate)
                        DecPastBalanceConso += currentAcc.BalanceOn(argComparisonEndDate) - currentAcc.BalanceOn(argComparisonStartDate)
                    Next

                    GlobalValues.CurrentEntity = argMakeCurrent
                    If decCurrentbalanceEntityamount = 0 AndAlso decPastBalanceEntity = 0 AndAlso decCurrentbalanceConsoAmount = 0 AndAlso DecPastBalanceConso = 0 Then
                        blnHasControlOver = False
                    End If
                End If
                If blnHasControlOver = True Then
                    proftAndloss.Tables(0).Rows.Add(incomeExpenseRow)
                End If
            ElseIf acc.Type = AccountType.Expense AndAlso acc.Active AndAlso acc.Level <= intLevel Then
                incomeExpenseRow = proftAndloss.Tables(0).NewRow
                'Set the category name
                incomeExpenseRow.Item("Category") = "Expense"
                If progBarValue > 100 Then
                    progBarValue = 100
                End If
                Dim currentString As String = ""
                For levelCount As Integer = 0 To acc.Level
                    currentString &= "   "
                Next
                frmProg.UpdateSetMessageValue("Extracting Account - " & acc.ToString, Convert.ToInt32(progBarValue))

                If showAccNum = False Then
                    incomeExpenseRow.Item("Title") = currentString & acc.Number & " : " & acc.Name
                Else
                    incomeExpenseRow.Item("Title") = currentString & acc.Name
                End If
                If acc.Level = intLevel OrElse Not acc.IsSummary Then
                    blnIsSummary = False
                    If acc.NoteNos = "" Then
                        incomeExpenseRow("Notes") = "-"
                    Else
                        incomeExpenseRow("Notes") = acc.NoteNos
                    End If
                    decCurrentbalanceEntityamount = acc.BalanceOn(argEndDate) - acc.BalanceOn(argStartDate)
                    decPastBalanceEntity = acc.BalanceOn(argComparisonEndDate) - acc.BalanceOn(argComparisonStartDate)
                    ' Deductible shares are collected as in CreateDataset, at PercentageDeduction
                    ' percent of each movement.
                    If Not acc.PercentageDeduction = 0 Then
                        decEntityCurrentPCT += (decCurrentbalanceEntityamount * (acc.PercentageDeduction / 100))
                        decEntityPastPCT += (decPastBalanceEntity * (acc.PercentageDeduction / 100))
                    End If

                    decCurrentbalanceConsoAmount = 0
                    DecPastBalanceConso = 0
                    '''''''' Consolidate account balances of various entities
                    For Each cEntity As Entity In argEntityList
                        GlobalValues.CurrentEntity = cEntity
                        Dim currentAcc As Account = Nothing
                        ' The lookup goes through GlobalValues.CurrentEntity, which was set to
                        ' cEntity on the line before.
                        currentAcc = GlobalValues.CurrentEntity.AccountCollection.GetObjectById(acc.ID)
                        decCurrentbalanceConsoAmount += currentAcc.BalanceOn(argEndDate) - currentAcc.BalanceOn(argStartDate)
                        DecPastBalanceConso += currentAcc.BalanceOn(argComparisonEndDate) - currentAcc.BalanceOn(argComparisonStartDate)
                        If Not currentAcc.PercentageDeduction = 0 Then
                            decConsoCurrentPCT += ((currentAcc.BalanceOn(argEndDate) - currentAcc.BalanceOn(argStartDate)) * (currentAcc.PercentageDeduction / 100))
                            decConsoPastPCT += ((currentAcc.BalanceOn(argComparisonEndDate) - currentAcc.BalanceOn(argComparisonStartDate)) * (currentAcc.PercentageDeduction / 100))
                        End If
                    Next

                    GlobalValues.CurrentEntity = argMakeCurrent
                    If hideZeros = True AndAlso decCurrentbalanceEntityamount = 0 AndAlso decPastBalanceEntity = 0 AndAlso decCurrentbalanceConsoAmount = 0 AndAlso DecPastBalanceConso = 0 Then
                        blnHasControlOver = False
                    End If

                    ' Expense rows use the same divisor as income rows, so an expense of 20,000
                    ' against entity income of 80,000 shows 25.
                    incomeExpenseRow.Item("EntityCurrent") = Utilities.FormatNumberForAccounting((decCurrentbalanceEntityamount / decEntityIncome) * 100)
                    If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
                        incomeExpenseRow.Item("EntityPast") = Utilities.FormatNumberForAccounting((decPastBalanceEntity / decEntityIncomePast) * 100)
                    End If
                    If ArgBlnShowConsolidated = True Then
                        incomeExpenseRow.Item("ConsolidatedCurrent") = Utilities.FormatNumberForAccounting((decCurrentbalanceConsoAmount / decConsoIncome) * 100)
                        If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
                            incomeExpenseRow.Item("ConsolidatedPast") = Utilities.FormatNumberForAccounting((DecPastBalanceConso / decConsoIncomePast) * 100)
                        End If
                    End If

                    '********* Adding current values to the total value of the row
                    decExpensesConsopastTotal = decExpensesConsopastTotal + (DecPastBalanceConso)
                    decExpensesConsoCurrentTotal = decExpensesConsoCurrentTotal + (decCurrentbalanceConsoAmount)
                    decExpensesEntityPastTotal = decExpensesEntityPastTotal + (decPastBalanceEntity)
                    decExpensesEntityCurrentTotal = decExpensesEntityCurrentTotal + (decCurrentbalanceEntityamount)

                End If


                ' Header test for summary expense accounts, the same as for income headers.
                If blnIsSummary = True AndAlso hideZeros = True Then
                    decCurrentbalanceEntityamount = acc.BalanceOn(argEndDate) - acc.BalanceOn(argStartDate)
                    decPastBalanceEntity = acc.BalanceOn(argComparisonEndDate) - acc.BalanceOn(argComparisonStartDate)

                    decCurrentbalanceConsoAmount = 0
                    DecPastBalanceConso = 0
                    '''''''' Consolidate account balances of various entities
                    For Each cEntity As Entity In argEntityList
                        GlobalValues.CurrentEntity = cEntity
                        Dim currentAcc As Account = cEntity.AccountCollection.GetObjectById(acc.ID)
                        decCurrentbalanceConsoAmount += currentAcc.BalanceOn(argEndDate) - currentAcc.BalanceOn(argStartDate)
                        DecPastBalanceConso += currentAcc.BalanceOn(argComparisonEndDate) - currentAcc.BalanceOn(argComparisonStartDate)
                    Next

                    GlobalValues.CurrentEntity = argMakeCurrent
                    If decCurrentbalanceEntityamount = 0 AndAlso decPastBalanceEntity = 0 AndAlso decCurrentbalanceConsoAmount = 0 AndAlso DecPastBalanceConso = 0 Then
                        blnHasControlOver = False
                    End If
                End If
                If blnHasControlOver = True Then
                    proftAndloss.Tables(0).Rows.Add(incomeExpenseRow)
                End If

            End If
        Next

        '****** Compute total income and expenses
        Dim newRow As DataRow
        newRow = proftAndloss.Tables(0).NewRow
        newRow.Item("Category") = "Income"
        newRow.Item("TotalTitle") = "Total Income"
        If ArgBlnShowConsolidated = True Then
            ' Because the first pass used the same account filter, this ratio is 100 for every
            ' period shown.
            newRow.Item("TotalConsolidatedCurrent") = Utilities.FormatNumberForAccounting((decIncomeConsoCurrentTotal / decConsoIncome) * 100)
            If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
                newRow.Item("TotalConsolidatedPast") = Utilities.FormatNumberForAccounting((decIncomeConsoPastTotal / decConsoIncomePast) * 100)
            End If
        End If
        newRow.Item("TotalEntityCurrent") = Utilities.FormatNumberForAccounting((decIncomeEntityCurrentTotal / decEntityIncome) * 100)

        If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
            newRow.Item("TotalEntityPast") = Utilities.FormatNumberForAccounting((decIncomeEntityPastTotal / decEntityIncomePast) * 100)
        End If
        proftAndloss.Tables(0).Rows.Add(newRow)

        newRow = proftAndloss.Tables(0).NewRow
        newRow.Item("Category") = "Expense"
        newRow.Item("TotalTitle") = "Total Expenses"
        If ArgBlnShowConsolidated = True Then
            ' Total expenses as a share of income: 30,000 of expenses against 80,000 of income
            ' gives 37.5.
            newRow.Item("TotalConsolidatedCurrent") = Utilities.FormatNumberForAccounting((decExpensesConsoCurrentTotal / decConsoIncome) * 100)
            If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
                newRow.Item("TotalConsolidatedPast") = Utilities.FormatNumberForAccounting((decExpensesConsopastTotal / decConsoIncomePast) * 100)
            End If
        End If

        newRow.Item("TotalEntityCurrent") = Utilities.FormatNumberForAccounting((decExpensesEntityCurrentTotal / decEntityIncome) * 100)
        If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
            newRow.Item("TotalEntityPast") = Utilities.FormatNumberForAccounting((decExpensesEntityPastTotal / decEntityIncomePast) * 100)
        End If
        proftAndloss.Tables(0).Rows.Add(newRow)

        newRow = proftAndloss.Tables(0).NewRow
        newRow.Item("ProfitBeforeTaxTitle") = "Profit Before Tax Expense"

        Dim decProfitbeforetaxconsolidatedcurrent As Decimal
        Dim decProfitbeforetaxuntiyCurrent As Decimal
        Dim decProfitbeforetaxconsolidatedPast As Decimal
        Dim decProfitbeforetaxuntiypast As Decimal

        ' Before-tax profit is kept as an amount, and each cell then divides it by its income
        ' total: 50,000 of 80,000 gives 62.5.
        decProfitbeforetaxconsolidatedcurrent = decIncomeConsoCurrentTotal - decExpensesConsoCurrentTotal
        decProfitbeforetaxuntiyCurrent = decIncomeEntityCurrentTotal - decExpensesEntityCurrentTotal
        decProfitbeforetaxconsolidatedPast = decIncomeConsoPastTotal - decExpensesConsopastTotal
        decProfitbeforetaxuntiypast = decIncomeEntityPastTotal - decExpensesEntityPastTotal

        If ArgBlnShowConsolidated = True Then
            newRow.Item("ProfitBeforeTaxConsolidatedCurrent") = Utilities.FormatNumberForAccounting((decProfitbeforetaxconsolidatedcurrent / decConsoIncome) * 100)
            If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
                newRow.Item("ProfitBeforeTaxConsolidatedPast") = Utilities.FormatNumberForAccounting((decProfitbeforetaxconsolidatedPast / decConsoIncomePast) * 100)
            End If
        End If

        newRow.Item("ProfitBeforeTaxEntityCurrent") = Utilities.FormatNumberForAccounting((decProfitbeforetaxuntiyCurrent / decEntityIncome) * 100)
        If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
            newRow.Item("ProfitBeforeTaxEntityPast") = Utilities.FormatNumberForAccounting((decProfitbeforetaxuntiypast / decEntityIncomePast) * 100)
        End If
        frmProg.UpdateSetMessageValue("Calculating Taxes for " & argMakeCurrent.Name, 75)

        'Calculate tax amount for the entity using the tax schedule and hash it
        decCurrentbalanceConsoAmount = 0
        DecPastBalanceConso = 0
        decCurrentbalanceEntityamount = 0
        decPastBalanceEntity = 0
        decTaxableAmount = 0

        Dim decTotalEntityTaxCurrent As Decimal = 0
        Dim decTotalEntityTaxPast As Decimal = 0
        Dim decProfitAfterTaxEntityCurrent As Decimal = 0
        Dim decProfitAfterTaxEntityPast As Decimal = 0

        ' Entity tax is computed, and the provision and profit after tax written, whether or not
        ' argBlnShowTaxes is set.
        GetEntityTaxableAmounts(argMakeCurrent, argStartDate, argEndDate, argComparisonStartDate, argComparisonEndDate, decTotalEntityTaxCurrent, decTotalEntityTaxPast)
        ' Taken before GetConsolidatedTaxableAmounts reuses decTotalEntityTaxCurrent and
        ' decTotalEntityTaxPast, which it leaves holding the last listed entity's tax.
        decProfitAfterTaxEntityCurrent = decProfitbeforetaxuntiyCurrent - decTotalEntityTaxCurrent
        decProfitAfterTaxEntityPast = decProfitbeforetaxuntiypast - decTotalEntityTaxPast

        '--------------Tax Deferred Income-----------------------
        Dim decTotalTaxDeferred As Decimal = 0
        Dim decTotalTaxDeferredPast As Decimal = 0

        Dim dateArr As ArrayList
        Dim compLine As ComponentLine

        ' Tax-deferred income is summed as in CreateDataset, but it is stored as a plain amount,
        ' not as a percentage of income.
        dateArr = Utilities.GetComponentLinesBetweenDatesWithTaxDeferredIncome(argStartDate, argEndDate)
        For Each compLine In dateArr
            decTotalTaxDeferred += compLine.Amount
        Next

        ' Runs with Date.MinValue for both dates when no comparison period was given; the value is
        ' written only when one was.
        dateArr = Utilities.GetComponentLinesBetweenDatesWithTaxDeferredIncome(argComparisonStartDate, argComparisonEndDate)
        For Each compLine In dateArr
            decTotalTaxDeferredPast += compLine.Amount
        Next

        Dim decProfitAfterTaxConsolidatedCurrent As Decimal = 0
        Dim decProfitAfterTaxConsoidatedPast As Decimal = 0
        Dim decTaxDeferredConsolidatedCurrent As Decimal = 0
        Dim decTaxDeferredConsolidatedPast As Decimal = 0

        If ArgBlnShowConsolidated = True Then
            frmProg.UpdateSetMessageValue("Calculating Taxes for consolidated accounts ", 90)
        End If

        Dim decTotalConsCurrProvision As Decimal = 0
        Dim decTotalConsPastProvision As Decimal = 0
        ' Called in every case, but its outputs are written only when ArgBlnShowConsolidated is
        ' set.
        GetConsolidatedTaxableAmounts(argMakeCurrent, argEntityList, argStartDate, argEndDate, argComparisonStartDate, argComparisonEndDate, decTotalEntityTaxCurrent, decTotalEntityTaxPast, decProfitAfterTaxConsolidatedCurrent, decProfitAfterTaxConsoidatedPast, decTaxDeferredConsolidatedCurrent, decTaxDeferredConsolidatedPast, decTotalConsCurrProvision, decTotalConsPastProvision)

        newRow.Item("ProvisionForTaxTitle") = "Provision for Tax"
        ' The provision percentage is entity tax over entity income: 12,000 against 80,000 gives
        ' 15.
        newRow.Item("ProvisionForTaxEntityCurrent") = Utilities.FormatNumberForAccounting(((decProfitbeforetaxuntiyCurrent - decProfitAfterTaxEntityCurrent) / decEntityIncome) * 100)
        If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
            newRow.Item("ProvisionForTaxEntityPast") = Utilities.FormatNumberForAccounting(((decProfitbeforetaxuntiypast - decProfitAfterTaxEntityPast) / decEntityIncomePast) * 100)
        End If

        If ArgBlnShowConsolidated = True Then
            ' The consolidated provision is the sum of entity taxes over consolidated income; for
            ' example, 16,000 of 100,000 gives 16.
            newRow.Item("ProvisionForTaxConsolidatedCurrent") = Utilities.FormatNumberForAccounting((decTotalConsCurrProvision / decConsoIncome) * 100)
            ' Consolidated profit after tax comes straight from the sum built by
            ' GetConsolidatedTaxableAmounts, which is each entity's before-tax profit less its
            ' tax; tax-deferred income is not added.
            newRow.Item("ProfitAfterTaxConsolidatedCurrent") = Utilities.FormatNumberForAccounting(((decProfitAfterTaxConsolidatedCurrent) / decConsoIncome) * 100)
            ' The consolidated tax-deferred cell holds an amount, not a percentage.
            newRow.Item("TaxDeferredConsolidatedCurrent") = Utilities.FormatNumberForAccounting(decTaxDeferredConsolidatedCurrent)
            If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
                newRow.Item("ProvisionForTaxConsolidatedPast") = Utilities.FormatNumberForAccounting((decTotalConsPastProvision / decConsoIncomePast) * 100)
                newRow.Item("ProfitAfterTaxConsolidatedPast") = Utilities.FormatNumberForAccounting(((decProfitAfterTaxConsoidatedPast) / decConsoIncomePast) * 100)
                newRow.Item("TaxDeferredConsolidatedPast") = Utilities.FormatNumberForAccounting(decTaxDeferredConsolidatedPast)
            End If

        End If

        newRow.Item("ProfitAfterTaxTitle") = "Profit After Tax Expense"
        ' Entity profit after tax is before-tax profit less tax, divided by entity income, and
        ' tax-deferred income is not added here. Example: 50,000 - 12,000 = 38,000, which against
        ' 80,000 gives 47.5.
        newRow.Item("ProfitAfterTaxEntityCurrent") = Utilities.FormatNumberForAccounting((decProfitAfterTaxEntityCurrent / decEntityIncome) * 100)
        If argComparisonStartDate <> Nothing AndAlso argComparisonEndDate <> Nothing Then
            newRow.Item("ProfitAfterTaxEntityPast") = Utilities.FormatNumberForAccounting((decProfitAfterTaxEntityPast / decEntityIncomePast) * 100)
            newRow.Item("TaxDeferredEntityPast") = Utilities.FormatNumberForAccounting(decTotalTaxDeferredPast)
        End If
        newRow.Item("TaxDeferredTitle") = "Tax Deferred Income"
        ' Current tax-deferred income is written as an amount in every case.
        newRow.Item("TaxDeferredEntityCurrent") = Utilities.FormatNumberForAccounting(decTotalTaxDeferred)

        ' The summary row is added last, after the two total rows.
        proftAndloss.Tables(0).Rows.Add(newRow)
        ' Leaves the reporting entity current on a normal return, as the early-exit paths also do.
        GlobalValues.CurrentEntity = argMakeCurrent
        Return proftAndloss
    End Function

End Class
