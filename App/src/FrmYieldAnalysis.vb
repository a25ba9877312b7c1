''' <summary>
''' Builds a yield report for the current entity over a chosen period. The user first picks a filter
''' category in cmbPrimarySelection, and its change handler fills cmbSecondarySelection with
''' matching items. btnCalculate_Click checks the inputs and then calls GetLines. GetLines turns the
''' secondary item into filter strings and asks AnalysisHelper for per-account income and expense
''' totals plus a total asset value. The handler then stacks YieldAnalysisLineControl rows in
''' pnlCalculationDetails, works out the net yield as the net total divided by the asset value, and
''' passes the same hashtables to DrawChart for the two charts. On load the form sets default dates
''' and a category, then runs one calculation.
''' </summary>
Public Class FrmYieldAnalysis
    Private Sub FrmYieldAnalysis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Passes this form and its help page name to the shared help routine before any other
        ' setup.
        Utilities.CascadeHelp(Me, "YieldAnalysis.htm")

        ' Index 0 is the placeholder that btnCalculate_Click rejects. Setting it first means the
        ' later move to index 1 is a real change that raises SelectedIndexChanged.
        cmbPrimarySelection.SelectedIndex = 0
        dclStartDate.DateValue = CurrentEntity.StartOfPeriod
        ' The end date and the market value date both stop at the period end. If today is already
        ' past a finished period, the report covers only up to the period end instead of running
        ' into the next period.
        If Today > CurrentEntity.EndOfPeriod Then
            dclEndDate.DateValue = CurrentEntity.EndOfPeriod
            dclMarktetValueOn.DateValue = CurrentEntity.EndOfPeriod
        Else
            dclEndDate.DateValue = Today
            dclMarktetValueOn.DateValue = Today
        End If

        ' All charts start hidden, and DrawChart shows them only when a calculation yields
        ' non-zero lines.
        chtIncome.Visible = False
        chtExpenses.Visible = False
        tbcCharts.Visible = False

        ' This change raises cmbPrimarySelection_SelectedIndexChanged, which fills the secondary
        ' list. The calculation below then has a selection to filter on.
        cmbPrimarySelection.SelectedIndex = 1
        ' Calls the handler directly with Nothing arguments, which works because the handler never
        ' reads sender or e.
        btnCalculate_Click(Nothing, Nothing)
    End Sub

    Private Sub cmbPrimarySelection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPrimarySelection.SelectedIndexChanged
        Dim oAssetClass As AssetClass
        Dim oAssetAllocation As AssetAllocationUnit
        Dim oGICS As GICSUnit
        Dim oAsset As Object
        Dim oInvestor As BusinessCard
        Dim oFundManager As BusinessCard
        Dim oAdvisor As BusinessCard
        Dim oBroker As BusinessCard
        Dim oBusinessCard As BusinessCard
        Dim arrAssetClasses As ArrayList
        ' Every category change starts from an enabled, empty list, so items from the previous
        ' category never carry over. The Entity and placeholder cases then disable the list again.
        cmbSecondarySelection.Enabled = True
        cmbSecondarySelection.Items.Clear()
        ' Matches on the displayed text, so the combo's item strings must equal these literals
        ' exactly. Text matching no case leaves the secondary list empty but enabled.
        Select Case CStr(cmbPrimarySelection.SelectedItem)
            Case "-- Select --"
                cmbSecondarySelection.Enabled = False
            Case "Entity"
                cmbSecondarySelection.Enabled = False
            Case "Asset Class"
                ' Copies into an ArrayList so the items can be sorted. ArrayList.Sort with the
                ' default comparer needs each AssetClass to implement IComparable, or it throws
                ' InvalidOperationException.
                arrAssetClasses = New ArrayList(CurrentEntity.AssetClassCollection.Items)
                arrAssetClasses.Sort()
                For Each oAssetClass In arrAssetClasses
                    ' Asset classes flagged Undefined are left out of the choices.
                    If Not oAssetClass.Undefined Then cmbSecondarySelection.Items.Add(oAssetClass)
                Next

                If cmbSecondarySelection.Items.Count > 0 Then cmbSecondarySelection.SelectedIndex = 0
            Case "Asset Allocation Category"
                ' Allocation units are added unsorted, in the order the table's Values enumerate.
                For Each oAssetAllocation In CurrentEntity.AssetAllocationTable.FullTable.Values
                    cmbSecondarySelection.Items.Add(oAssetAllocation)
                Next

                If cmbSecondarySelection.Items.Count > 0 Then cmbSecondarySelection.SelectedIndex = 0
            Case "GICS Sector"
                For Each oGICS In CurrentEntity.GICSCollection.Items
                    ' Only sector-level GICS units are offered. Other unit types in the collection
                    ' are skipped.
                    If oGICS.Type = GICSUnitType.Sector Then cmbSecondarySelection.Items.Add(oGICS)
                Next

                If cmbSecondarySelection.Items.Count > 0 Then cmbSecondarySelection.SelectedIndex = 0
            Case "Asset"
                ' The asset list is taken as of today, not as of the chosen start or end date.
                ' Items are added as Object, and GetLines later tells asset and financial-block
                ' entries apart by type.
                For Each oAsset In GetAssetList(Today)
                    cmbSecondarySelection.Items.Add(oAsset)
                Next

                If cmbSecondarySelection.Items.Count > 0 Then cmbSecondarySelection.SelectedIndex = 0
            Case "Investor"
                For Each oInvestor In CurrentEntity.BusinessCardCollection.InvestorsOnly
                    cmbSecondarySelection.Items.Add(oInvestor)
                Next
                ' For the business-card roles, an empty list shows an error and resets the primary
                ' choice to index 0. That reset raises this handler again, which lands in the
                ' placeholder case and disables the secondary list.
                If cmbSecondarySelection.Items.Count > 0 Then
                    cmbSecondarySelection.SelectedIndex = 0
                Else
                    MessageBox.Show("There are no investors in this entity. To filter by investor, please add investors and allocate assets to them.", "No Investors", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    cmbPrimarySelection.SelectedIndex = 0
                End If
            Case "Fund Manager"
                For Each oFundManager In CurrentEntity.BusinessCardCollection.FundManagersOnly
                    cmbSecondarySelection.Items.Add(oFundManager)
                Next
                If cmbSecondarySelection.Items.Count > 0 Then
                    cmbSecondarySelection.SelectedIndex = 0
                Else
                    MessageBox.Show("There are no fund managers in this entity. To filter by fund manager, please add fund managers and allocate assets to them.", "No Fund Managers", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    cmbPrimarySelection.SelectedIndex = 0
                End If
            Case "Advisor"
                For Each oAdvisor In CurrentEntity.BusinessCardCollection.AdvisorsOnly
                    cmbSecondarySelection.Items.Add(oAdvisor)
                Next
                If cmbSecondarySelection.Items.Count > 0 Then
                    cmbSecondarySelection.SelectedIndex = 0
                Else
                    MessageBox.Show("There are no advisors in this entity. To filter by advisor, please add advisors and allocate assets to them.", "No Advisors", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    cmbPrimarySelection.SelectedIndex = 0
                End If
            Case "Broker"
                For Each oBroker In CurrentEntity.BusinessCardCollection.BrokersOnly
                    cmbSecondarySelection.Items.Add(oBroker)
                Next
                If cmbSecondarySelection.Items.Count > 0 Then
                    cmbSecondarySelection.SelectedIndex = 0
                Else
                    MessageBox.Show("There are no brokers in this entity. To filter by broker, please add brokers and allocate assets to them.", "No Brokers", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    cmbPrimarySelection.SelectedIndex = 0
                End If
            Case "Business Card"
                ' Unlike the role cases, this lists every card in the collection regardless of
                ' role.
                For Each oBusinessCard In CurrentEntity.BusinessCardCollection.Items
                    cmbSecondarySelection.Items.Add(oBusinessCard)
                Next
                If cmbSecondarySelection.Items.Count > 0 Then
                    cmbSecondarySelection.SelectedIndex = 0
                Else
                    MessageBox.Show("There are no business cards in this entity. To filter by business cards, please add business cards and record transactions using those cards.", "No Business Cards Found", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    cmbPrimarySelection.SelectedIndex = 0
                End If
        End Select
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Returns price times units for FinancialBase assets. The cost-base branch multiplies the
    ''' per-unit cost by the units owned today, whatever argDate is. The market branch multiplies
    ''' the value on argDate by the units owned on argDate. For example, 200 units at 12.50 give
    ''' 2,500.
    ''' </summary>
    Private Function GetAmount(ByVal argAsset As Asset, ByVal argUseCostBase As Boolean, ByVal argDate As Date, Optional ByVal argPercentage As Decimal = 100) As Decimal
        Dim oFinancialBase As FinancialBase
        If TypeOf argAsset Is FinancialBase Then
            oFinancialBase = argAsset
            If argUseCostBase Then
                Return oFinancialBase.CostBasePerUnit * oFinancialBase.NumberOfUnitsOwned(Today)
            Else
                ' GetValueOn(argDate).NewValue is a per-unit price, so multiplying by the unit
                ' count gives the holding's total value.
                Return oFinancialBase.GetValueOn(argDate).NewValue * oFinancialBase.NumberOfUnitsOwned(argDate) 'This is in UNITS
            End If
        ElseIf TypeOf argAsset Is PhysicalAsset Then
        End If
    End Function

    ''' <summary>
    ''' Adds argAmount to the running total stored under argAccountNumber, creating the entry if it
    ''' is new. The same Hashtable is changed in place and also returned. Example: key "400" holding
    ''' 100, then adding 25, leaves 125 under "400".
    ''' </summary>
    Private Function AddLine(ByVal argHashTable As Hashtable, ByVal argAccountNumber As String, ByVal argAmount As Decimal) As Hashtable
        If argHashTable.ContainsKey(argAccountNumber) Then
            ' The stored value is boxed, and reading it into a Decimal relies on late-bound
            ' conversion.
            Dim oAccountAmount As Decimal = argHashTable(argAccountNumber)
            oAccountAmount += argAmount
            ' Remove followed by Add replaces the value. Adding without removing would throw,
            ' because Hashtable.Add rejects a key that already exists.
            argHashTable.Remove(argAccountNumber)
            argHashTable.Add(argAccountNumber, oAccountAmount)
        Else
            argHashTable.Add(argAccountNumber, argAmount)
        End If
        Return argHashTable
    End Function

    Private Sub btnCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculate.Click
        Dim oIncomeTotalControl As YieldAnalysisLineControl
        Dim oExpenseTotalControl As YieldAnalysisLineControl
        Dim oExpenseControl As YieldAnalysisLineControl
        Dim oNetTotalControl As YieldAnalysisLineControl
        Dim oIncomeControl As YieldAnalysisLineControl


        Dim dblNetTotal As Decimal
        Dim dblTotalAssetValue As Decimal
        Dim dblExpenseTotal As Decimal
        Dim dblIncomeTotal As Decimal
        Dim oIncome As Hashtable
        Dim oExpenses As Hashtable
        Dim intOffsetCount As Integer
        Dim oSummary As Label
        Dim dblNetYieldRatio As Decimal
        Dim arrTotals As ArrayList
        Dim oSB As System.Text.StringBuilder
        Dim oInicomeLineControl As YieldAnalysisLineControl
        Dim dblLineAmount As Decimal
        Dim oLineAccount As Account
        Dim strKey As String
        Dim oExpenseLineControl As YieldAnalysisLineControl
        Dim dblExpenseAmount As Decimal
        Dim oExpenseAccount As Account
        Dim strExpenseKey As String

        ' Checks run in order: a filter category must be chosen, and a market-value run needs a
        ' valid valuation date. Only then is anything cleared or recalculated.
        If cmbPrimarySelection.SelectedIndex = 0 Then
            MessageBox.Show("Please select an item for the first level of filtering.", "No Filter Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Opens the primary list so the user can pick a category at once.
            cmbPrimarySelection.DroppedDown = True
        ElseIf radMarketValue.Checked AndAlso dclMarktetValueOn.DateValue = Date.MinValue Then
            MessageBox.Show("You have selected to calculate yield based on market value, but the date has not been entered, or the date entered is not valid." & vbCrLf & vbCrLf & "Please enter a date for the market value calculation", "No Date Entered", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ' Old rows and charts from the previous run are removed first, so a run that finds
            ' nothing does not leave stale results on screen.
            pnlCalculationDetails.Controls.Clear()
            chtIncome.Visible = False
            chtExpenses.Visible = False
            tbcCharts.Visible = False

            ' GetLines returns the results of AnalysisHelper.GatherLines with the asset amount
            ' appended. This code reads element 0 as income, element 1 as expenses and element 2
            ' as the asset value.
            arrTotals = GetLines()
            oIncome = arrTotals(0)
            oExpenses = arrTotals(1)
            dblTotalAssetValue = arrTotals(2)

            ' The report is skipped only when both tables are empty. If only one side has entries,
            ' its section is still drawn and the other section shows just its header and a zero
            ' total.
            If oIncome.Keys.Count = 0 AndAlso oExpenses.Keys.Count = 0 Then
                MessageBox.Show("No income or expenses have been found to meet selection criteria." & vbCrLf & vbCrLf & "Please change selection criteria or check that relevant assets and lines of transaction were tagged correctly.", "No Transactions To Show", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                'Draw graphs of line information
                DrawChart(oIncome, oExpenses)
                ' Rows are placed by a running vertical offset. Headers and totals take 35 pixels,
                ' each shown line takes 27, and a 3-pixel gap comes before each total. Example:
                ' with two non-zero income lines, the header is at 0, the lines at 35 and 62, the
                ' income total at 92 and the expense header at 127.
                intOffsetCount = 0
                oIncomeControl = New YieldAnalysisLineControl
                oIncomeControl.lblHeaderText.Text = "Income"
                oIncomeControl.Location = New Point(0, intOffsetCount)
                pnlCalculationDetails.Controls.Add(oIncomeControl)
                intOffsetCount += 35
                dblIncomeTotal = 0

                For Each strKey In oIncome.Keys
                    ' Each hashtable key is an account number, and it is looked up in the entity's
                    ' account collection to get its display text.
                    oLineAccount = CurrentEntity.AccountCollection.GetAccount(strKey)
                    oInicomeLineControl = New YieldAnalysisLineControl
                    oInicomeLineControl.lblDetailText.Text = oLineAccount.ToString
                    oInicomeLineControl.lblDetailText.BringToFront()
                    dblLineAmount = oIncome(strKey)
                    oInicomeLineControl.lblSummaryAmount.Text = Utilities.FormatAsLocalCurrency(dblLineAmount, 2)
                    oInicomeLineControl.Location = New Point(0, intOffsetCount)
                    ' Every amount is added to the total, but a control whose amount is zero is
                    ' never put on the panel and does not move the offset.
                    dblIncomeTotal += dblLineAmount
                    If dblLineAmount <> 0 Then
                        pnlCalculationDetails.Controls.Add(oInicomeLineControl)
                        intOffsetCount += 27
                    End If
                Next

                intOffsetCount += 3

                oIncomeTotalControl = New YieldAnalysisLineControl
                oIncomeTotalControl.lblDetailText.Text = "Income Total"
                ' Total rows use a bold Tahoma 8.25-point font to stand out from the detail lines.
                oIncomeTotalControl.lblDetailText.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                oIncomeTotalControl.lblDetailText.BringToFront()
                oIncomeTotalControl.Location = New Point(0, intOffsetCount)
                oIncomeTotalControl.lblSummaryAmount.Text = Utilities.FormatAsLocalCurrency(dblIncomeTotal, 2)
                oIncomeTotalControl.lblSummaryAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                pnlCalculationDetails.Controls.Add(oIncomeTotalControl)
                intOffsetCount += 35

                oExpenseControl = New YieldAnalysisLineControl
                oExpenseControl.lblHeaderText.Text = "Expense"
                oExpenseControl.Location = New Point(0, intOffsetCount)
                pnlCalculationDetails.Controls.Add(oExpenseControl)
                intOffsetCount += 35
                dblExpenseTotal = 0
                ' Expense lines follow the same layout and zero-skipping rules as the income lines
                ' above.
                For Each strExpenseKey In oExpenses.Keys
                    oExpenseAccount = CurrentEntity.AccountCollection.GetAccount(strExpenseKey)
                    oExpenseLineControl = New YieldAnalysisLineControl
                    oExpenseLineControl.lblDetailText.Text = oExpenseAccount.ToString
                    oExpenseLineControl.lblDetailText.BringToFront()
                    dblExpenseAmount = oExpenses(strExpenseKey)
                    oExpenseLineControl.lblSummaryAmount.Text = Utilities.FormatAsLocalCurrency(dblExpenseAmount, 2)
                    oExpenseLineControl.Location = New Point(0, intOffsetCount)
                    dblExpenseTotal += dblExpenseAmount
                    If dblExpenseAmount <> 0 Then
                        pnlCalculationDetails.Controls.Add(oExpenseLineControl)
                        intOffsetCount += 27
                    End If
                Next

                intOffsetCount += 3

                oExpenseTotalControl = New YieldAnalysisLineControl
                oExpenseTotalControl.lblDetailText.Text = "Expense Total"
                oExpenseTotalControl.lblDetailText.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                oExpenseTotalControl.lblDetailText.BringToFront()
                oExpenseTotalControl.Location = New Point(0, intOffsetCount)
                oExpenseTotalControl.lblSummaryAmount.Text = Utilities.FormatAsLocalCurrency(dblExpenseTotal, 2)
                oExpenseTotalControl.lblSummaryAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                pnlCalculationDetails.Controls.Add(oExpenseTotalControl)
                intOffsetCount += 35

                ' Expense amounts are subtracted as they stand, so the net total counts them as
                ' positive costs.
                dblNetTotal = dblIncomeTotal - dblExpenseTotal

                oNetTotalControl = New YieldAnalysisLineControl
                oNetTotalControl.lblHeaderText.Text = "Net Total"
                oNetTotalControl.Location = New Point(0, intOffsetCount)
                oNetTotalControl.lblSummaryAmount.Text = Utilities.FormatAsLocalCurrency(dblNetTotal, 2)

                oNetTotalControl.lblSummaryAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

                ' Yield is the net total over the asset value, shown as a percentage to four
                ' decimals. Example: net 5,000 over assets of 100,000 gives 0.05, shown as 5.0000
                ' %. A zero asset value shows n/a, which avoids the DivideByZeroException that
                ' Decimal division by zero would throw.
                If dblTotalAssetValue <> 0 Then
                    dblNetYieldRatio = dblNetTotal / dblTotalAssetValue
                    oNetTotalControl.lblFinalAmount.Text = Utilities.FormatNumber(dblNetYieldRatio * 100, 4, True) & " %"
                Else
                    oNetTotalControl.lblFinalAmount.Text = " n/a "
                End If

                oNetTotalControl.lblFinalAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                pnlCalculationDetails.Controls.Add(oNetTotalControl)
                intOffsetCount += 35

                oSB = New System.Text.StringBuilder
                ' The summary names the valuation basis used. If neither radio button is checked,
                ' the label is still added but with empty text.
                If radCostBase.Checked Then
                    oSB.Append("The cost base of assets included in the calculation is: " & Utilities.FormatAsLocalCurrency(dblTotalAssetValue, 2))
                ElseIf radMarketValue.Checked Then
                    oSB.Append("The total market value (as at " & dclMarktetValueOn.DateValue.ToString("d", CurrentEntity.CultureInfo) & ") of assets included in the calculation is: " & Utilities.FormatAsLocalCurrency(dblTotalAssetValue, 2))
                End If

                oSummary = New Label
                ' The summary label gets a fixed width of 960 so its long sentence fits on one
                ' line across the panel.
                oSummary.Width = 960
                oSummary.Text = oSB.ToString
                oSummary.Location = New Point(0, intOffsetCount)
                pnlCalculationDetails.Controls.Add(oSummary)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Turns each non-zero account amount into a chart category named after its account and binds
    ''' the lists to the income and expense charts. The tab control appears when at least one chart
    ''' has data.
    ''' </summary>
    Private Sub DrawChart(ByVal argIncome As Hashtable, ByVal argExpenses As Hashtable)
        Dim strKey As String
        Dim arrCategories As New ArrayList
        Dim arrExpenseCategories As ArrayList
        Dim dblAmount As Decimal
        Dim oAccount As Account
        Dim oCategory As Category
        Dim oListProvider As DravoTec.WinForms.DataProviders.ListProvider


        'Income Chart
        For Each strKey In argIncome.Keys
            ' Account numbers with no matching account, and zero amounts, are skipped, so they
            ' never become chart slices.
            oAccount = CurrentEntity.AccountCollection.GetAccount(strKey)
            dblAmount = argIncome(strKey)
            If oAccount Is Nothing OrElse dblAmount = 0 Then Continue For
            oCategory = New Category(dblAmount, oAccount.Name)
            arrCategories.Add(oCategory)
        Next

        If arrCategories.Count > 0 Then
            ' The category list is wrapped in the charting library's ListProvider and becomes the
            ' chart's data source.
            oListProvider = New DravoTec.WinForms.DataProviders.ListProvider(arrCategories)
            chtIncome.DataSource = oListProvider

            ' Calculate calls this method on every run. The count check stops a new Income title
            ' being added once the chart already holds two titles, so titles do not pile up.
            If chtIncome.Titles.Count < 2 Then chtIncome.Titles.Add(New DravoTec.WinForms.TitleDockable("Income"))
            chtIncome.Visible = True
            tbcCharts.Visible = True
        End If

        'Expense Chart
        arrExpenseCategories = New ArrayList
        For Each strKey In argExpenses.Keys
            oAccount = CurrentEntity.AccountCollection.GetAccount(strKey)
            dblAmount = argExpenses(strKey)
            If oAccount Is Nothing OrElse dblAmount = 0 Then Continue For
            oCategory = New Category(dblAmount, oAccount.Name)
            arrExpenseCategories.Add(oCategory)
        Next

        If arrExpenseCategories.Count > 0 Then
            oListProvider = New DravoTec.WinForms.DataProviders.ListProvider(arrExpenseCategories)
            chtExpenses.DataSource = oListProvider

            ' Uses the same two-title guard as the income chart, so repeated runs do not stack
            ' Expenses titles.
            If chtExpenses.Titles.Count < 2 Then chtExpenses.Titles.Add(New DravoTec.WinForms.TitleDockable("Expenses"))
            chtExpenses.Visible = True
            tbcCharts.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Turns the secondary selection into the filter arguments for AnalysisHelper. It returns
    ''' GatherLines' list with the total asset amount appended as the last element.
    ''' </summary>
    Private Function GetLines() As ArrayList
        Dim oAmount As Decimal
        Dim oAssetClassSelected As String = ""
        Dim oAssetAllocationSelected As String = ""
        Dim oGICSSelected As String = ""
        Dim oAssetSelected As String = ""
        Dim oFinancialBlockSelected As String = ""
        Dim oValueOnDate As Date
        Dim oInvestorSelected As String = ""
        Dim oFundManagerSelected As String = ""
        Dim oBrokerSelected As String = ""
        Dim oAdvisorSelected As String = ""
        Dim oBusinessCardSelected As String = ""

        ' SelectedItem is Nothing when the secondary list is disabled or empty, as for Entity. In
        ' that case every filter keeps its initial value.
        Dim oSecondarySelection As Object = cmbSecondarySelection.SelectedItem

        If Not oSecondarySelection Is Nothing Then

            ' The type checks are separate Ifs rather than an ElseIf chain, so an item of more
            ' than one of these types sets every matching filter.
            If TypeOf oSecondarySelection Is AssetClass Then
                oAssetClassSelected = CType(oSecondarySelection, AssetClass).Number
            End If
            If TypeOf oSecondarySelection Is AssetAllocationUnit Then
                oAssetAllocationSelected = CType(oSecondarySelection, AssetAllocationUnit).Name
            End If
            If TypeOf oSecondarySelection Is GICSUnit Then
                oGICSSelected = CType(oSecondarySelection, GICSUnit).Number
            End If
            If TypeOf oSecondarySelection Is Asset Then
                oAssetSelected = CType(oSecondarySelection, Asset).ID
            End If
            ' A financial block sets its own code and also its class number, so the asset-class
            ' filter is applied along with the block filter.
            If TypeOf oSecondarySelection Is FinancialBlock Then
                oFinancialBlockSelected = CType(oSecondarySelection, FinancialBlock).Code
                oAssetClassSelected = CType(oSecondarySelection, FinancialBlock).ClassNumber
            End If
            If TypeOf oSecondarySelection Is BusinessCard Then
                ' The card is fetched again by ID from the entity's collection. If no card has
                ' that ID, no card filter is set.
                Dim BusinessCardID As String = CType(oSecondarySelection, BusinessCard).ID
                Dim BusinessCard As BusinessCard = CurrentEntity.BusinessCardCollection.GetCardByID(BusinessCardID)
                If Not BusinessCard Is Nothing Then
                    ' The card is filtered by the role chosen in the primary list.
                    Select Case CStr(cmbPrimarySelection.SelectedItem)
                        Case "Investor"
                            oInvestorSelected = BusinessCardID
                        Case "Fund Manager"
                            oFundManagerSelected = BusinessCardID
                        Case "Broker"
                            oBrokerSelected = BusinessCardID
                        Case "Advisor"
                            oAdvisorSelected = BusinessCardID
                        ' The Business Card category, or any other text, lands here and filters by
                        ' the card ID without a role.
                        Case Else
                            oBusinessCardSelected = BusinessCardID
                    End Select
                End If
            End If
        End If

        ' When cost base is chosen, the valuation date stays at the Date default value,
        ' Date.MinValue, and that value is passed on to both helper calls.
        If radMarketValue.Checked Then oValueOnDate = dclMarktetValueOn.DateValue

        ' Income and expense lines are gathered for the period using every filter, including the
        ' role-free business-card ID.
        Dim arrLineResults As ArrayList = AnalysisHelper.GatherLines(dclStartDate.DateValue, dclEndDate.DateValue, oValueOnDate, oAssetClassSelected, oAssetAllocationSelected, oGICSSelected, oAssetSelected, oFinancialBlockSelected, oInvestorSelected, oFundManagerSelected, oAdvisorSelected, oBrokerSelected, oBusinessCardSelected)
        ' The asset total gets the same arguments as GatherLines except the role-free
        ' business-card ID.
        oAmount = AnalysisHelper.GatherAssetAmount(dclStartDate.DateValue, dclEndDate.DateValue, oValueOnDate, oAssetClassSelected, oAssetAllocationSelected, oGICSSelected, oAssetSelected, oFinancialBlockSelected, oInvestorSelected, oFundManagerSelected, oAdvisorSelected, oBrokerSelected)
        ' Appending makes the asset amount the element that btnCalculate_Click reads as
        ' arrTotals(2).
        arrLineResults.Add(oAmount)
        Return arrLineResults

    End Function

End Class
