''' <summary>
''' Builds the balance sheet dataset. CreateDataset walks the sorted accounts of one entity and
''' turns each active asset, liability or equity account within the detail level into a row with
''' entity figures, plus optional consolidated and comparison-date figures. It then appends a market
''' value provision row and an unallocated profit row. Every balance goes through GetBalance, which
''' reads accounts from the shared GlobalValues.CurrentEntity, so the consolidated helpers make each
''' listed entity current in turn and restore the saved one afterwards. Category and heading totals
''' carry from row to row in local variables, so the order of the sorted account list shapes which
''' totals each row shows.
''' </summary>
Public Class BalanceSheetInfo


    ''' <summary>
    ''' Returns a BalanceSheet whose first table gets one row per listed account, plus up to two
    ''' extra equity rows. A comparison date of Date.MinValue means no comparison, and every Past
    ''' column is then set to an empty string. argDetailLevel both limits which account levels
    ''' appear and decides whether heading totals are filled, which happens only from level 3 up.
    ''' The current entity is left as argMakeCurrent on return.
    ''' </summary>
    Public Shared Function CreateDataset(ByVal argMakeCurrent As Entity, _
                                         ByVal argEntityList As ArrayList, _
                                         ByVal argReportDate As Date, _
                                         ByVal argHideAccountNumbers As Boolean, _
                                         ByVal argDetailLevel As Integer, _
                                         ByVal argUseMarketValues As Boolean, _
                                         ByVal argComparisonDate As Date, _
                                         ByVal argConsolidated As Boolean, _
                                         ByRef frmProg As FrmReportProgress) As BalanceSheet

        ' This must come first, because the market value helpers, IsIncreaseInMktValueAccount and
        ' GetBalance all read GlobalValues.CurrentEntity, and the consolidated helpers restore
        ' whatever entity is current at this point.
        GlobalValues.CurrentEntity = argMakeCurrent
        Dim alAccounts As ArrayList = argMakeCurrent.AccountCollection.Items
        ' The loop depends on this order: each level 1 account clears the heading, and each level
        ' 2 account starts a new heading whose totals later rows reuse.
        alAccounts.Sort()


        Dim f As Account
        Dim heading As String = ""
        Dim headingNumber As String = ""
        ' The increase in market value figures stay at the Decimal default of 0 unless
        ' argUseMarketValues is set, and the Past ones also stay 0 without a comparison date.
        Dim entityIncreaseInMktValue As Decimal
        Dim consolidatedIncreaseInMktValue As Decimal
        Dim entityIncreaseInMktValuePast As Decimal
        Dim consolidatedIncreaseInMktValuePast As Decimal
        Dim unallocatedProfit As Decimal = 0
        Dim unallocatedProfitPast As Decimal = 0
        Dim unallocatedProfitEntityCurrent As Decimal = 0
        Dim unallocatedProfitEntityPast As Decimal = 0
        ' The heading3 totals hold the asset category total and are kept only for the unallocated
        ' profit sum.
        Dim heading3CategoryTotalConsolidatedCurrent As Decimal = 0
        Dim heading3CategoryTotalConsolidatedPast As Decimal = 0
        Dim heading3CategoryTotalEntityCurrent As Decimal = 0
        Dim heading3CategoryTotalEntityPast As Decimal = 0
        Dim liabilityTotalConsolidatedCurrent As Decimal = 0
        Dim liabilityTotalConsolidatedPast As Decimal = 0
        Dim liabilityTotalEntityCurrent As Decimal = 0
        Dim liabilityTotalEntityPast As Decimal = 0
        Dim equityTotalConsolidatedCurrent As Decimal = 0
        Dim equityTotalConsolidatedPast As Decimal = 0
        Dim equityTotalEntityCurrent As Decimal = 0
        Dim equityTotalEntityPast As Decimal = 0
        ' The heading1 totals belong to the current level 2 heading and the heading2 totals to the
        ' current level 1 category. Both carry over to later rows until the next account of that
        ' level replaces them.
        Dim heading1CategoryTotalEntityCurrent As Decimal
        Dim heading1CategoryTotalEntityPast As Decimal
        Dim heading1CategoryTotalConsolidatedCurrent As Decimal
        Dim heading1CategoryTotalConsolidatedPast As Decimal
        Dim heading2CategoryTotalEntityCurrent As Decimal
        Dim heading2CategoryTotalEntityPast As Decimal
        Dim heading2CategoryTotalConsolidatedCurrent As Decimal
        Dim heading2CategoryTotalConsolidatedPast As Decimal
        Dim bal As New BalanceSheet

        If argUseMarketValues Then
            ' Entity figures use the entity made current above, while the consolidated ones sum
            ' the same figure over every entity in argEntityList.
            entityIncreaseInMktValue = GetEntityIncreaseInMarketValue(argReportDate)
            If argComparisonDate <> Date.MinValue Then
                entityIncreaseInMktValuePast = GetEntityIncreaseInMarketValue(argComparisonDate)
            End If
            If argConsolidated Then
                consolidatedIncreaseInMktValue = GetConsolidatedIncreaseInMarketValue(argEntityList, argReportDate)
                If argComparisonDate <> Date.MinValue Then
                    consolidatedIncreaseInMktValuePast = GetConsolidatedIncreaseInMarketValue(argEntityList, argComparisonDate)
                End If
            End If
        End If

        Dim level As Integer = argDetailLevel

        ' Progress runs on a fixed 0 to 100 scale, whatever the account count.
        frmProg.UpdateSetMaxValue(100)
        ' With no accounts the divisor is taken as 1, since the loop below then never runs.
        Dim percent As Decimal = 100 / Math.Max(alAccounts.Count, 1)
        Dim percentTotal As Decimal = 0

        For Each f In alAccounts

            ' percentTotal advances for every account, listed or not, so the bar ends at 100. With
            ' 3 accounts each step is 100/3, and the cap at 100 absorbs any rounding past it.
            percentTotal += percent
            If percentTotal > 100 Then
                percentTotal = 100
            End If


            ' An account is listed only if it is active, of type asset, liability or equity, at or
            ' above the detail level (Level <= level), and, in market value mode, not one of the
            ' increase-in-market-value accounts, whose total appears in the provision row instead.
            ' Because of the OrElse, IsIncreaseInMktValueAccount is called only in market value
            ' mode.
            If f.Active = True AndAlso ((f.Type = AccountType.Asset OrElse f.Type = AccountType.Liability OrElse f.Type = AccountType.Equity) AndAlso (f.Level <= level) AndAlso ((Not argUseMarketValues OrElse Not IsIncreaseInMktValueAccount(f.ID)))) Then

                ' Only listed accounts are shown as messages, but the percentage also counts the
                ' skipped ones.
                frmProg.UpdateSetMessageValue(f.ToString, percentTotal)
                ' A level 2 account starts a new heading, and its own balances become the heading
                ' totals written on each later row until the next level 2 account. A level 1
                ' account clears the heading text but not these totals.
                If f.Level = 2 Then
                    heading = f.Name
                    headingNumber = f.Number
                    heading1CategoryTotalEntityCurrent = GetBalance(f.ID, argReportDate, argUseMarketValues)
                    If argComparisonDate <> Date.MinValue Then
                        heading1CategoryTotalEntityPast = GetBalance(f.ID, argComparisonDate, argUseMarketValues)
                    End If
                    heading1CategoryTotalConsolidatedCurrent = GetConsolidatedBalance(argEntityList, f.Number, argReportDate, argUseMarketValues)
                    If argComparisonDate <> Date.MinValue Then
                        heading1CategoryTotalConsolidatedPast = GetConsolidatedBalance(argEntityList, f.Number, argComparisonDate, argUseMarketValues)
                    End If
                ElseIf f.Level = 1 Then
                    heading = ""
                    headingNumber = ""
                    heading2CategoryTotalEntityCurrent = GetBalance(f.ID, argReportDate, argUseMarketValues)
                    If argComparisonDate <> Date.MinValue Then
                        heading2CategoryTotalEntityPast = GetBalance(f.ID, argComparisonDate, argUseMarketValues)
                    End If
                    heading2CategoryTotalConsolidatedCurrent = GetConsolidatedBalance(argEntityList, f.Number, argReportDate, argUseMarketValues)
                    If argComparisonDate <> Date.MinValue Then
                        heading2CategoryTotalConsolidatedPast = GetConsolidatedBalance(argEntityList, f.Number, argComparisonDate, argUseMarketValues)
                    End If

                    ' In market value mode the equity category total also includes the increase in
                    ' market value computed before the loop. The Past values add 0 when no
                    ' comparison date was given.
                    If argUseMarketValues AndAlso f.Type = AccountType.Equity Then
                        heading2CategoryTotalEntityCurrent += entityIncreaseInMktValue
                        heading2CategoryTotalEntityPast += entityIncreaseInMktValuePast
                        heading2CategoryTotalConsolidatedCurrent += consolidatedIncreaseInMktValue
                        heading2CategoryTotalConsolidatedPast += consolidatedIncreaseInMktValuePast
                    End If

                    ' The Equity case computes unallocated profit from the asset and liability
                    ' totals stored so far. So the asset and liability level 1 accounts must come
                    ' before the equity one in the sorted list, or they count as 0.
                    Select Case f.Type
                        Case AccountType.Asset
                            heading3CategoryTotalConsolidatedCurrent = heading2CategoryTotalConsolidatedCurrent
                            heading3CategoryTotalConsolidatedPast = heading2CategoryTotalConsolidatedPast
                            heading3CategoryTotalEntityCurrent = heading2CategoryTotalEntityCurrent
                            heading3CategoryTotalEntityPast = heading2CategoryTotalEntityPast
                        Case AccountType.Liability
                            liabilityTotalConsolidatedCurrent = heading2CategoryTotalConsolidatedCurrent
                            liabilityTotalConsolidatedPast = heading2CategoryTotalConsolidatedPast
                            liabilityTotalEntityCurrent = heading2CategoryTotalEntityCurrent
                            liabilityTotalEntityPast = heading2CategoryTotalEntityPast
                        Case AccountType.Equity
                            equityTotalConsolidatedCurrent = heading2CategoryTotalConsolidatedCurrent
                            equityTotalConsolidatedPast = heading2CategoryTotalConsolidatedPast
                            equityTotalEntityCurrent = heading2CategoryTotalEntityCurrent
                            equityTotalEntityPast = heading2CategoryTotalEntityPast
                            ' Unallocated profit is assets minus liabilities minus equity, for
                            ' example 1000 - 200 - 500 = 300.
                            unallocatedProfit = heading3CategoryTotalConsolidatedCurrent - liabilityTotalConsolidatedCurrent - equityTotalConsolidatedCurrent
                            unallocatedProfitPast = heading3CategoryTotalConsolidatedPast - liabilityTotalConsolidatedPast - equityTotalConsolidatedPast
                            unallocatedProfitEntityCurrent = heading3CategoryTotalEntityCurrent - liabilityTotalEntityCurrent - equityTotalEntityCurrent
                            unallocatedProfitEntityPast = heading3CategoryTotalEntityPast - liabilityTotalEntityPast - equityTotalEntityPast
                            ' Equity totals then include the unallocated profit, 500 + 300 = 800
                            ' in the example above. These figures are used only as the Total
                            ' Equity of the unallocated profit row.
                            equityTotalConsolidatedCurrent += unallocatedProfit
                            equityTotalConsolidatedPast += unallocatedProfitPast
                            equityTotalEntityCurrent += unallocatedProfitEntityCurrent
                            equityTotalEntityPast += unallocatedProfitEntityPast
                    End Select
                End If

                'Next create the table and add the appropriate rows.
                Dim dr As DataRow = bal.Tables(0).NewRow()
                ' CategoryNumber orders the categories 1, 2 and 3 for asset, liability and equity.
                dr("Category") = f.Type.ToString
                Select Case f.Type
                    Case AccountType.Asset
                        dr("CategoryNumber") = 1
                    Case AccountType.Liability
                        dr("CategoryNumber") = 2
                    Case AccountType.Equity
                        dr("CategoryNumber") = 3
                End Select
                ' Heading text is empty for level 1 rows and for any row before the first level 2
                ' account.
                dr("Heading") = heading
                dr("HeadingNumber") = headingNumber

                ' The label is set only for rows under a heading, and it is blanked again when the
                ' detail level is below 3, which matches heading totals being filled only from
                ' level 3.
                If heading.Trim.Length > 0 Then
                    dr("HeadingTotalLabel") = "Total " & heading
                    If level < 3 Then
                        dr("HeadingTotalLabel") = ""
                    End If
                End If

                Dim indentText As String = ""
                ' The loop runs Level + 1 times, so a level 1 account gets four spaces and a level
                ' 3 account gets eight.
                For indent As Integer = 0 To f.Level
                    indentText &= "  "
                Next
                Dim title As String = indentText & f.Name
                ' With account numbers shown, the title uses the account's ToString form instead
                ' of just its name.
                If argHideAccountNumbers = False Then
                    title = indentText & f.ToString
                End If
                dr("Title") = title

                ' Amounts are filled when the account sits exactly at the detail level or is not a
                ' summary account, so a summary account above the detail level gets a title-only
                ' row. For example, with level 3 a level 2 summary row has no amounts, while a
                ' level 3 summary shows its rolled-up balance.
                If Not (f.Level <> level AndAlso f.IsSummary = True) Then

                    dr("Notes") = "-"
                    If argConsolidated Then
                        ' Consolidated figures match accounts across entities by account number,
                        ' not by ID.
                        dr("ConsolidatedCurrent") = Utilities.FormatNumberForAccounting(GetConsolidatedBalance(argEntityList, f.Number, argReportDate, argUseMarketValues))
                        If argComparisonDate <> Date.MinValue Then
                            dr("ConsolidatedPast") = Utilities.FormatNumberForAccounting(GetConsolidatedBalance(argEntityList, f.Number, argComparisonDate, argUseMarketValues))
                        Else
                            dr("ConsolidatedPast") = ""
                        End If
                    Else
                        dr("ConsolidatedCurrent") = ""
                        dr("ConsolidatedPast") = ""
                    End If
                    dr("EntityCurrent") = Utilities.FormatNumberForAccounting(GetBalance(f.ID, argReportDate, argUseMarketValues))
                    If argComparisonDate <> Date.MinValue Then
                        dr("EntityPast") = Utilities.FormatNumberForAccounting(GetBalance(f.ID, argComparisonDate, argUseMarketValues))
                    Else
                        dr("EntityPast") = ""
                    End If
                    ' Heading totals are written only from detail level 3 up, and below that these
                    ' columns are left unset.
                    If level >= 3 Then
                        If argConsolidated Then
                            dr("HeadingTotalConsolidatedCurrent") = Utilities.FormatNumberForAccounting(heading1CategoryTotalConsolidatedCurrent)
                            If argComparisonDate <> Date.MinValue Then
                                dr("HeadingTotalConsolidatedPast") = Utilities.FormatNumberForAccounting(heading1CategoryTotalConsolidatedPast)
                            Else
                                dr("HeadingTotalConsolidatedPast") = ""
                            End If
                        Else
                            dr("HeadingTotalConsolidatedCurrent") = ""
                            dr("HeadingTotalConsolidatedPast") = ""
                        End If
                        dr("HeadingTotalEntityCurrent") = Utilities.FormatNumberForAccounting(heading1CategoryTotalEntityCurrent)
                        If argComparisonDate <> Date.MinValue Then
                            dr("HeadingTotalEntityPast") = Utilities.FormatNumberForAccounting(heading1CategoryTotalEntityPast)
                        Else
                            dr("HeadingTotalEntityPast") = ""
                        End If
                    End If
                    ' The category total columns repeat the current level 1 totals on every row
                    ' that has amounts.
                    dr("CategoryTotalLabel") = "Total " & f.Type.ToString
                    If argConsolidated Then
                        dr("CategoryTotalConsolidatedCurrent") = Utilities.FormatNumberForAccounting(heading2CategoryTotalConsolidatedCurrent)
                        If argComparisonDate <> Date.MinValue Then
                            dr("CategoryTotalConsolidatedPast") = Utilities.FormatNumberForAccounting(heading2CategoryTotalConsolidatedPast)
                        Else
                            dr("CategoryTotalConsolidatedPast") = ""
                        End If
                    Else
                        dr("CategoryTotalConsolidatedCurrent") = ""
                        dr("CategoryTotalConsolidatedPast") = ""
                    End If
                    dr("CategoryTotalEntityCurrent") = Utilities.FormatNumberForAccounting(heading2CategoryTotalEntityCurrent)
                    If argComparisonDate <> Date.MinValue Then
                        dr("CategoryTotalEntityPast") = Utilities.FormatNumberForAccounting(heading2CategoryTotalEntityPast)
                    Else
                        dr("CategoryTotalEntityPast") = ""
                    End If
                End If
                bal.Tables(0).Rows.Add(dr)
            End If
        Next

        ' The provision row carries the increase figures computed before the loop, in place of the
        ' increase-in-market-value accounts that the listing skipped.
        If argUseMarketValues Then
            Dim drMV As DataRow = bal.Tables(0).NewRow()
            drMV("Category") = AccountType.Equity.ToString
            drMV("CategoryNumber") = 3
            drMV("Heading") = "* Provision for Increase in Market Value"
            ' The provision heading number is one past the last level 2 heading seen, so it sorts
            ' after it. If no level 2 account was listed, headingNumber is "" and 0 is used instead.
            drMV("HeadingNumber") = If(headingNumber.Length = 0, 0, CInt(headingNumber)) + 1
            drMV("HeadingTotalLabel") = "* Total Provision for Increase in Market Value"
            drMV("Title") = "* Provision for Increase in Market Value"
            drMV("Notes") = "n/a"
            If argConsolidated Then
                drMV("ConsolidatedCurrent") = Utilities.FormatNumberForAccounting(consolidatedIncreaseInMktValue)
                If argComparisonDate <> Date.MinValue Then
                    drMV("ConsolidatedPast") = Utilities.FormatNumberForAccounting(consolidatedIncreaseInMktValuePast)
                Else
                    drMV("ConsolidatedPast") = ""
                End If
            Else
                drMV("ConsolidatedCurrent") = ""
                drMV("ConsolidatedPast") = ""
            End If
            drMV("EntityCurrent") = Utilities.FormatNumberForAccounting(entityIncreaseInMktValue)
            If argComparisonDate <> Date.MinValue Then
                drMV("EntityPast") = Utilities.FormatNumberForAccounting(entityIncreaseInMktValuePast)
            Else
                drMV("EntityPast") = ""
            End If
            If argConsolidated Then
                drMV("HeadingTotalConsolidatedCurrent") = Utilities.FormatNumberForAccounting(consolidatedIncreaseInMktValue)
                If argComparisonDate <> Date.MinValue Then
                    drMV("HeadingTotalConsolidatedPast") = Utilities.FormatNumberForAccounting(consolidatedIncreaseInMktValuePast)
                Else
                    drMV("HeadingTotalConsolidatedPast") = ""
                End If
            Else
                drMV("HeadingTotalConsolidatedCurrent") = ""
                drMV("HeadingTotalConsolidatedPast") = ""
            End If
            drMV("HeadingTotalEntityCurrent") = Utilities.FormatNumberForAccounting(entityIncreaseInMktValue)
            If argComparisonDate <> Date.MinValue Then
                drMV("HeadingTotalEntityPast") = Utilities.FormatNumberForAccounting(entityIncreaseInMktValuePast)
            Else
                drMV("HeadingTotalEntityPast") = ""
            End If

            drMV("CategoryTotalLabel") = "Total Equity"
            If argConsolidated Then
                ' These columns reuse the heading2 totals, which still hold those of the last
                ' level 1 account processed; for equity that total includes the increase in market
                ' value.
                drMV("CategoryTotalConsolidatedCurrent") = Utilities.FormatNumberForAccounting(heading2CategoryTotalConsolidatedCurrent)
                If argComparisonDate <> Date.MinValue Then
                    drMV("CategoryTotalConsolidatedPast") = Utilities.FormatNumberForAccounting(heading2CategoryTotalConsolidatedPast)
                Else
                    drMV("CategoryTotalConsolidatedPast") = ""
                End If
            Else
                drMV("CategoryTotalConsolidatedCurrent") = ""
                drMV("CategoryTotalConsolidatedPast") = ""
            End If
            drMV("CategoryTotalEntityCurrent") = Utilities.FormatNumberForAccounting(heading2CategoryTotalEntityCurrent)
            If argComparisonDate <> Date.MinValue Then
                drMV("CategoryTotalEntityPast") = Utilities.FormatNumberForAccounting(heading2CategoryTotalEntityPast)
            Else
                drMV("CategoryTotalEntityPast") = ""
            End If
            bal.Tables(0).Rows.Add(drMV)
        End If
        ' The row appears only when at least one of the four differences is non-zero. All four
        ' stay 0 if no equity level 1 account was listed.
        If unallocatedProfit <> 0 OrElse unallocatedProfitPast <> 0 OrElse unallocatedProfitEntityCurrent <> 0 OrElse unallocatedProfitEntityPast <> 0 Then
            Dim p As DataRow = bal.Tables(0).NewRow()
            p("Category") = AccountType.Equity.ToString
            p("CategoryNumber") = 3
            p("Heading") = "** Unallocated Profit"
            ' The row is numbered two past the last heading, so it follows the provision row,
            ' which used +1.
            p("HeadingNumber") = If(headingNumber.Length = 0, 0, CInt(headingNumber)) + 2
            p("HeadingTotalLabel") = "** Total Provision for Unallocated Profit"
            p("Title") = "** Provision for Unallocated Profit"
            p("Notes") = "n/a"
            If argConsolidated Then
                p("ConsolidatedCurrent") = Utilities.FormatNumberForAccounting(unallocatedProfit)
                If argComparisonDate <> Date.MinValue Then
                    p("ConsolidatedPast") = Utilities.FormatNumberForAccounting(unallocatedProfitPast)
                Else
                    p("ConsolidatedPast") = ""
                End If
            Else
                p("ConsolidatedCurrent") = ""
                p("ConsolidatedPast") = ""
            End If
            p("EntityCurrent") = Utilities.FormatNumberForAccounting(unallocatedProfitEntityCurrent)
            If argComparisonDate <> Date.MinValue Then
                p("EntityPast") = Utilities.FormatNumberForAccounting(unallocatedProfitEntityPast)
            Else
                p("EntityPast") = ""
            End If
            If argConsolidated Then
                p("HeadingTotalConsolidatedCurrent") = Utilities.FormatNumberForAccounting(unallocatedProfit)
                If argComparisonDate <> Date.MinValue Then
                    p("HeadingTotalConsolidatedPast") = Utilities.FormatNumberForAccounting(unallocatedProfitPast)
                Else
                    p("HeadingTotalConsolidatedPast") = ""
                End If
            Else
                p("HeadingTotalConsolidatedCurrent") = ""
                p("HeadingTotalConsolidatedPast") = ""
            End If
            p("HeadingTotalEntityCurrent") = Utilities.FormatNumberForAccounting(unallocatedProfitEntityCurrent)
            If argComparisonDate <> Date.MinValue Then
                p("HeadingTotalEntityPast") = Utilities.FormatNumberForAccounting(unallocatedProfitEntityPast)
            Else
                p("HeadingTotalEntityPast") = ""
            End If


            p("CategoryTotalLabel") = "Total Equity"
            If argConsolidated Then
                ' These are the equity totals with unallocated profit added, which works out to
                ' assets minus liabilities. In the earlier example, 500 + 300 = 800 = 1000 - 200,
                ' so this row's Total Equity balances the sheet.
                p("CategoryTotalConsolidatedCurrent") = Utilities.FormatNumberForAccounting(equityTotalConsolidatedCurrent)
                If argComparisonDate <> Date.MinValue Then
                    p("CategoryTotalConsolidatedPast") = Utilities.FormatNumberForAccounting(equityTotalConsolidatedPast)
                Else
                    p("CategoryTotalConsolidatedPast") = ""
                End If
            Else
                p("CategoryTotalConsolidatedCurrent") = ""
                p("CategoryTotalConsolidatedPast") = ""
            End If
            p("CategoryTotalEntityCurrent") = Utilities.FormatNumberForAccounting(equityTotalEntityCurrent)
            If argComparisonDate <> Date.MinValue Then
                p("CategoryTotalEntityPast") = Utilities.FormatNumberForAccounting(equityTotalEntityPast)
            Else
                p("CategoryTotalEntityPast") = ""
            End If

            bal.Tables(0).Rows.Add(p)
        End If
        Return bal
    End Function

    ''' <summary>
    ''' Sums one account's balance across all entities in argEntityList, matching by account number.
    ''' Entities lacking that number add nothing, and an empty list gives 0. Each entity is made
    ''' current before its lookup because GetBalance reads GlobalValues.CurrentEntity, and the saved
    ''' entity is restored at the end.
    ''' </summary>
    Private Shared Function GetConsolidatedBalance(ByVal argEntityList As ArrayList, ByVal argAccountNumber As String, ByVal argDate As Date, ByVal argUseMarketValues As Boolean) As Decimal
        'Save the current entity so that we may set it back after reporting
        Dim cur As Entity = GlobalValues.CurrentEntity
        Dim bal As Decimal
        Dim a As Account
        Dim e As Entity
        For Each e In argEntityList
            GlobalValues.CurrentEntity = e
            a = e.AccountCollection.GetAccount(argAccountNumber)
            If Not a Is Nothing Then
                bal += GetBalance(a.ID, argDate, argUseMarketValues)
            End If
        Next
        GlobalValues.CurrentEntity = cur
        Return bal
    End Function


    'Returns the total balance for all children accounts (rolls up balances for summary accounts)
    Private Shared Function GetBalance(ByVal argID As String, ByVal argDate As Date, ByVal argMktValue As Boolean) As Decimal
        ' A Date.MinValue date yields 0, so an unset comparison date gives zero balances.
        If argDate = Date.MinValue Then
            Return 0
        End If
        ' The ID is resolved in the current entity, so callers must make the owning entity current
        ' first.
        Dim a As Account = GlobalValues.CurrentEntity.AccountCollection.GetObjectById(argID)
        If Not a.Active Then                                                                   ' Inactive accounts should not show up on the report.
            Return 0
        End If
        'Return regular bal if not using market values
        If Not argMktValue OrElse a.Type = AccountType.Liability Then
            ' Liabilities always use their book balance, even in market value mode.
            Return a.BalanceOn(argDate)
        End If

        'Otherwise check if the account is not a summary account and has revaluations or is a physical asset
        If a.IsSummary Then
            Dim total As Decimal = 0
            ' Children are summed through this same function, so each child's own Active check and
            ' market value rules apply, and nested summaries recurse down to leaf accounts.
            For Each act As Account In a.Children
                If a.Active Then
                    total += GetBalance(act.ID, argDate, argMktValue)
                End If
            Next
            Return total
            'Else, if it is not the asset's own account, then just return the regular bal
        Else
            Dim ass As Asset = a.Asset
            ' Only the account whose number matches the linked asset's AccountNumber is valued at
            ' market. Other accounts tied to the asset, and accounts with no asset, keep their
            ' book balance.
            If ass Is Nothing OrElse ass.AccountNumber Is Nothing OrElse Not ass.AccountNumber.Equals(a.Number) Then
                Return a.BalanceOn(argDate)
            Else
                'Get last revaluation value up to date; for a financial asset multiply it
                'by the FinancialBase value for that date
                Dim aRev As Revaluation = ass.RevaluationCollection.GetRevaluation(argDate)
                ' With no revaluation up to the date, the account counts as 0.
                If aRev Is Nothing Then
                    Return 0
                End If
                If TypeOf ass Is PhysicalAsset Then
                    Return ass.RevaluationCollection.GetRevaluation(argDate).NewValue
                ElseIf TypeOf ass Is FinancialBase Then
                    ' For example, a latest NewValue of 12.50 and an indexed value of 100 for the
                    ' date give 1250. An asset of neither type falls through, and the function
                    ' returns the Decimal default of 0.
                    Return ass.RevaluationCollection.GetRevaluation(argDate).NewValue * CType(ass, FinancialBase)(argDate)
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns True when the account is either of the two accounts named by the current entity's
    ''' AccountReferences entries "PA-PIMV" and "FA-FIMV", or a child of either. Both referenced
    ''' accounts are expected to exist in the current entity, because their IDs are read directly.
    ''' </summary>
    Private Shared Function IsIncreaseInMktValueAccount(ByVal argID As String) As Boolean
        Dim AcctName As String
        Dim a As Account = GlobalValues.CurrentEntity.AccountCollection.GetObjectById(argID)
        Dim physicalAcctName As String = CStr(GlobalValues.CurrentEntity.AccountReferences("PA-PIMV"))
        Dim aPhysicalIncreaseInMValueParentAcct As Account = _
          GlobalValues.CurrentEntity.AccountCollection.GetAccount(physicalAcctName)
        AcctName = CStr(GlobalValues.CurrentEntity.AccountReferences("FA-FIMV"))
        Dim aFinancialIncreaseInMValueAcct As Account = _
          GlobalValues.CurrentEntity.AccountCollection.GetAccount(AcctName)

        If a.Number.Equals(physicalAcctName) OrElse a.Number.Equals(AcctName) Then
            Return True
        ElseIf a.IsChildOf(aPhysicalIncreaseInMValueParentAcct.ID) OrElse a.IsChildOf(aFinancialIncreaseInMValueAcct.ID) Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Sums, over every asset of the current entity, the end value at argDate minus the starting
    ''' value. Assets of other types, physical assets not current on the date, and financial assets
    ''' whose indexed value at the date is not above 0 all add 0.
    ''' </summary>
    Private Shared Function GetEntityIncreaseInMarketValue(ByVal argDate As Date) As Decimal
        Dim diff As Decimal
        Dim a As Asset
        For Each a In GlobalValues.CurrentEntity.AssetCollection.Items
            Dim startVal As Decimal = 0
            Dim endVal As Decimal = 0
            If TypeOf a Is PhysicalAsset Then
                If CType(a, PhysicalAsset).Status(argDate) = AssetStatus.Current Then
                    ' A physical asset adds the change from its revaluation at acquisition to its
                    ' latest revaluation up to argDate; for example, 10000 at acquisition and
                    ' 12000 now add 2000.
                    startVal = a.RevaluationCollection.GetRevaluation(CType(a, PhysicalAsset).AcquisitionDate).NewValue
                    endVal = a.RevaluationCollection.GetRevaluation(argDate).NewValue
                End If
            ElseIf TypeOf a Is FinancialStandard Then
                Dim fin As FinancialStandard = CType(a, FinancialStandard)
                If fin(argDate) > 0 Then
                    ' Both values are per-unit figures multiplied by the asset's indexed value for
                    ' the date. For example, a start of 5, a latest value of 6 and an indexed
                    ' value of 100 add 600 - 500 = 100.
                    startVal = fin.AdjustedStartingMarketValuePerUnit(fin.PurchaseDate, argDate) * fin(argDate)
                    endVal = fin.RevaluationCollection.GetRevaluation(argDate).NewValue * fin(argDate)
                End If
            ElseIf TypeOf a Is FinancialDerivative Then
                Dim deriv As FinancialDerivative = CType(a, FinancialDerivative)
                If deriv(argDate) > 0 Then
                    ' Derivatives are measured from DateTakenOrWritten instead of a purchase date,
                    ' and are otherwise computed as above.
                    startVal = deriv.AdjustedStartingMarketValuePerUnit(deriv.DateTakenOrWritten, argDate) * deriv(argDate)
                    endVal = deriv.RevaluationCollection.GetRevaluation(argDate).NewValue * deriv(argDate)
                End If
            End If
            ' Every asset passes through this line, so unmatched or skipped assets add their 0 -
            ' 0.
            diff += (endVal - startVal)
        Next
        Return diff
    End Function

    ''' <summary>
    ''' Follows the same save, switch and restore pattern as GetConsolidatedBalance, summing each
    ''' entity's increase in market value. An empty list gives 0.
    ''' </summary>
    Private Shared Function GetConsolidatedIncreaseInMarketValue(ByVal argEntityList As ArrayList, ByVal argDate As Date) As Decimal
        'Save the current entity so that we may set it back after reporting
        Dim cur As Entity = GlobalValues.CurrentEntity
        Dim diff As Decimal
        Dim e As Entity
        For Each e In argEntityList
            GlobalValues.CurrentEntity = e
            diff += GetEntityIncreaseInMarketValue(argDate)
        Next
        GlobalValues.CurrentEntity = cur
        Return diff
    End Function


End Class
