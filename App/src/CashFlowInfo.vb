''' <summary>
''' Builds the data set for a cash-flow report covering one entity, with optional consolidated
''' figures across a list of entities, for a current period and an optional comparison period.
''' GetCashFlowDataSet first zeroes the shared running totals. It then calls GetCashStartEndRows for
''' per-account opening and closing balances (groups A and D) and GetCashInOutRows for
''' per-transaction receipts and payments (groups B and C); both helpers add to those totals as they
''' create CashFlow rows. The two results are merged, and one GroupDetails row per group is filled
''' from the totals. The totals therefore only hold this report's values between the reset and the
''' end of GetCashFlowDataSet, and while a helper runs, GlobalValues.CurrentEntity is switched to
''' each entity in turn and put back afterwards.
''' </summary>
Public Class CashFlowInfo

    ''' <summary>
    ''' Running balance totals, split by consolidated versus the selected entity and by current
    ''' versus past period. Being Shared, there is one copy of each per class rather than per call,
    ''' and every call to GetCashFlowDataSet starts by setting them back to zero.
    ''' </summary>
    Private Shared DecConsoCurrentStartCashTotal, DecConsoPastStartCashTotal As Decimal
    Private Shared DecConsoCurrentEndCashTotal, DecConsoPastEndCashTotal As Decimal
    Private Shared DecEntCurrentStartCashTotal, DecEntPastStartCashTotal As Decimal
    Private Shared DecEntCurrentEndCashTotal, DecEntPastEndCashTotal As Decimal

    ''' <summary>
    ''' Running receipt and payment totals with the same split. Cash-out totals are accumulated as
    ''' positive numbers even though the matching rows show negative amounts.
    ''' </summary>
    Private Shared DecConsoCurrentCashInTotal, DecConsoPastCashInTotal As Decimal
    Private Shared DecConsoCurrentCashOutTotal, DecConsoPastCashOutTotal As Decimal
    Private Shared DecEntCurrentCashInTotal, DecEntPastCashInTotal As Decimal
    Private Shared DecEntCurrentCashOutTotal, DecEntPastCashOutTotal As Decimal

    ''' <summary>
    ''' Entry point: returns a CashFlowSet whose CashFlow table holds the detail rows and whose
    ''' GroupDetails table holds four summary rows keyed "A" to "D". ArgArrEntities supplies every
    ''' entity that is read, while ArgEntity selects whose figures fill the entity columns.
    ''' Past-period values appear only when both past dates are set. ArgRef is used here for
    ''' progress messages only.
    ''' </summary>
    Public Shared Function GetCashFlowDataSet(ByVal ArgArrEntities As ArrayList, ByVal ArgEntity As Entity, ByRef ArgRef As FrmReportProgress, _
                                              ByVal ArgCurrStartDate As Date, ByVal ArgCurrEndDate As Date, ByVal ArgPastStartDate As Date, _
                                              ByVal ArgPastEndDate As Date, ByVal ArgBlnIncludeConsolidated As Boolean, _
                                              ByVal ArgBlnShowTransactionNumbers As Boolean) As CashFlowSet

        'reset all cash total variables...
        DecConsoCurrentStartCashTotal = 0
        DecConsoPastStartCashTotal = 0
        DecConsoCurrentEndCashTotal = 0
        DecConsoPastEndCashTotal = 0
        DecEntCurrentStartCashTotal = 0
        DecEntPastStartCashTotal = 0
        DecEntCurrentEndCashTotal = 0
        DecEntPastEndCashTotal = 0

        DecConsoCurrentCashInTotal = 0
        DecConsoPastCashInTotal = 0
        DecConsoCurrentCashOutTotal = 0
        DecConsoPastCashOutTotal = 0
        DecEntCurrentCashInTotal = 0
        DecEntPastCashInTotal = 0
        DecEntCurrentCashOutTotal = 0
        DecEntPastCashOutTotal = 0

        ' The progress messages are sent in the same order as the stages below: balances, then
        ' receipts and payments, then assembling the result.
        ArgRef.UpdateSetProgress("Checking Cash Balances...")

        'get details of cash balances...
        Dim RowGrpEndCash As CashFlowSet.GroupDetailsRow

        ' This call must come after the reset above, because it adds to the balance totals that
        ' the A and D group rows read later.
        Dim DatStartEnd As CashFlowSet = GetCashStartEndRows(ArgArrEntities, ArgEntity, ArgRef, ArgCurrStartDate, ArgCurrEndDate, ArgPastStartDate, ArgPastEndDate, ArgBlnIncludeConsolidated)

        ArgRef.UpdateSetProgress("Checking Receipts and Payments...")

        'get receipts and payments...
        Dim DatInOut As CashFlowSet = GetCashInOutRows(ArgArrEntities, ArgEntity, ArgRef, ArgCurrStartDate, ArgCurrEndDate, ArgPastStartDate, ArgPastEndDate, ArgBlnIncludeConsolidated, ArgBlnShowTransactionNumbers)

        ' By this point both helpers have run, so every shared total is final and the group rows
        ' can be built from it.
        ArgRef.UpdateSetProgress("Sorting data...")

        Dim RowGrpCashIn, RowGrpCashOut As CashFlowSet.GroupDetailsRow

        'create the cashflowset...
        Dim DatFinal As New CashFlowSet

        ' An exception from either merge is passed on to the caller, so no report is built from
        ' partial data.
        DatFinal.Merge(DatStartEnd)
        ' The detail rows from both helpers end up in one CashFlow table, told apart only by their
        ' GrpID of A, B, C or D.
        DatFinal.Merge(DatInOut)

        'add other rows to the group-level table... create the starting cash balance bit...
        Dim RowGrpStartingCash As CashFlowSet.GroupDetailsRow = DatFinal.GroupDetails.NewGroupDetailsRow

        'set the GrpID fields to specify the rows they belong with in the groupinfo datatable...
        RowGrpStartingCash.GrpID = "A"
        ' The GrpID values written to the group rows must match the ones the helpers put on the
        ' detail rows, or the report cannot pair each group header with its details.
        RowGrpStartingCash.GrpName = "Starting Cash Balance"
        ' The period header reads start date, " to ", end date, a blank line, then the currency
        ' symbol from ArgEntity's culture. For example, a quarter ending 31 March followed by the
        ' symbol, each piece on its own line.
        RowGrpStartingCash.CurrPeriod = FormatDateAsString(ArgCurrStartDate) & vbNewLine & " to " & vbNewLine & FormatDateAsString(ArgCurrEndDate) & vbNewLine & vbNewLine & ArgEntity.CultureInfo.NumberFormat.CurrencySymbol

        ' Consolidated totals are written only when consolidation is requested; otherwise those
        ' columns keep whatever the typed row defaults to.
        If ArgBlnIncludeConsolidated = True Then RowGrpStartingCash.GrpConsolidatedCurrTotal = FormatNumberForAccounting(DecConsoCurrentStartCashTotal)
        RowGrpStartingCash.GrpEntityCurrTotal = FormatNumberForAccounting(DecEntCurrentStartCashTotal)

        ' A Date left at Nothing equals #12:00:00 AM#, so the comparison columns are filled only
        ' when the caller sets both past dates. If either one is Nothing, PastPeriod and the past
        ' totals stay unset on every group row.
        If ArgPastStartDate <> #12:00:00 AM# AndAlso ArgPastEndDate <> #12:00:00 AM# Then
            RowGrpStartingCash.PastPeriod = FormatDateAsString(ArgPastStartDate) & vbNewLine & " to " & vbNewLine & FormatDateAsString(ArgPastEndDate) & vbNewLine & vbNewLine & ArgEntity.CultureInfo.NumberFormat.CurrencySymbol

            If ArgBlnIncludeConsolidated = True Then RowGrpStartingCash.GrpConsolidatedPastTotal = FormatNumberForAccounting(DecConsoPastStartCashTotal)
            RowGrpStartingCash.GrpEntityPastTotal = FormatNumberForAccounting(DecEntPastStartCashTotal)
        End If

        ' Group rows are added in the order A, B, C, D, matching the report sections: starting
        ' cash, inflows, outflows and ending cash.
        DatFinal.GroupDetails.Rows.Add(RowGrpStartingCash)

        RowGrpCashIn = DatFinal.GroupDetails.NewGroupDetailsRow

        'set the GrpID fields to specify the rows they belong with in the groupinfo datatable...
        RowGrpCashIn.GrpID = "B"
        RowGrpCashIn.GrpName = "Cash Inflows"
        RowGrpCashIn.CurrPeriod = FormatDateAsString(ArgCurrStartDate) & vbNewLine & " to " & vbNewLine & FormatDateAsString(ArgCurrEndDate) & vbNewLine & vbNewLine & ArgEntity.CultureInfo.NumberFormat.CurrencySymbol

        ' DecConsoCurrentCashInTotal is the sum of positive NetCashMovement values across all
        ' entities. Opening-balance transactions are left out of it.
        If ArgBlnIncludeConsolidated = True Then RowGrpCashIn.GrpConsolidatedCurrTotal = FormatNumberForAccounting(DecConsoCurrentCashInTotal)
        RowGrpCashIn.GrpEntityCurrTotal = FormatNumberForAccounting(DecEntCurrentCashInTotal)

        If ArgPastStartDate <> #12:00:00 AM# AndAlso ArgPastEndDate <> #12:00:00 AM# Then
            RowGrpCashIn.PastPeriod = FormatDateAsString(ArgPastStartDate) & vbNewLine & " to " & vbNewLine & FormatDateAsString(ArgPastEndDate) & vbNewLine & vbNewLine & ArgEntity.CultureInfo.NumberFormat.CurrencySymbol

            If ArgBlnIncludeConsolidated = True Then RowGrpCashIn.GrpConsolidatedPastTotal = FormatNumberForAccounting(DecConsoPastCashInTotal)
            RowGrpCashIn.GrpEntityPastTotal = FormatNumberForAccounting(DecEntPastCashInTotal)
        End If

        DatFinal.GroupDetails.Rows.Add(RowGrpCashIn)

        RowGrpCashOut = DatFinal.GroupDetails.NewGroupDetailsRow

        'set the GrpID fields to specify the rows they belong with in the groupinfo datatable...
        RowGrpCashOut.GrpID = "C"
        RowGrpCashOut.GrpName = "Cash Outflows"
        RowGrpCashOut.CurrPeriod = FormatDateAsString(ArgCurrStartDate) & vbNewLine & " to " & vbNewLine & FormatDateAsString(ArgCurrEndDate) & vbNewLine & vbNewLine & ArgEntity.CultureInfo.NumberFormat.CurrencySymbol

        ' Outflow totals are already positive here. For example, payments of -100 and -250 leave
        ' DecEntCurrentCashOutTotal at 350, while the detail rows show -100 and -250.
        If ArgBlnIncludeConsolidated = True Then RowGrpCashOut.GrpConsolidatedCurrTotal = FormatNumberForAccounting(DecConsoCurrentCashOutTotal)
        RowGrpCashOut.GrpEntityCurrTotal = FormatNumberForAccounting(DecEntCurrentCashOutTotal)

        If ArgPastStartDate <> #12:00:00 AM# AndAlso ArgPastEndDate <> #12:00:00 AM# Then
            RowGrpCashOut.PastPeriod = FormatDateAsString(ArgPastStartDate) & vbNewLine & " to " & vbNewLine & FormatDateAsString(ArgPastEndDate) & vbNewLine & vbNewLine & ArgEntity.CultureInfo.NumberFormat.CurrencySymbol

            If ArgBlnIncludeConsolidated = True Then RowGrpCashOut.GrpConsolidatedPastTotal = FormatNumberForAccounting(DecConsoPastCashOutTotal)
            RowGrpCashOut.GrpEntityPastTotal = FormatNumberForAccounting(DecEntPastCashOutTotal)
        End If

        DatFinal.GroupDetails.Rows.Add(RowGrpCashOut)

        RowGrpEndCash = DatFinal.GroupDetails.NewGroupDetailsRow

        'set the GrpID fields to specify the rows they belong with in the groupinfo datatable...
        RowGrpEndCash.GrpID = "D"
        RowGrpEndCash.GrpName = "Ending Cash Balance"
        RowGrpEndCash.CurrPeriod = FormatDateAsString(ArgCurrStartDate) & vbNewLine & " to " & vbNewLine & FormatDateAsString(ArgCurrEndDate) & vbNewLine & vbNewLine & ArgEntity.CultureInfo.NumberFormat.CurrencySymbol

        ' The ending totals come from balances queried the day after each period's end, summed per
        ' account by GetCashStartEndRows.
        If ArgBlnIncludeConsolidated = True Then RowGrpEndCash.GrpConsolidatedCurrTotal = FormatNumberForAccounting(DecConsoCurrentEndCashTotal)
        RowGrpEndCash.GrpEntityCurrTotal = FormatNumberForAccounting(DecEntCurrentEndCashTotal)

        If ArgPastStartDate <> #12:00:00 AM# AndAlso ArgPastEndDate <> #12:00:00 AM# Then
            RowGrpEndCash.PastPeriod = FormatDateAsString(ArgPastStartDate) & vbNewLine & " to " & vbNewLine & FormatDateAsString(ArgPastEndDate) & vbNewLine & vbNewLine & ArgEntity.CultureInfo.NumberFormat.CurrencySymbol

            If ArgBlnIncludeConsolidated = True Then RowGrpEndCash.GrpConsolidatedPastTotal = FormatNumberForAccounting(DecConsoPastEndCashTotal)
            RowGrpEndCash.GrpEntityPastTotal = FormatNumberForAccounting(DecEntPastEndCashTotal)
        End If

        DatFinal.GroupDetails.Rows.Add(RowGrpEndCash)
        ' AcceptChanges marks every merged and added row as unchanged, so the returned set carries
        ' no pending row states.
        DatFinal.AcceptChanges()

        Return DatFinal

    End Function

    ''' <summary>
    ''' Adds two CashFlow rows for every bank account of every entity: one in group A with the
    ''' balance at the start of each period, and one in group D with the balance queried the day
    ''' after each period's end. Amounts from all entities go into the consolidated columns and
    ''' totals. Only accounts of the entity named like ArgEntity feed the entity columns and totals;
    ''' accounts of other entities show a formatted zero there.
    ''' </summary>
    Private Shared Function GetCashStartEndRows(ByVal ArgArrEntities As ArrayList, ByVal ArgEntity As Entity, ByRef ArgRef As FrmReportProgress, ByVal ArgCurrStartDate As Date, ByVal ArgCurrEndDate As Date, ByVal ArgPastStartDate As Date, ByVal ArgPastEndDate As Date, ByVal ArgBlnIncludeConsolidated As Boolean) As CashFlowSet

        Dim DatCashFlows As New CashFlowSet

        ' The current entity is saved so it can be restored in Finally, whatever happens in the
        ' loops.
        Dim OldEntity As Entity = GlobalValues.CurrentEntity

        ' An exception anywhere in the loops is passed on to the caller, and Finally still restores
        ' CurrentEntity.
        Try
            ' Entities are matched to ArgEntity by Name, not by reference. Two entities sharing a
            ' name would both count toward the entity columns.
            For Each Ent As Entity In ArgArrEntities

                GlobalValues.CurrentEntity = Ent

                ' An entity with no bank accounts adds no rows, and its balances do not appear
                ' anywhere.
                For Each Acc As BankAccount In Ent.BankAccountCollection.Items

                    'start balance values...
                    Dim DecCurr As Decimal = 0
                    Dim DecPast As Decimal = 0

                    ' The A row is labelled with the account name only; no date or reference
                    ' fields are set on balance rows.
                    Dim DateGroupRow As CashFlowSet.CashFlowRow = DatCashFlows.CashFlow.NewCashFlowRow

                    DateGroupRow.GrpID = "A"
                    DateGroupRow.GrpTransBankDetail = Acc.Name

                    'current...
                    DecCurr = Acc.MorningBalance(ArgCurrStartDate)
                    ' DecCurr is read whether or not consolidation is on, because the entity
                    ' branch below uses the same value.
                    If ArgBlnIncludeConsolidated = True Then
                        DateGroupRow.ConsolidatedCurrAmount = FormatNumberForAccounting(DecCurr)
                        DecConsoCurrentStartCashTotal += DecCurr
                    End If

                    'past...
                    If ArgPastStartDate <> #12:00:00 AM# AndAlso ArgPastEndDate <> #12:00:00 AM# Then
                        ' The past start balance is read only when a comparison period exists;
                        ' otherwise DecPast stays 0 and is never written to a row.
                        DecPast = Acc.MorningBalance(ArgPastStartDate)
                        If ArgBlnIncludeConsolidated = True Then
                            DateGroupRow.ConsolidatedPastAmount = FormatNumberForAccounting(DecPast)
                            DecConsoPastStartCashTotal += DecPast
                        End If
                    End If

                    'entity...
                    If Ent.Name.Equals(ArgEntity.Name) = True Then
                        ' The entity columns reuse DecCurr and DecPast from above, so the
                        ' consolidated and entity figures for the same account always agree.
                        DateGroupRow.EntityCurrAmount = FormatNumberForAccounting(DecCurr)
                        DecEntCurrentStartCashTotal += DecCurr
                        If ArgPastStartDate <> #12:00:00 AM# AndAlso ArgPastEndDate <> #12:00:00 AM# Then
                            DateGroupRow.EntityPastAmount = FormatNumberForAccounting(DecPast)
                            DecEntPastStartCashTotal += DecPast
                        End If
                    Else
                        ' Accounts of other entities still get a row, with a formatted zero in the
                        ' entity columns, so that the consolidated figures have a row to appear
                        ' on.
                        DateGroupRow.EntityCurrAmount = FormatNumberForAccounting(0)
                        If ArgPastStartDate <> #12:00:00 AM# AndAlso ArgPastEndDate <> #12:00:00 AM# Then
                            DateGroupRow.EntityPastAmount = FormatNumberForAccounting(0)
                        End If
                    End If

                    ' The A row is added before the D row is created, so each account's opening
                    ' row always comes before its closing row in the table.
                    DatCashFlows.CashFlow.Rows.Add(DateGroupRow)

                    Dim DecStartBal, DecEndBal As Decimal

                    'end balance values...
                    Dim TransGrp As CashFlowSet.CashFlowRow = DatCashFlows.CashFlow.NewCashFlowRow

                    ' Group D mirrors group A for the period ends. The variable names DecStartBal
                    ' and DecEndBal refer to the current and past end balances respectively.
                    TransGrp.GrpID = "D"
                    TransGrp.GrpTransBankDetail = Acc.Name

                    'current...
                    DecStartBal = Acc.MorningBalance(ArgCurrEndDate.AddDays(1))

                    ' The current end balance is queried for ArgCurrEndDate plus one day. For
                    ' example, a period ending 31 March is queried for 1 April.
                    If ArgBlnIncludeConsolidated = True Then
                        TransGrp.ConsolidatedCurrAmount = FormatNumberForAccounting(DecStartBal)
                        DecConsoCurrentEndCashTotal += DecStartBal
                    End If

                    'past...
                    If ArgPastStartDate <> #12:00:00 AM# AndAlso ArgPastEndDate <> #12:00:00 AM# Then
                        ' The past end balance is taken the same way, one day after
                        ' ArgPastEndDate, and only when a comparison period exists.
                        DecEndBal = Acc.MorningBalance(ArgPastEndDate.AddDays(1))
                        If ArgBlnIncludeConsolidated = True Then
                            TransGrp.ConsolidatedPastAmount = FormatNumberForAccounting(DecEndBal)
                            DecConsoPastEndCashTotal += DecEndBal
                        End If
                    End If

                    'entity...
                    If Ent.Name.Equals(ArgEntity.Name) = True Then
                        ' As with the A row, only the matching entity's closing balances feed the
                        ' entity columns and totals.
                        TransGrp.EntityCurrAmount = FormatNumberForAccounting(DecStartBal)
                        DecEntCurrentEndCashTotal += DecStartBal
                        If ArgPastStartDate <> #12:00:00 AM# AndAlso ArgPastEndDate <> #12:00:00 AM# Then
                            TransGrp.EntityPastAmount = FormatNumberForAccounting(DecEndBal)
                            DecEntPastEndCashTotal += DecEndBal
                        End If
                    Else
                        TransGrp.EntityCurrAmount = FormatNumberForAccounting(0)
                        If ArgPastStartDate <> #12:00:00 AM# AndAlso ArgPastEndDate <> #12:00:00 AM# Then
                            TransGrp.EntityPastAmount = FormatNumberForAccounting(0)
                        End If
                    End If

                    ' At this point each account has added exactly two rows, one for group A and
                    ' one for group D.
                    DatCashFlows.CashFlow.Rows.Add(TransGrp)

                Next

            Next

            ' AcceptChanges runs once, after all accounts have been processed, before the set is
            ' returned to be merged.
            DatCashFlows.AcceptChanges()

            Return DatCashFlows

        Finally
            ' Restoring here means callers see the same CurrentEntity afterwards, even when
            ' MorningBalance or a row assignment throws.
            GlobalValues.CurrentEntity = OldEntity
        End Try

    End Function

    ''' <summary>
    ''' Adds one CashFlow row per qualifying transaction and period. Rows with a positive
    ''' NetCashMovement go to group B and rows with a negative one go to group C; a movement of
    ''' exactly zero adds nothing. Reversed transactions and transactions produced by a reversal are
    ''' skipped. Date checks include both ends of each range. When the current and past ranges
    ''' overlap, a transaction in both gets one row for each period.
    ''' </summary>
    Private Shared Function GetCashInOutRows(ByVal ArgArrEntities As ArrayList, ByVal ArgEntity As Entity, ByRef ArgRef As FrmReportProgress, ByVal ArgCurrStartDate As Date, ByVal ArgCurrEndDate As Date, ByVal ArgPastStartDate As Date, ByVal ArgPastEndDate As Date, ByVal ArgBlnIncludeConsolidated As Boolean, ByVal ArgBlnShowTransNos As Boolean) As CashFlowSet

        Dim DatCashFlows As New CashFlowSet

        ' CurrentEntity is saved and restored the same way as in GetCashStartEndRows.
        Dim OldEntity As Entity = GlobalValues.CurrentEntity

        Try
            ' Every transaction of every listed entity is examined. Entities are only filtered
            ' when filling the entity columns, never when deciding whether a row is created.
            For Each Ent As Entity In ArgArrEntities

                GlobalValues.CurrentEntity = Ent

                ' Each transaction goes through the current-period check and then, separately, the
                ' past-period check, so it can produce up to two rows.
                For Each ITran As Transaction In Ent.TransactionCollection.Items

                    'currentperiodcheck...
                    If Date.Compare(ITran.DateMarked, ArgCurrStartDate) >= 0 AndAlso Date.Compare(ITran.DateMarked, ArgCurrEndDate) <= 0 AndAlso ITran.Reversed = False AndAlso ITran.IsProductOfReversal = False Then

                        ' NetCashMovement is read once per check; its sign alone decides between
                        ' group B and group C.
                        Dim IChange As Decimal = ITran.NetCashMovement

                        ' The opening-balance exclusion applies only to inflows. A negative
                        ' opening-balance transaction still falls through to the group C branch.
                        If IChange > 0 Then
                            ' Opening balances are already counted by the group A rows, which is
                            ' why they are kept out of the cash inflows here.
                            If ITran.Type <> TransactionType.OpeningBalance Then
                                Dim DateGroupRow As CashFlowSet.CashFlowRow = DatCashFlows.CashFlow.NewCashFlowRow
                                DateGroupRow.GrpID = "B"
                                DateGroupRow.GrpTransBankRefNo = ITran.ReferenceNumber
                                DateGroupRow.GrpTransBankID = ITran.ID

                                ' Detail text is the memo, or PaymentReceiptJournalType when the
                                ' memo trims to empty, and is prefixed with the ID when
                                ' ArgBlnShowTransNos is set. For example, ID 42 with memo "Rent"
                                ' gives "42, Rent"; a memo of spaces gives "42, " followed by the
                                ' type.
                                If ArgBlnShowTransNos = True Then
                                    If ITran.Memo.Trim.Length <> 0 Then
                                        DateGroupRow.GrpTransBankDetail = ITran.ID & ", " & ITran.Memo
                                    Else
                                        DateGroupRow.GrpTransBankDetail = ITran.ID & ", " & ITran.PaymentReceiptJournalType
                                    End If
                                Else
                                    If ITran.Memo.Trim.Length <> 0 Then
                                        DateGroupRow.GrpTransBankDetail = ITran.Memo
                                    Else
                                        DateGroupRow.GrpTransBankDetail = ITran.PaymentReceiptJournalType
                                    End If
                                End If

                                ' The transaction date appears on its row, formatted the same way
                                ' as the period headers.
                                DateGroupRow.GrpTransBankDate = FormatDateAsString(ITran.DateMarked)

                                ' A current-period row shows a formatted zero in the past columns
                                ' when a comparison period exists, so both columns are filled on
                                ' every row.
                                If ArgBlnIncludeConsolidated = True Then
                                    DateGroupRow.ConsolidatedCurrAmount = FormatNumberForAccounting(IChange)
                                    If ArgPastStartDate <> #12:00:00 AM# AndAlso ArgPastEndDate <> #12:00:00 AM# Then
                                        DateGroupRow.ConsolidatedPastAmount = FormatNumberForAccounting(0)
                                    End If
                                    DecConsoCurrentCashInTotal += IChange
                                End If

                                ' Only the matching entity's transactions add to the entity inflow
                                ' total; others show zero in the entity columns but still count in
                                ' the consolidated total.
                                If Ent.Name.Equals(ArgEntity.Name) = True Then
                                    DateGroupRow.EntityCurrAmount = FormatNumberForAccounting(IChange)
                                    If ArgPastStartDate <> #12:00:00 AM# AndAlso ArgPastEndDate <> #12:00:00 AM# Then DateGroupRow.EntityPastAmount = FormatNumberForAccounting(0)
                                    DecEntCurrentCashInTotal += IChange
                                Else
                                    DateGroupRow.EntityCurrAmount = FormatNumberForAccounting(0)
                                    If ArgPastStartDate <> #12:00:00 AM# AndAlso ArgPastEndDate <> #12:00:00 AM# Then DateGroupRow.EntityPastAmount = FormatNumberForAccounting(0)
                                End If

                                DatCashFlows.CashFlow.Rows.Add(DateGroupRow)
                                ' AcceptChanges is called after every added row here, rather than
                                ' once at the end as in GetCashStartEndRows.
                                DatCashFlows.AcceptChanges()

                            End If
                        ElseIf IChange < 0 Then
                            ' An outflow row keeps the negative IChange in its amount columns;
                            ' only the shared totals flip the sign.
                            Dim TransGrp As CashFlowSet.CashFlowRow = DatCashFlows.CashFlow.NewCashFlowRow
                            TransGrp.GrpID = "C"
                            TransGrp.GrpTransBankRefNo = ITran.ReferenceNumber
                            TransGrp.GrpTransBankID = ITran.ID

                            If ArgBlnShowTransNos = True Then
                                If ITran.Memo.Trim.Length <> 0 Then
                                    TransGrp.GrpTransBankDetail = ITran.ID & ", " & ITran.Memo
                                Else
                                    TransGrp.GrpTransBankDetail = ITran.ID & ", " & ITran.PaymentReceiptJournalType
                                End If
                            Else
                                If ITran.Memo.Trim.Length <> 0 Then
                                    TransGrp.GrpTransBankDetail = ITran.Memo
                                Else
                                    TransGrp.GrpTransBankDetail = ITran.PaymentReceiptJournalType
                                End If
                            End If

                            TransGrp.GrpTransBankDate = FormatDateAsString(ITran.DateMarked)

                            If ArgBlnIncludeConsolidated = True Then
                                TransGrp.ConsolidatedCurrAmount = FormatNumberForAccounting(IChange)
                                If ArgPastStartDate <> #12:00:00 AM# AndAlso ArgPastEndDate <> #12:00:00 AM# Then
                                    TransGrp.ConsolidatedPastAmount = FormatNumberForAccounting(0)
                                End If
                                ' Negating turns a movement of -250 into +250 for
                                ' DecConsoCurrentCashOutTotal.
                                DecConsoCurrentCashOutTotal += -(IChange)
                            End If

                            If Ent.Name.Equals(ArgEntity.Name) = True Then
                                TransGrp.EntityCurrAmount = FormatNumberForAccounting(IChange)
                                If ArgPastStartDate <> #12:00:00 AM# AndAlso ArgPastEndDate <> #12:00:00 AM# Then TransGrp.EntityPastAmount = FormatNumberForAccounting(0)
                                ' The entity outflow total is flipped the same way, and only for
                                ' transactions of the entity that matches ArgEntity by Name.
                                DecEntCurrentCashOutTotal += -(IChange)
                            Else
                                TransGrp.EntityCurrAmount = FormatNumberForAccounting(0)
                                If ArgPastStartDate <> #12:00:00 AM# AndAlso ArgPastEndDate <> #12:00:00 AM# Then TransGrp.EntityPastAmount = FormatNumberForAccounting(0)
                            End If

                            DatCashFlows.CashFlow.Rows.Add(TransGrp)
                            DatCashFlows.AcceptChanges()
                        End If
                    End If

                    'pastperiodcheck...
                    If ArgPastStartDate <> #12:00:00 AM# AndAlso ArgPastEndDate <> #12:00:00 AM# Then
                        ' The past range uses the same inclusive bounds and the same reversal
                        ' filters as the current-period check.
                        If Date.Compare(ITran.DateMarked, ArgPastStartDate) >= 0 AndAlso Date.Compare(ITran.DateMarked, ArgPastEndDate) <= 0 AndAlso ITran.Reversed = False AndAlso ITran.IsProductOfReversal = False Then
                            ' This is a second read of NetCashMovement for the same transaction,
                            ' scoped to the past-period block.
                            Dim IChange As Decimal = ITran.NetCashMovement
                            If IChange > 0 Then
                                If ITran.Type <> TransactionType.OpeningBalance Then
                                    Dim DateGroupRow As CashFlowSet.CashFlowRow = DatCashFlows.CashFlow.NewCashFlowRow
                                    DateGroupRow.GrpID = "B"
                                    DateGroupRow.GrpTransBankRefNo = ITran.ReferenceNumber
                                    DateGroupRow.GrpTransBankID = ITran.ID

                                    If ArgBlnShowTransNos = True Then
                                        If ITran.Memo.Trim.Length <> 0 Then
                                            DateGroupRow.GrpTransBankDetail = ITran.ID & ", " & ITran.Memo
                                        Else
                                            DateGroupRow.GrpTransBankDetail = ITran.ID & ", " & ITran.PaymentReceiptJournalType
                                        End If
                                    Else
                                        If ITran.Memo.Trim.Length <> 0 Then
                                            DateGroupRow.GrpTransBankDetail = ITran.Memo
                                        Else
                                            DateGroupRow.GrpTransBankDetail = ITran.PaymentReceiptJournalType
                                        End If
                                    End If

                                    DateGroupRow.GrpTransBankDate = FormatDateAsString(ITran.DateMarked)

                                    If ArgBlnIncludeConsolidated = True Then
                                        ' For a past-period row the amount goes into the past
                                        ' columns, and the current columns get a formatted zero.
                                        DateGroupRow.ConsolidatedPastAmount = FormatNumberForAccounting(IChange)
                                        DateGroupRow.ConsolidatedCurrAmount = FormatNumberForAccounting(0)
                                        DecConsoPastCashInTotal += IChange
                                    End If

                                    If Ent.Name.Equals(ArgEntity.Name) = True Then
                                        DateGroupRow.EntityPastAmount = FormatNumberForAccounting(IChange)
                                        DateGroupRow.EntityCurrAmount = FormatNumberForAccounting(0)
                                        ' Past inflows from the matching entity add to
                                        ' DecEntPastCashInTotal, which feeds GrpEntityPastTotal on
                                        ' group B.
                                        DecEntPastCashInTotal += IChange
                                    Else
                                        DateGroupRow.EntityPastAmount = FormatNumberForAccounting(0)
                                        DateGroupRow.EntityCurrAmount = FormatNumberForAccounting(0)
                                    End If

                                    DatCashFlows.CashFlow.Rows.Add(DateGroupRow)
                                    DatCashFlows.AcceptChanges()
                                End If
                            ElseIf IChange < 0 Then
                                Dim TransGrp As CashFlowSet.CashFlowRow = DatCashFlows.CashFlow.NewCashFlowRow
                                TransGrp.GrpID = "C"
                                TransGrp.GrpTransBankRefNo = ITran.ReferenceNumber
                                TransGrp.GrpTransBankID = ITran.ID

                                If ArgBlnShowTransNos = True Then
                                    If ITran.Memo.Trim.Length <> 0 Then
                                        TransGrp.GrpTransBankDetail = ITran.ID & ", " & ITran.Memo
                                    Else
                                        TransGrp.GrpTransBankDetail = ITran.ID & ", " & ITran.PaymentReceiptJournalType
                                    End If
                                Else
                                    If ITran.Memo.Trim.Length <> 0 Then
                                        TransGrp.GrpTransBankDetail = ITran.Memo
                                    Else
                                        TransGrp.GrpTransBankDetail = ITran.PaymentReceiptJournalType
                                    End If
                                End If

                                TransGrp.GrpTransBankDate = FormatDateAsString(ITran.DateMarked)

                                If ArgBlnIncludeConsolidated = True Then
                                    TransGrp.ConsolidatedPastAmount = FormatNumberForAccounting(IChange)
                                    TransGrp.ConsolidatedCurrAmount = FormatNumberForAccounting(0)
                                    ' The past outflow total is kept positive by the same negation
                                    ' used for the current period.
                                    DecConsoPastCashOutTotal += -(IChange)
                                End If

                                If Ent.Name.Equals(ArgEntity.Name) = True Then
                                    TransGrp.EntityPastAmount = FormatNumberForAccounting(IChange)
                                    TransGrp.EntityCurrAmount = FormatNumberForAccounting(0)
                                    DecEntPastCashOutTotal += -(IChange)
                                Else
                                    TransGrp.EntityPastAmount = FormatNumberForAccounting(0)
                                    TransGrp.EntityCurrAmount = FormatNumberForAccounting(0)
                                End If

                                ' The row is added only after both its current and past columns
                                ' have been set, whichever period it belongs to.
                                DatCashFlows.CashFlow.Rows.Add(TransGrp)
                                DatCashFlows.AcceptChanges()
                            End If
                        End If
                    End If

                Next

            Next

            ' Unlike GetCashStartEndRows, there is no final AcceptChanges before returning, since
            ' each row was already accepted as it was added.
            Return DatCashFlows

        Finally
            ' CurrentEntity is restored even when an exception escapes the transaction loops.
            GlobalValues.CurrentEntity = OldEntity
        End Try
    End Function

End Class
