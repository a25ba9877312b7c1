Option Explicit On 

Imports System
Imports System.Collections
Imports System.Security.Cryptography
Imports System.io
Imports Microsoft.VisualBasic
Imports Microsoft.Office.Interop

''' <summary>
''' Shared helpers with no fields of their own. Each call reads GlobalValues.CurrentEntity, so
''' results follow whatever entity is current at that moment.
''' </summary>
<Serializable()> Public Class AnalysisHelper

#Region "Methods"

    ''' <summary>
    ''' Returns a two-item list. Item 0 is a Hashtable of income per account number; item 1 holds
    ''' the same for expenses. Amounts come from unreversed transactions dated within the range,
    ''' apportioned by the filter passed. With no filter, every income and expense line counts in
    ''' full.
    ''' </summary>
    Public Shared Function GatherLines(ByVal argStartDate As Date, _
                                       ByVal argEndDate As Date, _
                                       ByVal argValuationDate As Date, _
                                       Optional ByVal argAssetClassNumber As String = "", _
                                       Optional ByVal argAssetAllocationCategoryName As String = "", _
                                       Optional ByVal argGICSSectorNumber As String = "", _
                                       Optional ByVal argAssetID As String = "", _
                                       Optional ByVal argAssetCode As String = "", _
                                       Optional ByVal argInvestorID As String = "", _
                                       Optional ByVal argFundManagerID As String = "", _
                                       Optional ByVal argAdvisorID As String = "", _
                                       Optional ByVal argBrokerID As String = "", _
                                       Optional ByVal argRefCardID As String = "") As ArrayList

        ' Running income totals keyed by account number, each value a Decimal. Entries are only
        ' created or changed through AddLine, which alters this same table and hands it back. An
        ' account therefore appears here only when at least one matching credit line has reached
        ' it, even if every amount added was zero.
        Dim myAccountIncome As New Hashtable
        ' Expense totals for debit lines, keyed the same way as the income table. One account can
        ' have entries in both tables. For example, an expense account with a 200 debit and a 50
        ' credit in the range ends with 50 under income and 200 under expense, and
        ' GetNetIncomeAmount nets them to -150.
        Dim myAccountExpense As New Hashtable
        ' Declared outside the loops, so the For Each over each line's asset list reuses this one
        ' variable; after that loop it still holds the last ID visited.
        Dim myAssetID As String
        ' Set only inside the allocation-category branch from the current asset's percentage, and
        ' read straight away in the same branch, so a value left from an earlier asset is always
        ' overwritten before use.
        Dim myFraction As Decimal
        ' Set only inside the investor branch from GetOwnershipPercentage and read at once for the
        ' same asset.
        Dim myOwnershipFraction As Decimal
        ' Refreshed for every line item. It is Nothing when the line's account number resolves to
        ' no account, and every later use is guarded by a Nothing test.
        Dim myAccount As Account
        Dim myFinancialBlock As FinancialBlock
        Dim myAsset As Asset
        Dim myAssetClass As AssetClass
        Dim myTotalAmount As Decimal
        Dim myResultArray As ArrayList

        ' Both a reversed transaction and the entry produced by reversing it are skipped, so
        ' neither half of the pair reaches the totals.
        For Each myTransaction As Transaction In GlobalValues.CurrentEntity.TransactionCollection.Items
            ' Transactions are visited in the order the collection yields them. Every contribution
            ' is a sum into a hashtable, so that order does not change the totals. The reversal
            ' test comes first, so reversed pairs are excluded before the date is examined.
            If myTransaction.IsProductOfReversal = False AndAlso myTransaction.Reversed = False Then
                ' Both ends of the date range are inclusive.
                If myTransaction.DateMarked >= argStartDate AndAlso myTransaction.DateMarked <= argEndDate Then
                    ' Every line of a qualifying transaction is visited, including lines on
                    ' accounts that are neither income nor expense. Those lines still pass through
                    ' the asset and filter checks below, but with both flags false no branch adds
                    ' anything for them.
                    For Each myLineItem As LineItem In myTransaction.LineItems.Items
                        ' The account found here decides both the income or expense classification
                        ' and the key under which amounts are stored. That key is the account's
                        ' own Number, not the line's AccountNumber text.
                        myAccount = GlobalValues.CurrentEntity.AccountCollection.GetAccount(myLineItem.AccountNumber)
                        ' Both flags are reset for each line, and the ElseIf below can set at most
                        ' one of them, so a single line never adds to income and expense at once.
                        Dim myIncomeLine As Boolean = False
                        Dim myExpenseLine As Boolean = False
                        ' A line counts as income when it credits an income or expense account,
                        ' and as expense when it debits one. A credit to an expense account
                        ' therefore raises income rather than lowering expense. Lines on any other
                        ' account type set neither flag and are never added below.
                        If Not myAccount Is Nothing AndAlso (myAccount.Type = AccountType.Income OrElse myAccount.Type = AccountType.Expense) AndAlso myLineItem.LineItemType = LineItemType.Credit Then
                            ' Marks a credit line. Every AddLine call below that targets the
                            ' income table checks this flag first.
                            myIncomeLine = True
                        ElseIf Not myAccount Is Nothing AndAlso (myAccount.Type = AccountType.Income OrElse myAccount.Type = AccountType.Expense) AndAlso myLineItem.LineItemType = LineItemType.Debit Then
                            ' Marks a debit line for the expense table. A line whose type is
                            ' neither Credit nor Debit leaves both flags false and adds nothing
                            ' anywhere.
                            myExpenseLine = True
                        End If

                        ' An unknown account ends the work for this line: the asset, card and
                        ' no-filter paths are all skipped.
                        If Not myAccount Is Nothing Then
                            ' Lines that name assets are apportioned per asset. A line with no
                            ' asset list, or an empty one, can only be picked up by the investor
                            ' match on the line itself, the card match or the no-filter total
                            ' below.
                            If Not myLineItem.AssetIDList Is Nothing AndAlso myLineItem.AssetIDList.Count > 0 Then
                                ' Each matching asset on the line adds its own share of the line
                                ' amount: a financial asset its units on the transaction date over
                                ' those of all the line's assets (the whole amount when they hold
                                ' none), a physical asset the whole amount. A dividend line naming
                                ' two lots of a block so counts once.
                                Dim myUnitCount As Decimal = TotalNumberOfUnits(myLineItem.AssetIDList, myTransaction.DateMarked)
                                ' Each asset's share is worked out independently against
                                ' myUnitCount. When every asset on the line is financial and the
                                ' unit total is not zero, the shares of all of them add back up to
                                ' the full line amount.
                                For Each myAssetID In myLineItem.AssetIDList
                                    ' An ID that resolves to no asset is passed over here and adds
                                    ' nothing for this line.
                                    myAsset = GlobalValues.CurrentEntity.AssetCollection.GetObjectById(myAssetID)
                                    If Not myAsset Is Nothing Then
                                        ' The full line amount is the default share. It stays in
                                        ' place for physical assets, and for every asset when the
                                        ' unit total is zero.
                                        Dim myShare As Decimal = myLineItem.Amount
                                        ' For example, a 900 line naming three financial assets
                                        ' that held 100, 200 and 300 units on the transaction date
                                        ' gives myUnitCount 600 and shares of 150, 300 and 450.
                                        ' The multiplication is done before the division, in
                                        ' Decimal, so the shares keep their fractional part.
                                        If TypeOf myAsset Is FinancialBase AndAlso myUnitCount <> 0 Then myShare = myLineItem.Amount * CType(myAsset, FinancialBase).NumberOfUnitsOwned(myTransaction.DateMarked) / myUnitCount
                                        ' Filters are tried in a fixed order for each asset, and
                                        ' the first that matches wins: class, allocation category,
                                        ' sector, asset ID, class with code, investor, fund
                                        ' manager, advisor, broker. A filter that is set but does
                                        ' not match this asset lets the later ones be tried. The
                                        ' plain class filter applies only when no asset code is
                                        ' given; with a code, the class-and-code branch below
                                        ' handles it.
                                        If argAssetClassNumber.Trim.Length > 0 AndAlso argAssetCode.Trim.Length = 0 AndAlso myAsset.AssetClassNumber.Equals(argAssetClassNumber) Then
                                            ' Each branch that matches adds the same weighted
                                            ' share, to income for credit lines and to expense for
                                            ' debit lines. The two flag tests mirror each other in
                                            ' every branch below.
                                            If myIncomeLine = True Then
                                                ' AddLine returns the table it was given, so this
                                                ' assignment leaves myAccountIncome pointing at the
                                                ' same object, now with the share added under the
                                                ' account's number.
                                                myAccountIncome = AddLine(myAccountIncome, myAccount.Number, myShare)
                                            End If
                                            If myExpenseLine = True Then
                                                myAccountExpense = AddLine(myAccountExpense, myAccount.Number, myShare)
                                            End If
                                        ElseIf argAssetAllocationCategoryName.Trim.Length > 0 AndAlso myAsset.AssetAllocationTable.FullTable.ContainsKey(argAssetAllocationCategoryName) AndAlso myAsset.AssetAllocationTable.GetUnit(argAssetAllocationCategoryName).Percentage <> 0 Then
                                            ' Percentages are whole numbers, so 40 becomes 0.4 and
                                            ' a 500 line adds 200.
                                            myFraction = myAsset.AssetAllocationTable.GetUnit(argAssetAllocationCategoryName).Percentage / 100
                                            ' The allocation share stacks on the unit share. A
                                            ' 1,000 line split 0.6 to this asset gives a share of
                                            ' 600, and a 40% allocation then adds 240.
                                            If myIncomeLine = True Then
                                                myAccountIncome = AddLine(myAccountIncome, myAccount.Number, myShare * myFraction)
                                            End If
                                            If myExpenseLine = True Then
                                                myAccountExpense = AddLine(myAccountExpense, myAccount.Number, myShare * myFraction)
                                            End If
                                        ElseIf argGICSSectorNumber.Trim.Length > 0 AndAlso TypeOf myAsset Is FinancialStandard AndAlso CType(myAsset, FinancialStandard).GICSCode.StartsWith(argGICSSectorNumber) Then
                                            ' The sector filter is a prefix match on the GICS
                                            ' code, so a shorter number matches every longer code
                                            ' that begins with it. Assets that are not
                                            ' FinancialStandard never match this branch and go on
                                            ' to the later filters.
                                            If myIncomeLine = True Then
                                                myAccountIncome = AddLine(myAccountIncome, myAccount.Number, myShare)
                                            End If
                                            If myExpenseLine = True Then
                                                myAccountExpense = AddLine(myAccountExpense, myAccount.Number, myShare)
                                            End If
                                        ElseIf argAssetID.Trim.Length > 0 AndAlso myAsset.ID.Equals(argAssetID) Then
                                            ' The ID comparison is an exact, case-sensitive string
                                            ' match. The amount added is still the unit-weighted
                                            ' share, so a line split across several lots adds only
                                            ' this asset's part.
                                            If myIncomeLine = True Then
                                                myAccountIncome = AddLine(myAccountIncome, myAccount.Number, myShare)
                                            End If
                                            If myExpenseLine = True Then
                                                myAccountExpense = AddLine(myAccountExpense, myAccount.Number, myShare)
                                            End If
                                        ElseIf argAssetClassNumber.Trim.Length > 0 AndAlso argAssetCode.Trim.Length > 0 Then
                                            ' After the earlier filters have not matched, this
                                            ' branch is entered whenever both class and code are
                                            ' set, even when the asset then fails the test inside
                                            ' it. Once it is entered, the investor, fund manager,
                                            ' advisor and broker filters are not tried for this
                                            ' asset, and a physical asset adds nothing here.
                                            If TypeOf myAsset Is FinancialBase Then
                                                ' Both the class number and the code must match
                                                ' exactly. For example, a FinancialBase asset of the
                                                ' right class but with a different code adds nothing
                                                ' for this line.
                                                If myAsset.AssetClassNumber.Equals(argAssetClassNumber) AndAlso CType(myAsset, FinancialBase).Code.Equals(argAssetCode) Then
                                                    If myIncomeLine = True Then
                                                        myAccountIncome = AddLine(myAccountIncome, myAccount.Number, myShare)
                                                    End If
                                                    If myExpenseLine = True Then
                                                        myAccountExpense = AddLine(myAccountExpense, myAccount.Number, myShare)
                                                    End If
                                                End If
                                            End If
                                        ElseIf argInvestorID.Trim.Length > 0 Then
                                            ' The investor's ownership percentage in this asset,
                                            ' as a fraction: 25 gives 0.25, so a 1,000 line adds
                                            ' 250. A zero share still creates an entry of zero for
                                            ' the account.
                                            myOwnershipFraction = myAsset.GetOwnershipPercentage(argInvestorID) / 100
                                            ' Ownership weighting sits on top of the unit share,
                                            ' so a 600 share with 25% ownership adds 150. Once an
                                            ' investor filter is set and the earlier filters have
                                            ' not matched, the fund manager, advisor and broker
                                            ' filters are never reached for this asset.
                                            If myIncomeLine = True Then
                                                myAccountIncome = AddLine(myAccountIncome, myAccount.Number, myShare * myOwnershipFraction)
                                            End If
                                            If myExpenseLine = True Then
                                                myAccountExpense = AddLine(myAccountExpense, myAccount.Number, myShare * myOwnershipFraction)
                                            End If
                                        ElseIf argFundManagerID.Trim.Length > 0 Then
                                            ' FundManagerID is tested for Nothing before Equals is
                                            ' called on it. An asset with no fund manager adds
                                            ' nothing, and no later filter is tried for it.
                                            If Not myAsset.FundManagerID Is Nothing AndAlso myAsset.FundManagerID.Equals(argFundManagerID) Then
                                                If myIncomeLine = True Then
                                                    myAccountIncome = AddLine(myAccountIncome, myAccount.Number, myShare)
                                                End If
                                                If myExpenseLine = True Then
                                                    myAccountExpense = AddLine(myAccountExpense, myAccount.Number, myShare)
                                                End If
                                            End If
                                        ElseIf argAdvisorID.Trim.Length > 0 Then
                                            ' Same pattern for the advisor. This branch is reached
                                            ' only when no investor or fund manager filter is set.
                                            If Not myAsset.AdvisorID Is Nothing AndAlso myAsset.AdvisorID.Equals(argAdvisorID) Then
                                                If myIncomeLine = True Then
                                                    myAccountIncome = AddLine(myAccountIncome, myAccount.Number, myShare)
                                                End If
                                                If myExpenseLine = True Then
                                                    myAccountExpense = AddLine(myAccountExpense, myAccount.Number, myShare)
                                                End If
                                            End If
                                        ElseIf argBrokerID.Trim.Length > 0 Then
                                            ' Reached only when the investor, fund manager and
                                            ' advisor filters are all empty. The asset's BrokerID
                                            ' must be set and must equal the filter exactly.
                                            If Not myAsset.BrokerID Is Nothing AndAlso myAsset.BrokerID.Equals(argBrokerID) Then
                                                If myIncomeLine = True Then
                                                    myAccountIncome = AddLine(myAccountIncome, myAccount.Number, myShare)
                                                End If
                                                If myExpenseLine = True Then
                                                    myAccountExpense = AddLine(myAccountExpense, myAccount.Number, myShare)
                                                End If
                                            End If
                                        End If
                                    End If
                                Next
                            ElseIf argInvestorID.Trim.Length > 0 AndAlso argInvestorID.Equals(myLineItem.InvestorID) Then
                                ' Reached only for lines with no asset list or an empty one,
                                ' because lines carrying assets take the branch above. The line's
                                ' own InvestorID must equal the filter exactly, and the whole line
                                ' amount is added with no weighting.
                                If myIncomeLine = True Then
                                    myAccountIncome = AddLine(myAccountIncome, myAccount.Number, myLineItem.Amount)
                                End If
                                If myExpenseLine = True Then
                                    myAccountExpense = AddLine(myAccountExpense, myAccount.Number, myLineItem.Amount)
                                End If
                            End If

                            ' The card filter matches the transaction's card, not an asset, and is
                            ' tested separately from the asset branch above. It is ignored when an
                            ' investor, fund manager, advisor or broker filter is also set.
                            If argRefCardID.Trim.Length > 0 AndAlso argRefCardID.Equals(myTransaction.BusinessCardID) AndAlso argInvestorID.Trim.Length = 0 AndAlso argFundManagerID.Trim.Length = 0 AndAlso argAdvisorID.Trim.Length = 0 AndAlso argBrokerID.Trim.Length = 0 Then
                                ' The card test runs for every line of the transaction, whether or
                                ' not the line carries assets, and it adds the full line amount
                                ' with no unit or ownership weighting.
                                If myIncomeLine = True Then
                                    myAccountIncome = AddLine(myAccountIncome, myAccount.Number, myLineItem.Amount)
                                End If
                                If myExpenseLine = True Then
                                    myAccountExpense = AddLine(myAccountExpense, myAccount.Number, myLineItem.Amount)
                                End If
                            End If

                            'Abs yield
                            If argAssetClassNumber.Trim.Length = 0 AndAlso argAssetAllocationCategoryName.Trim.Length = 0 AndAlso argGICSSectorNumber.Trim.Length = 0 AndAlso argAssetID.Trim.Length = 0 AndAlso argAssetCode.Trim.Length = 0 AndAlso argInvestorID.Trim.Length = 0 AndAlso argFundManagerID.Trim.Length = 0 AndAlso argAdvisorID.Trim.Length = 0 AndAlso argBrokerID.Trim.Length = 0 AndAlso argRefCardID.Trim.Length = 0 Then
                                ' With no filter at all, every income and expense line counts once
                                ' at its full amount, whatever assets it carries.
                                If argInvestorID.Trim.Length = 0 AndAlso argFundManagerID.Trim.Length = 0 AndAlso argAdvisorID.Trim.Length = 0 AndAlso argBrokerID.Trim.Length = 0 Then
                                    ' The outer test already requires the investor, fund manager,
                                    ' advisor and broker filters to be empty. This block therefore
                                    ' runs for every income or expense line whenever the outer
                                    ' test passes.
                                    If myIncomeLine = True Then
                                        ' The amount is added in full whatever the asset list
                                        ' holds, so the unit split used by the filtered paths
                                        ' plays no part in the no-filter totals.
                                        myAccountIncome = AddLine(myAccountIncome, myAccount.Number, myLineItem.Amount)
                                    End If
                                    If myExpenseLine = True Then
                                        myAccountExpense = AddLine(myAccountExpense, myAccount.Number, myLineItem.Amount)
                                    End If
                                End If
                            End If
                        End If
                    Next
                End If
            End If
        Next

        ' The order is fixed: GetNetIncomeAmount reads income at index 0 and expense at index 1.
        myResultArray = New ArrayList
        ' The list always gets two entries, even when no line matched, so callers receive two
        ' empty tables rather than Nothing.
        myResultArray.Add(myAccountIncome)

        myResultArray.Add(myAccountExpense)

        ' A new list and two new tables are built on every call, so a caller may change the result
        ' without affecting later calls.
        GatherLines = myResultArray

    End Function

    ''' <summary>
    ''' Total units held across the given assets on a date, used to split a line between them. A
    ''' physical asset counts as one unit only while its status on the date is Current, whatever its
    ''' size. Every other asset is treated as FinancialBase and adds its units on that date. Each ID
    ''' must resolve to an asset.
    ''' </summary>
    Private Shared Function TotalNumberOfUnits(ByVal argAssetIDs As ArrayList, ByVal argDate As Date) As Decimal
        ' Starts at zero, so an empty list returns 0.
        Dim myTotalUnits As Decimal = 0
        Dim myAsset As Asset
        Dim myAssetID As String
        ' For example, a current physical asset listed with two financial assets holding 150 and
        ' 50 units on the date gives 1 + 150 + 50 = 201.
        For Each myAssetID In argAssetIDs
            myAsset = GlobalValues.CurrentEntity.AssetCollection.GetObjectById(myAssetID)
            ' The physical test comes first, and status is read as of argDate, so a physical asset
            ' that is not Current on that date adds nothing to the total.
            If TypeOf myAsset Is PhysicalAsset Then
                If myAsset.Status(argDate) = AssetStatus.Current Then
                    myTotalUnits += 1
                End If
            Else
                Dim myFinancialBase As FinancialBase = myAsset
                ' Units are read on argDate, which both callers pass as the transaction date, so
                ' trades made after a line was posted do not change how that line is split.
                myTotalUnits += myFinancialBase.NumberOfUnitsOwned(argDate)
            End If
        Next
        ' The total is returned unrounded. GatherLines checks it against zero before dividing by
        ' it.
        Return myTotalUnits
    End Function

    ''' <summary>
    ''' Builds one TypeAnalysisUnit per contributing line, or per asset on a line, for income
    ''' (credit lines) or expense (debit lines) as chosen by argAccountType. argFilterType sets the
    ''' grouping label: the transaction's PaymentReceiptJournalType, the account, or the name of the
    ''' selected filter. Unlike GatherLines, this returns itemised records, not totals.
    ''' </summary>
    Public Shared Function GatherTypeRecords(ByVal argStartDate As Date, _
                               ByVal argEndDate As Date, _
                               ByVal argFilterType As TypeAnalysisUnitFilter, _
                               Optional ByVal argAssetClassNumber As String = "", _
                               Optional ByVal argAssetAllocationCategoryName As String = "", _
                               Optional ByVal argGICSSectorNumber As String = "", _
                               Optional ByVal argAssetID As String = "", _
                               Optional ByVal argAssetCode As String = "", _
                               Optional ByVal argInvestorID As String = "", _
                               Optional ByVal argFundManagerID As String = "", _
                               Optional ByVal argAdvisorID As String = "", _
                               Optional ByVal argBrokerID As String = "", _
                               Optional ByVal argCardID As String = "", _
                                Optional ByVal argAccountType As AccountType = AccountType.Income) As ArrayList

        ' Collects TypeAnalysisUnit records in the order that transactions, lines and assets are
        ' visited. Nothing is merged or totalled, so one line can appear once for each of its
        ' assets.
        Dim myTypeAnalysisUnitList As New ArrayList
        Dim myResultAnalysisUnitList As New ArrayList

        Dim myAccountAmount As Decimal
        Dim myAssetID As String
        Dim myFraction As Decimal
        Dim myFinancialBlock As FinancialBlock
        Dim myAccount As Account
        Dim myAsset As Asset
        Dim myAssetClass As AssetClass
        Dim myTotalAmount As Decimal
        Dim myUnitCount As Decimal
        Dim myBusinessCard As BusinessCard
        Dim myYield As Decimal

        ' Uses the same reversal and inclusive date tests as GatherLines, so for the same range
        ' both methods work from the same set of transactions.
        For Each myTransaction As Transaction In GlobalValues.CurrentEntity.TransactionCollection.Items
            If myTransaction.IsProductOfReversal = False AndAlso myTransaction.Reversed = False Then
                If myTransaction.DateMarked >= argStartDate AndAlso myTransaction.DateMarked <= argEndDate Then
                    For Each myLineItem As LineItem In myTransaction.LineItems.Items
                        ' Lines whose account cannot be found produce no record.
                        myAccount = GlobalValues.CurrentEntity.AccountCollection.GetAccount(myLineItem.AccountNumber)
                        If Not myAccount Is Nothing Then
                            Dim myIncomeLine As Boolean = False
                            Dim myExpenseLine As Boolean = False
                            ' The classification matches GatherLines: credits to income or expense
                            ' accounts are income lines, and debits to them are expense lines.
                            If (myAccount.Type = AccountType.Income OrElse myAccount.Type = AccountType.Expense) AndAlso myLineItem.LineItemType = LineItemType.Credit Then
                                myIncomeLine = True
                            ElseIf (myAccount.Type = AccountType.Income OrElse myAccount.Type = AccountType.Expense) AndAlso myLineItem.LineItemType = LineItemType.Debit Then
                                myExpenseLine = True
                            End If

                            ' Any other argAccountType value matches no line, so the result is
                            ' empty.
                            If (argAccountType = AccountType.Income AndAlso myIncomeLine = True) OrElse _
                               (argAccountType = AccountType.Expense AndAlso myExpenseLine = True) Then

                                ' A card filter skips the per-asset path so that only the
                                ' transaction's card decides. An empty but non-null asset list
                                ' enters this path and yields no records.
                                If Not myLineItem.AssetIDList Is Nothing AndAlso argCardID.Trim.Length = 0 Then

                                    'determine # units
                                    myUnitCount = TotalNumberOfUnits(myLineItem.AssetIDList, myTransaction.DateMarked)

                                    ' With no filter set, each asset yields one record from the
                                    ' block after the filter chain. With a filter set, each asset
                                    ' yields at most one record from the chain. An asset therefore
                                    ' never gets two records for one line.
                                    For Each myAssetID In myLineItem.AssetIDList
                                        myAsset = GlobalValues.CurrentEntity.AssetCollection.GetObjectById(myAssetID)

                                        'determine fraction 
                                        Dim myAssetFraction As Decimal = 0
                                        ' Physical assets take the whole line. A financial asset
                                        ' takes its units on the transaction date divided by the
                                        ' total from TotalNumberOfUnits. For example, holdings of
                                        ' 300 and 100 units give 0.75 and 0.25. An asset holding
                                        ' no units keeps a fraction of 0 and is skipped by the
                                        ' check below.
                                        If TypeOf myAsset Is PhysicalAsset Then
                                            myAssetFraction = 1
                                        Else
                                            Dim myFinancialBase As FinancialBase = myAsset
                                            If myFinancialBase.NumberOfUnitsOwned(myTransaction.DateMarked) <> 0 Then
                                                myAssetFraction = myFinancialBase.NumberOfUnitsOwned(myTransaction.DateMarked) / myUnitCount
                                            End If
                                        End If

                                        ' Only resolved assets with a non-zero unit fraction enter
                                        ' the filter chain. The no-filter record further down does
                                        ' not depend on this test.
                                        If Not myAsset Is Nothing AndAlso Not myAssetFraction = 0 Then

                                            If argAssetClassNumber.Trim.Length > 0 AndAlso argAssetCode.Trim.Length = 0 AndAlso myAsset.AssetClassNumber.Equals(argAssetClassNumber) Then
                                                ' The percentage text follows the current culture,
                                                ' so 0.75 shows as 75.00 % or a local variant.
                                                Dim myString As String = myTransaction.ID & "-" & myLineItem.ID & " (" & myAsset.ToString & ") " & myAssetFraction.ToString("P")
                                                ' Only the three TypeAnalysisUnitFilter values
                                                ' handled below add a record; any other value passes
                                                ' through with nothing added.
                                                Select Case argFilterType
                                                    Case TypeAnalysisUnitFilter.TransactionType
                                                        Dim myType As String = myTransaction.PaymentReceiptJournalType.ToString
                                                        ' The last three arguments are the line amount, the
                                                        ' fraction applied, and the line amount times that
                                                        ' fraction.
                                                        myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, myAssetFraction, myLineItem.Amount * myAssetFraction))
                                                    ' The account's ToString text is passed as both of
                                                    ' the first two arguments, while the raw account
                                                    ' number still goes in the third.
                                                    Case TypeAnalysisUnitFilter.AccountNumber
                                                        Dim myType As String = myAccount.ToString
                                                        myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, myAssetFraction, myLineItem.Amount * myAssetFraction))
                                                    Case TypeAnalysisUnitFilter.Item
                                                        ' Selection grouping labels each record with the
                                                        ' selected filter's own name, looked up again for
                                                        ' every record.
                                                        myAssetClass = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(argAssetClassNumber)
                                                        Dim myType As String = myAssetClass.ToString
                                                        myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, myAssetFraction, myLineItem.Amount * myAssetFraction))
                                                End Select

                                            ElseIf argAssetAllocationCategoryName.Trim.Length > 0 AndAlso myAsset.AssetAllocationTable.FullTable.ContainsKey(argAssetAllocationCategoryName) AndAlso myAsset.AssetAllocationTable.GetUnit(argAssetAllocationCategoryName).Percentage <> 0 Then
                                                ' Whole-number percentage, so 40 becomes 0.4.
                                                myFraction = myAsset.AssetAllocationTable.GetUnit(argAssetAllocationCategoryName).Percentage / 100
                                                ' The display text shows the allocation share
                                                ' multiplied by the unit share, so it can differ
                                                ' from the fraction stored in the record.
                                                Dim myString As String = myTransaction.ID & "-" & myLineItem.ID & " " & myAsset.ToString & " (" & (myFraction * myAssetFraction).ToString("P") & ")"
                                                Select Case argFilterType
                                                    Case TypeAnalysisUnitFilter.TransactionType
                                                        Dim myType As String = myTransaction.PaymentReceiptJournalType.ToString
                                                        ' The recorded fraction is the allocation share
                                                        ' alone, while the weighted amount also applies the
                                                        ' unit share. For example, a 40% allocation with a
                                                        ' 0.5 unit share on a 1,000 line records 0.4 and
                                                        ' 200.
                                                        myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, myFraction, myLineItem.Amount * myFraction * myAssetFraction))
                                                    Case TypeAnalysisUnitFilter.AccountNumber
                                                        Dim myType As String = myAccount.ToString
                                                        myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, myFraction, myLineItem.Amount * myFraction * myAssetFraction))
                                                    Case TypeAnalysisUnitFilter.Item
                                                        ' The Item label is the category name exactly as it
                                                        ' was passed in.
                                                        Dim myType As String = argAssetAllocationCategoryName
                                                        myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, myFraction, myLineItem.Amount * myFraction * myAssetFraction))
                                                End Select

                                            ElseIf argGICSSectorNumber.Trim.Length > 0 AndAlso TypeOf myAsset Is FinancialStandard AndAlso CType(myAsset, FinancialStandard).GICSCode.StartsWith(argGICSSectorNumber) Then
                                                ' For a sector match, the display text shows the
                                                ' unit share only.
                                                Dim myString As String = myTransaction.ID & "-" & myLineItem.ID & " " & myAsset.ToString & " (" & myAssetFraction.ToString("P") & ")"
                                                Select Case argFilterType
                                                    Case TypeAnalysisUnitFilter.TransactionType
                                                        Dim myType As String = myTransaction.PaymentReceiptJournalType.ToString
                                                        myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, myAssetFraction, myLineItem.Amount * myAssetFraction))
                                                    Case TypeAnalysisUnitFilter.AccountNumber
                                                        Dim myType As String = myAccount.ToString
                                                        myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, myAssetFraction, myLineItem.Amount * myAssetFraction))
                                                    Case TypeAnalysisUnitFilter.Item
                                                        ' The sector unit is looked up by the filter number
                                                        ' for each record, and its ToString becomes the
                                                        ' label.
                                                        Dim myGICSUnit As GICSUnit = GlobalValues.CurrentEntity.GICSCollection.GetByNumber(argGICSSectorNumber)
                                                        Dim myType As String = myGICSUnit.ToString
                                                        myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, myAssetFraction, myLineItem.Amount * myAssetFraction))
                                                End Select

                                            ElseIf argAssetID.Trim.Length > 0 AndAlso myAsset.ID.Equals(argAssetID) Then
                                                ' For a direct asset match, only the transaction and
                                                ' line IDs are shown; the asset name and fraction
                                                ' are left out of the display text.
                                                Dim myString As String = myTransaction.ID & "-" & myLineItem.ID
                                                Select Case argFilterType
                                                    Case TypeAnalysisUnitFilter.TransactionType
                                                        Dim myType As String = myTransaction.PaymentReceiptJournalType.ToString
                                                        ' A direct asset match records the whole line with
                                                        ' fraction 1; the unit share is not applied.
                                                        myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, 1, myLineItem.Amount))
                                                    Case TypeAnalysisUnitFilter.AccountNumber
                                                        Dim myType As String = myAccount.ToString
                                                        myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, 1, myLineItem.Amount))
                                                    Case TypeAnalysisUnitFilter.Item
                                                        ' The label comes from the asset named by the
                                                        ' filter, which is the same asset that matched.
                                                        Dim mySelectedAsset As Asset = GlobalValues.CurrentEntity.AssetCollection.GetObjectById(argAssetID)
                                                        Dim myType As String = mySelectedAsset.ToString
                                                        myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, 1, myLineItem.Amount))
                                                End Select

                                            ElseIf argAssetClassNumber.Trim.Length > 0 AndAlso argAssetCode.Trim.Length > 0 Then
                                                ' As in GatherLines, once both class and code are
                                                ' set and the earlier filters have not matched, this
                                                ' branch takes the asset and the later filters are
                                                ' not tried.
                                                If TypeOf myAsset Is FinancialBase Then
                                                    If myAsset.AssetClassNumber.Equals(argAssetClassNumber) AndAlso CType(myAsset, FinancialBase).Code.Equals(argAssetCode) Then

                                                        ' The class is looked up by number so that its name
                                                        ' and number can be given to the block.
                                                        myAssetClass = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(argAssetClassNumber)
                                                        ' The block is rebuilt and gathered as of the
                                                        ' transaction date for every matching asset. Its
                                                        ' Fraction replaces the unit share for this branch.
                                                        myFinancialBlock = New FinancialBlock(New ArrayList, argAssetCode, myAssetClass.Name, myAssetClass.Number, myTransaction.DateMarked)
                                                        myFinancialBlock.Gather(myTransaction.DateMarked)
                                                        myFraction = myFinancialBlock.Fraction(myAsset.ID, myTransaction.DateMarked)

                                                        ' The display text shows the block fraction, not the
                                                        ' unit share.
                                                        Dim myString As String = myTransaction.ID & "-" & myLineItem.ID & " " & myAsset.ToString & " (" & myFraction.ToString("P") & ")"
                                                        Select Case argFilterType
                                                            Case TypeAnalysisUnitFilter.TransactionType
                                                                Dim myType As String = myTransaction.PaymentReceiptJournalType.ToString
                                                                ' The record stores the block fraction, and the
                                                                ' weighted amount is the line amount times it. For
                                                                ' example, a block fraction of 0.25 on an 800 line
                                                                ' records 200.
                                                                myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, myFraction, myLineItem.Amount * myFraction))
                                                            Case TypeAnalysisUnitFilter.AccountNumber
                                                                Dim myType As String = myAccount.ToString
                                                                myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, myFraction, myLineItem.Amount * myFraction))
                                                            Case TypeAnalysisUnitFilter.Item
                                                                Dim mySelectedAsset As Asset = GlobalValues.CurrentEntity.AssetCollection.GetObjectById(argAssetID)
                                                                ' The label joins the block code, the word "in" and
                                                                ' the class text.
                                                                Dim myType As String = myFinancialBlock.Code & " in " & myAssetClass.ToString
                                                                myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, myFraction, myLineItem.Amount * myFraction))
                                                        End Select
                                                    End If
                                                End If

                                            ElseIf argInvestorID.Trim.Length > 0 Then
                                                ' Holds the investor's ownership fraction, not a
                                                ' yield. Zero ownership adds no record here, whereas
                                                ' GatherLines adds a zero amount for it.
                                                myYield = myAsset.GetOwnershipPercentage(argInvestorID) / 100
                                                If myYield <> 0 Then
                                                    ' The display text shows ownership times unit share,
                                                    ' which is the same value stored as the record's
                                                    ' fraction.
                                                    Dim myString As String = myTransaction.ID & "-" & myLineItem.ID & " " & myAsset.ToString & " (" & (myYield * myAssetFraction).ToString("P") & ")"
                                                    Select Case argFilterType
                                                        Case TypeAnalysisUnitFilter.TransactionType
                                                            Dim myType As String = myTransaction.PaymentReceiptJournalType.ToString
                                                            ' Ownership and unit share multiply. For example,
                                                            ' 50% ownership with a 0.4 unit share on a 1,000
                                                            ' line records 0.2 and 200.
                                                            myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, myYield * myAssetFraction, myLineItem.Amount * myYield * myAssetFraction))
                                                        Case TypeAnalysisUnitFilter.AccountNumber
                                                            Dim myType As String = myAccount.ToString
                                                            myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, myYield * myAssetFraction, myLineItem.Amount * myYield * myAssetFraction))
                                                        Case TypeAnalysisUnitFilter.Item
                                                            ' The label is the investor card's name, looked up
                                                            ' again for each record.
                                                            myBusinessCard = GlobalValues.CurrentEntity.BusinessCardCollection.GetCardByID(argInvestorID)
                                                            Dim myType As String = myBusinessCard.CardName
                                                            myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, myYield * myAssetFraction, myLineItem.Amount * myYield * myAssetFraction))
                                                    End Select
                                                End If

                                            ElseIf argFundManagerID.Trim.Length > 0 Then
                                                ' As in GatherLines, an asset with no fund manager
                                                ' or a different one produces no record here, and
                                                ' the later filters are not tried for it.
                                                If Not myAsset.FundManagerID Is Nothing AndAlso myAsset.FundManagerID.Equals(argFundManagerID) Then
                                                    Dim myString As String = myTransaction.ID & "-" & myLineItem.ID & " " & myAsset.ToString & " (" & myAssetFraction.ToString("P") & ")"
                                                    Select Case argFilterType
                                                        Case TypeAnalysisUnitFilter.TransactionType
                                                            Dim myType As String = myTransaction.PaymentReceiptJournalType.ToString
                                                            myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, myAssetFraction, myLineItem.Amount * myAssetFraction))
                                                        Case TypeAnalysisUnitFilter.AccountNumber
                                                            Dim myType As String = myAccount.ToString
                                                            myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, myAssetFraction, myLineItem.Amount * myAssetFraction))
                                                        Case TypeAnalysisUnitFilter.Item
                                                            ' The label is the fund manager card's name, looked
                                                            ' up for each record.
                                                            myBusinessCard = GlobalValues.CurrentEntity.BusinessCardCollection.GetCardByID(argFundManagerID)
                                                            Dim myType As String = myBusinessCard.CardName
                                                            myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, myAssetFraction, myLineItem.Amount * myAssetFraction))
                                                    End Select
                                                End If

                                            ElseIf argAdvisorID.Trim.Length > 0 Then
                                                ' Reached only when no investor or fund manager
                                                ' filter is set. The asset's AdvisorID must be set
                                                ' and must equal the filter exactly.
                                                If Not myAsset.AdvisorID Is Nothing AndAlso myAsset.AdvisorID.Equals(argAdvisorID) Then
                                                    Dim myString As String = myTransaction.ID & "-" & myLineItem.ID & " " & myAsset.ToString & " (" & myAssetFraction.ToString("P") & ")"
                                                    Select Case argFilterType
                                                        Case TypeAnalysisUnitFilter.TransactionType
                                                            Dim myType As String = myTransaction.PaymentReceiptJournalType.ToString
                                                            myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, myAssetFraction, myLineItem.Amount * myAssetFraction))
                                                        Case TypeAnalysisUnitFilter.AccountNumber
                                                            Dim myType As String = myAccount.ToString
                                                            myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, myAssetFraction, myLineItem.Amount * myAssetFraction))
                                                        Case TypeAnalysisUnitFilter.Item
                                                            ' The label is the advisor card's name.
                                                            myBusinessCard = GlobalValues.CurrentEntity.BusinessCardCollection.GetCardByID(argAdvisorID)
                                                            Dim myType As String = myBusinessCard.CardName
                                                            myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, myAssetFraction, myLineItem.Amount * myAssetFraction))
                                                    End Select
                                                End If

                                            ElseIf argBrokerID.Trim.Length > 0 Then
                                                ' Reached only when the investor, fund manager and
                                                ' advisor filters are all empty.
                                                If Not myAsset.BrokerID Is Nothing AndAlso myAsset.BrokerID.Equals(argBrokerID) Then
                                                    Dim myString As String = myTransaction.ID & "-" & myLineItem.ID & " " & myAsset.ToString & " (" & myAssetFraction.ToString("P") & ")"
                                                    Select Case argFilterType
                                                        Case TypeAnalysisUnitFilter.TransactionType
                                                            Dim myType As String = myTransaction.PaymentReceiptJournalType.ToString
                                                            myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, myAssetFraction, myLineItem.Amount * myAssetFraction))
                                                        Case TypeAnalysisUnitFilter.AccountNumber
                                                            Dim myType As String = myAccount.ToString
                                                            myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, myAssetFraction, myLineItem.Amount * myAssetFraction))
                                                        Case TypeAnalysisUnitFilter.Item
                                                            ' The label is the broker card's name.
                                                            myBusinessCard = GlobalValues.CurrentEntity.BusinessCardCollection.GetCardByID(argBrokerID)
                                                            Dim myType As String = myBusinessCard.CardName
                                                            myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, myAssetFraction, myLineItem.Amount * myAssetFraction))
                                                    End Select
                                                End If
                                            End If
                                        End If

                                        ' Runs after the filter chain for every asset on the line,
                                        ' including those with a zero unit share, which get a
                                        ' record with a zero weighted amount.
                                        If argAssetClassNumber.Trim.Length = 0 AndAlso argAssetAllocationCategoryName.Trim.Length = 0 AndAlso argGICSSectorNumber.Trim.Length = 0 AndAlso argAssetID.Trim.Length = 0 AndAlso argAssetCode.Trim.Length = 0 AndAlso argInvestorID.Trim.Length = 0 AndAlso argFundManagerID.Trim.Length = 0 AndAlso argAdvisorID.Trim.Length = 0 AndAlso argBrokerID.Trim.Length = 0 AndAlso argCardID.Trim.Length = 0 Then
                                            'Abs yield type item
                                            Dim myString As String = myTransaction.ID & "-" & myLineItem.ID & " " & myAsset.ToString & " " & myAssetFraction.ToString("P")
                                            Select Case argFilterType
                                                Case TypeAnalysisUnitFilter.TransactionType
                                                    Dim myType As String = myTransaction.PaymentReceiptJournalType.ToString
                                                    ' The recorded fraction here is the unit share, so a
                                                    ' line naming one physical asset records 1 and the
                                                    ' full amount.
                                                    myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, myAssetFraction, myLineItem.Amount * myAssetFraction))
                                                Case TypeAnalysisUnitFilter.AccountNumber
                                                    Dim myType As String = myAccount.ToString
                                                    myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, myAssetFraction, myLineItem.Amount * myAssetFraction))
                                                Case TypeAnalysisUnitFilter.Item
                                                    ' With no filter set, the Item grouping gives every
                                                    ' record the same empty label.
                                                    Dim myType As String = ""
                                                    myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, myAssetFraction, myLineItem.Amount * myAssetFraction))
                                            End Select

                                        End If
                                    Next

                                ElseIf argInvestorID.Trim.Length > 0 AndAlso argInvestorID.Equals(myLineItem.InvestorID) Then
                                    ' Reached for lines with no asset list, and also for lines
                                    ' that carry assets when a card filter is set, because the
                                    ' card filter skips the asset path. The line's InvestorID must
                                    ' match the filter exactly, and the record carries fraction 1
                                    ' and the full amount.
                                    Dim myString As String = myTransaction.ID & "-" & myLineItem.ID
                                    ' The card may not be found; the Selection label then falls
                                    ' back to a fixed text.
                                    myBusinessCard = GlobalValues.CurrentEntity.BusinessCardCollection.GetCardByID(myLineItem.InvestorID)
                                    Select Case argFilterType
                                        Case TypeAnalysisUnitFilter.TransactionType
                                            Dim myType As String = myTransaction.PaymentReceiptJournalType.ToString
                                            myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, 1, myLineItem.Amount))
                                        Case TypeAnalysisUnitFilter.AccountNumber
                                            Dim myType As String = myAccount.ToString
                                            myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, 1, myLineItem.Amount))
                                        Case TypeAnalysisUnitFilter.Item
                                            Dim myType As String = ""
                                            If Not myBusinessCard Is Nothing Then
                                                ' The investor card's name is used when the card
                                                ' exists.
                                                myType = myBusinessCard.CardName
                                            Else
                                                myType = "investor not found"
                                            End If

                                            myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, 1, myLineItem.Amount))
                                    End Select

                                ElseIf argCardID.Trim.Length > 0 AndAlso argCardID.Equals(myTransaction.BusinessCardID) Then
                                    Dim myString As String = myTransaction.ID & "-" & myLineItem.ID
                                    ' The card is looked up from the transaction's card ID. When
                                    ' it is missing, the Item label falls back to the fixed text
                                    ' below.
                                    myBusinessCard = GlobalValues.CurrentEntity.BusinessCardCollection.GetCardByID(myTransaction.BusinessCardID)
                                    Select Case argFilterType
                                        Case TypeAnalysisUnitFilter.TransactionType
                                            Dim myType As String = myTransaction.PaymentReceiptJournalType.ToString
                                            myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, 1, myLineItem.Amount))
                                        Case TypeAnalysisUnitFilter.AccountNumber
                                            Dim myType As String = myAccount.ToString
                                            myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, 1, myLineItem.Amount))
                                        Case TypeAnalysisUnitFilter.Item
                                            Dim myType As String = ""
                                            If Not myBusinessCard Is Nothing Then
                                                ' The card's name is used when the card exists.
                                                myType = myBusinessCard.CardName
                                            Else
                                                myType = "card not found"
                                            End If

                                            myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, 1, myLineItem.Amount))
                                    End Select

                                ElseIf argAssetClassNumber.Trim.Length = 0 AndAlso argAssetAllocationCategoryName.Trim.Length = 0 AndAlso argGICSSectorNumber.Trim.Length = 0 AndAlso argAssetID.Trim.Length = 0 AndAlso argAssetCode.Trim.Length = 0 AndAlso argInvestorID.Trim.Length = 0 AndAlso argFundManagerID.Trim.Length = 0 AndAlso argAdvisorID.Trim.Length = 0 AndAlso argBrokerID.Trim.Length = 0 AndAlso argCardID.Trim.Length = 0 Then
                                    'Abs yield type item
                                    Dim myString As String = myTransaction.ID & "-" & myLineItem.ID
                                    ' Lines without an asset list are recorded once at full amount
                                    ' when no filter is set.
                                    Select Case argFilterType
                                        Case TypeAnalysisUnitFilter.TransactionType
                                            Dim myType As String = myTransaction.PaymentReceiptJournalType.ToString
                                            myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, 1, myLineItem.Amount))
                                        Case TypeAnalysisUnitFilter.AccountNumber
                                            Dim myType As String = myAccount.ToString
                                            myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, 1, myLineItem.Amount))
                                        Case TypeAnalysisUnitFilter.Item
                                            ' With no filter set and no asset list on the line,
                                            ' the Item label is the fixed text n/a.
                                            Dim myType As String = "n/a"
                                            myTypeAnalysisUnitList.Add(New TypeAnalysisUnit(myType, myType, myLineItem.AccountNumber, myTransaction.ID, myLineItem.ID, myString, myLineItem.Amount, 1, myLineItem.Amount))
                                    End Select
                                End If
                            End If
                        End If
                    Next
                End If
            End If
        Next

        ' Records come back in visiting order, and the list is empty when nothing matched.
        Return myTypeAnalysisUnitList
    End Function

    ''' <summary>
    ''' Net income for the range. GatherLines builds the per-account income and expense tables with
    ''' the same filters; this method sums each table and subtracts expense from income.
    ''' argValuationDate is passed on unchanged.
    ''' </summary>
    Public Shared Function GetNetIncomeAmount(ByVal argStartDate As Date, _
                                               ByVal argEndDate As Date, _
                                               ByVal argValuationDate As Date, _
                                               Optional ByVal argAssetClassNumber As String = "", _
                                               Optional ByVal argAssetAllocationCategoryName As String = "", _
                                               Optional ByVal argGICSSectorNumber As String = "", _
                                               Optional ByVal argAssetID As String = "", _
                                               Optional ByVal argAssetCode As String = "", _
                                               Optional ByVal argInvestorID As String = "", _
                                               Optional ByVal argFundManagerID As String = "", _
                                               Optional ByVal argAdvisorID As String = "", _
                                               Optional ByVal argBrokerID As String = "", _
                                               Optional ByVal argCardID As String = "") As Decimal

        ' argCardID fills the argRefCardID position of GatherLines.
        Dim myGatheredLinesArray As ArrayList = GatherLines(argStartDate, argEndDate, argValuationDate, argAssetClassNumber, argAssetAllocationCategoryName, argGICSSectorNumber, argAssetID, argAssetCode, argInvestorID, argFundManagerID, argAdvisorID, argBrokerID, argCardID)
        ' Index 0 and index 1 follow the order in which GatherLines adds the tables. The ArrayList
        ' items come back as Object and are converted to Hashtable on assignment.
        Dim myAccountIncome As Hashtable = myGatheredLinesArray(0)
        Dim myAccountExpense As Hashtable = myGatheredLinesArray(1)

        Dim myIncomeTotal As Decimal
        Dim myExpenseTotal As Decimal
        Dim myKey As Object

        ' An empty table leaves the total at 0.
        For Each myKey In myAccountIncome.Keys
            ' Each value is the Decimal that AddLine stored. Both totals start at zero because
            ' Decimal locals default to 0.
            myIncomeTotal += myAccountIncome(myKey)
        Next

        For Each myKey In myAccountExpense.Keys
            myExpenseTotal += myAccountExpense(myKey)
        Next

        ' For example, income of 1,200 and expenses of 300 give 900.
        GetNetIncomeAmount = myIncomeTotal - myExpenseTotal

    End Function

    ''' <summary>
    ''' Yield for the range. Net income from GetNetIncomeAmount is divided by capital from
    ''' GatherAssetAmount, and both are called with the same dates and filters except the card.
    ''' </summary>
    Public Shared Function GetYield(ByVal argStartDate As Date, _
                                    ByVal argEndDate As Date, _
                                    ByVal argValuationDate As Date, _
                                    Optional ByVal argAssetClassNumber As String = "", _
                                    Optional ByVal argAssetAllocationCategoryName As String = "", _
                                    Optional ByVal argGICSSectorNumber As String = "", _
                                    Optional ByVal argAssetID As String = "", _
                                    Optional ByVal argAssetCode As String = "", _
                                    Optional ByVal argInvestorID As String = "", _
                                    Optional ByVal argFundManagerID As String = "", _
                                    Optional ByVal argAdvisorID As String = "", _
                                    Optional ByVal argBrokerID As String = "", _
                                    Optional ByVal argCardID As String = "") As Decimal

        'Return: Net income / total capital employed

        Dim myIncomeAmount As Decimal = GetNetIncomeAmount(argStartDate, argEndDate, argValuationDate, argAssetClassNumber, argAssetAllocationCategoryName, argGICSSectorNumber, argAssetID, argAssetCode, argInvestorID, argFundManagerID, argAdvisorID, argBrokerID, argCardID)
        ' No card ID is passed here. With only a card filter, the card narrows the income side,
        ' while the denominator is the value of every asset.
        Dim myAssetAmount As Decimal = GatherAssetAmount(argStartDate, argEndDate, argValuationDate, argAssetClassNumber, argAssetAllocationCategoryName, argGICSSectorNumber, argAssetID, argAssetCode, argInvestorID, argFundManagerID, argAdvisorID, argBrokerID)

        ' A zero denominator gives a yield of 0 instead of a division error. Otherwise, for
        ' example, 900 over 18,000 gives 0.05.
        If myAssetAmount <> 0 Then
            ' This is Decimal division, so a negative net income gives a negative yield: -300 over
            ' 6,000 gives -0.05.
            GetYield = myIncomeAmount / myAssetAmount
        Else
            GetYield = 0
        End If

    End Function

    ''' <summary>
    ''' Adds the amount to the running total for the account, creating the entry on first use. The
    ''' table passed in is changed in place and also returned.
    ''' </summary>
    Private Shared Function AddLine(ByVal argHashTable As Hashtable, ByVal argAccountNumber As String, ByVal argAmount As Decimal) As Hashtable
        ' The key is tested first, so a new account gets its own entry and an existing one is
        ' topped up.
        If argHashTable.ContainsKey(argAccountNumber) Then
            ' The value is stored boxed, and CType unboxes it back to Decimal. For example, 100
            ' already stored plus 25 gives 125.
            Dim myOldAmount As Decimal = CType(argHashTable(argAccountNumber), Decimal)
            Dim myNewAmount As Decimal = myOldAmount + argAmount
            ' Hashtable.Add throws on an existing key, so the old entry is removed first.
            argHashTable.Remove(argAccountNumber)
            argHashTable.Add(argAccountNumber, myNewAmount)
        Else
            ' The first amount for an account is stored as it is; a zero amount still creates the
            ' key.
            argHashTable.Add(argAccountNumber, argAmount)
        End If
        AddLine = argHashTable
    End Function

    ''' <summary>
    ''' Capital employed for the yield denominator, filtered and weighted much as GatherLines
    ''' weights income. Standard financial assets count only if purchased before the end date,
    ''' derivatives only if taken or written before it, and physical assets only if acquired before
    ''' it. Other asset types add 0.
    ''' </summary>
    Public Shared Function GatherAssetAmount(ByVal argStartDate As Date, _
                                             ByVal argEndDate As Date, _
                                             ByVal argValuationDate As Date, _
                                             Optional ByVal argAssetClassNumber As String = "", _
                                             Optional ByVal argAssetAllocationCategoryName As String = "", _
                                             Optional ByVal argGICSSectorNumber As String = "", _
                                             Optional ByVal argAssetID As String = "", _
                                             Optional ByVal argAssetCode As String = "", _
                                             Optional ByVal argInvestorID As String = "", _
                                             Optional ByVal argFundManagerID As String = "", _
                                             Optional ByVal argAdvisorID As String = "", _
                                             Optional ByVal argBrokerID As String = "") As Decimal

        ' Assigning to the function name starts the running result at zero, and each matching
        ' asset adds to it with += below.
        GatherAssetAmount = 0

        Dim myAssetValue As Decimal = 0
        Dim myAsset As Asset
        Dim myFinancialAsset As FinancialStandard
        Dim myFinancialDerivative As FinancialDerivative
        Dim myPhysicalAsset As PhysicalAsset
        Dim myFinancialBlock As FinancialBlock
        Dim myAssetClass As AssetClass
        Dim myFraction As Decimal
        Dim myOwnershipPercentage As Decimal
        ' Every asset of the current entity is considered, whether or not any transaction in the
        ' range touches it.
        For Each myAsset In GlobalValues.CurrentEntity.AssetCollection.Items
            ' Reset for every asset because the branches below add to it.
            myAssetValue = 0
            ' The type tests run in order: FinancialStandard, then FinancialDerivative, then
            ' PhysicalAsset. An asset of none of these keeps a value of 0 but still goes through
            ' the filters below, where it adds nothing.
            If TypeOf myAsset Is FinancialStandard Then
                myFinancialAsset = myAsset
                ' Strictly before the end date, while GatherLines includes transactions dated on
                ' the end date itself.
                If myFinancialAsset.PurchaseDate < argEndDate Then
                    ' An unset valuation date, the default Date, values at cost base per unit
                    ' times units held today. Otherwise the value on the valuation date is
                    ' multiplied by units held on that date. For example, 500 units at 12.00 give
                    ' 6,000.
                    If argValuationDate = Nothing Then
                        ' Units are counted as of Today when no valuation date is given, so the
                        ' same call can return different results on different days.
                        myAssetValue = myAssetValue + (myFinancialAsset.CostBasePerUnit * myFinancialAsset.NumberOfUnitsOwned(Today))
                    Else
                        ' GetValueOn supplies the value record for the valuation date, and its
                        ' NewValue is taken as the price per unit.
                        myAssetValue = myAssetValue + (myFinancialAsset.GetValueOn(argValuationDate).NewValue * myFinancialAsset.NumberOfUnitsOwned(argValuationDate))
                    End If
                End If
            ElseIf TypeOf myAsset Is FinancialDerivative Then
                myFinancialDerivative = myAsset
                ' Derivatives are tested on the date taken or written, again strictly before the
                ' end date.
                If myFinancialDerivative.DateTakenOrWritten < argEndDate Then
                    If argValuationDate = Nothing Then
                        ' Derivatives follow the same cost-base rule as standard financial assets.
                        myAssetValue = myAssetValue + (myFinancialDerivative.CostBasePerUnit * myFinancialDerivative.NumberOfUnitsOwned(Today))
                    Else
                        myAssetValue = myAssetValue + (myFinancialDerivative.GetValueOn(argValuationDate).NewValue * myFinancialDerivative.NumberOfUnitsOwned(argValuationDate))
                    End If
                End If
            ElseIf TypeOf myAsset Is PhysicalAsset Then
                myPhysicalAsset = myAsset
                ' Physical assets are tested on the acquisition date, strictly before the end
                ' date.
                If myPhysicalAsset.AcquisitionDate < argEndDate Then
                    If argValuationDate = Nothing Then
                        ' A physical asset's cost base is added whole, with no unit count, just as
                        ' TotalNumberOfUnits counts such an asset as a single unit.
                        myAssetValue = myAssetValue + myPhysicalAsset.CostBase
                    Else
                        ' The whole value on the valuation date is added, again without units.
                        myAssetValue = myAssetValue + myPhysicalAsset.GetValueOn(argValuationDate).NewValue
                    End If
                End If
            End If

            ' Filters are tried in the same order as in GatherLines, and the first that matches
            ' adds this asset's value.
            If argAssetClassNumber.Trim.Length > 0 AndAlso argAssetCode.Trim.Length = 0 AndAlso myAsset.AssetClassNumber.Equals(argAssetClassNumber) Then
                ' The class filter with no code adds the asset's full value when its class number
                ' matches exactly.
                GatherAssetAmount += myAssetValue
            ElseIf argAssetAllocationCategoryName.Trim.Length > 0 AndAlso myAsset.AssetAllocationTable.FullTable.ContainsKey(argAssetAllocationCategoryName) AndAlso myAsset.AssetAllocationTable.GetUnit(argAssetAllocationCategoryName).Percentage <> 0 Then
                ' For example, a 40% share of an asset worth 10,000 adds 4,000.
                myFraction = myAsset.AssetAllocationTable.GetUnit(argAssetAllocationCategoryName).Percentage / 100
                GatherAssetAmount += myAssetValue * myFraction
            ElseIf argGICSSectorNumber.Trim.Length > 0 AndAlso TypeOf myAsset Is FinancialStandard AndAlso CType(myAsset, FinancialStandard).GICSCode.StartsWith(argGICSSectorNumber) Then
                ' The same GICS prefix rule as on the income side, for FinancialStandard assets
                ' only.
                GatherAssetAmount += myAssetValue
            ElseIf argAssetID.Trim.Length > 0 AndAlso myAsset.ID.Equals(argAssetID) Then
                ' An exact ID match adds that one asset's value.
                GatherAssetAmount += myAssetValue
            ElseIf argAssetClassNumber.Trim.Length > 0 AndAlso argAssetCode.Trim.Length > 0 Then
                If TypeOf myAsset Is FinancialBase Then
                    ' The class number and the code must both match, and physical assets are
                    ' already excluded by the type test above. A matching asset adds its full
                    ' value.
                    If myAsset.AssetClassNumber.Equals(argAssetClassNumber) AndAlso CType(myAsset, FinancialBase).Code.Equals(argAssetCode) Then
                        myAssetClass = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(argAssetClassNumber)
                        Dim myValuationDate As Date = Today
                        myFinancialBlock = New FinancialBlock(New ArrayList, argAssetCode, myAssetClass.Name, myAssetClass.Number, Today)
                        myFinancialBlock.Gather(argValuationDate)
                        myFraction = myFinancialBlock.Fraction(myAsset.ID, myValuationDate)
                        GatherAssetAmount += myAssetValue
                    End If
                End If
            ElseIf argInvestorID.Trim.Length > 0 Then
                ' For example, a 25% owner of an asset worth 18,000 adds 4,500.
                myOwnershipPercentage = myAsset.GetOwnershipPercentage(argInvestorID) / 100
                GatherAssetAmount += myAssetValue * myOwnershipPercentage
            ElseIf argFundManagerID.Trim.Length > 0 Then
                ' The comparison runs from the filter side, and String.Equals returns False for
                ' Nothing, so an asset with no fund manager adds nothing without a separate null
                ' test.
                If argFundManagerID.Equals(myAsset.FundManagerID) Then GatherAssetAmount += myAssetValue
            ElseIf argAdvisorID.Trim.Length > 0 Then
                ' Same filter-side comparison for the advisor.
                If argAdvisorID.Equals(myAsset.AdvisorID) Then GatherAssetAmount += myAssetValue
            ElseIf argBrokerID.Trim.Length > 0 Then
                ' Same filter-side comparison for the broker.
                If argBrokerID.Equals(myAsset.BrokerID) Then GatherAssetAmount += myAssetValue
            ElseIf argAssetClassNumber.Trim.Length = 0 AndAlso argAssetAllocationCategoryName.Trim.Length = 0 AndAlso argGICSSectorNumber.Trim.Length = 0 AndAlso argAssetID.Trim.Length = 0 AndAlso argAssetCode.Trim.Length = 0 AndAlso argInvestorID.Trim.Length = 0 Then
                ' Reached only when every filter parameter is empty, because each filter that is
                ' set either matches or fails inside its own branch above. Every asset then adds
                ' its full value.
                GatherAssetAmount += myAssetValue
            End If
        Next

    End Function

#End Region

End Class
