' Shows an income or expense analysis for the current entity over a chosen date range, in three
' tab views grouped by transaction type, by account and by a grouping the user picks. AnalysisMode
' sets the captions, the help topic, the extra business-card entry and whether income or expense
' accounts are gathered, so it has to be set before the form loads. Picking a grouping in the
' combo box fills the item list. The show-graph button then calls GetTables, which gathers records
' for each selected item, and DisplayInfo turns each of the three record lists into stacked lines
' and a chart. ClearData empties all panels and charts before each refill.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports DravoTec.WinForms
Imports DravoTec.WinForms.Serialization
Imports DravoTec.WinForms.HitTesting


Public Class FrmIncomeAndExpensesAnalysis

#Region "Properties"
    ''' <summary>
    ''' Backing value for AnalysisMode. The load handler reads it to pick the help topic and the
    ''' business-card entry, and GetTables reads it to pick the account type.
    ''' </summary>
    Private enuAnalysisMode As AnalysisMode
    ''' <summary>
    ''' The setter also rewrites the window caption, the header label and the filter label, so every
    ''' assignment keeps the visible text in step with the mode.
    ''' </summary>
    Public Property AnalysisMode() As AnalysisMode
        Get
            Return enuAnalysisMode
        End Get
        Set(ByVal Value As AnalysisMode)
            enuAnalysisMode = Value
            If Value = AnalysisMode.Income Then
                Me.Text = "Income Analysis"
                Me.lblHeader.Text = "Income Analysis"
                lblFilter.Text = "Filter Income:"
            Else
                Me.Text = "Expense Analysis"
                Me.lblHeader.Text = "Expense Analysis"
                lblFilter.Text = "Filter Expenses:"
            End If
        End Set
    End Property

#End Region

#Region "Form Events"
    ''' <summary>
    ''' Rebuilds the item list for the chosen grouping and resets the item tab and all displayed
    ''' results. No graph is drawn here until the show-graph button runs.
    ''' </summary>
    Private Sub cbxPrimarySelection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxPrimarySelection.SelectedIndexChanged
        lstItems.Items.Clear()
        ' "No Filter" and unknown entries remove the item tab further down, so it is added back
        ' before each new choice is handled.
        If Not Me.tbcAnalysis.TabPages.Contains(Me.tbpItem) Then
            Me.tbcAnalysis.TabPages.Add(Me.tbpItem)
        End If
        Me.tbpItem.Text = "Grouped by " & cbxPrimarySelection.SelectedItem.ToString()
        Me.ClearData()

        'load data into list box
        Select Case CStr(cbxPrimarySelection.SelectedItem)
            Case "No Filter"
                Me.tbcAnalysis.TabPages.Remove(Me.tbpItem)
            Case "Asset Classes"
                ' Works on a sorted copy so the list shows classes in their compare order. Classes
                ' marked Undefined are left out.
                Dim alTemp As New ArrayList(GlobalValues.CurrentEntity.AssetClassCollection.Items)
                alTemp.Sort()
                For Each Asset As AssetClass In alTemp
                    If Not Asset.Undefined Then
                        lstItems.Items.Add(Asset)
                    End If
                Next
            Case "Asset Allocation Categories"
                ' Every unit in the allocation table is listed without any filtering.
                For Each Unit As AssetAllocationUnit In GlobalValues.CurrentEntity.AssetAllocationTable.FullTable.Values
                    lstItems.Items.Add(Unit)
                Next
            Case "GICS Sectors"
                For Each Unit As GICSUnit In GlobalValues.CurrentEntity.GICSCollection.Items
                    ' Only sector-level GICS units are offered. Lower levels in the collection are
                    ' skipped.
                    If Unit.Type = GICSUnitType.Sector Then
                        lstItems.Items.Add(Unit)
                    End If
                Next
            Case "Assets"
                ' The asset list is taken as at the entity's start of period, not the chosen start
                ' date.
                For Each Asset As Object In AssetHelper.GetAssetList(GlobalValues.CurrentEntity.StartOfPeriod)
                    lstItems.Items.Add(Asset)
                Next
            Case "Investors"
                For Each Investor As BusinessCard In GlobalValues.CurrentEntity.BusinessCardCollection.InvestorsOnly
                    lstItems.Items.Add(Investor)
                Next
            Case "Brokers"
                For Each Broker As BusinessCard In GlobalValues.CurrentEntity.BusinessCardCollection.BrokersOnly
                    lstItems.Items.Add(Broker)
                Next
            Case "Advisors"
                For Each Advisor As BusinessCard In GlobalValues.CurrentEntity.BusinessCardCollection.AdvisorsOnly
                    lstItems.Items.Add(Advisor)
                Next
            Case "Fund Managers"
                For Each FundManager As BusinessCard In GlobalValues.CurrentEntity.BusinessCardCollection.FundManagersOnly
                    lstItems.Items.Add(FundManager)
                Next
            ' Both business-card entries list every card. The load handler adds only one of them
            ' to the combo, depending on the mode.
            Case "Business Card (Received From)", "Business Card (Paid To)"
                For Each Card As BusinessCard In GlobalValues.CurrentEntity.BusinessCardCollection.Items
                    lstItems.Items.Add(Card)
                Next
            Case Else
                Me.tbcAnalysis.TabPages.Remove(Me.tbpItem)

        End Select

        ' The first two combo entries never trigger the message. For any later entry an empty list
        ' shows an error and opens the drop-down so another choice can be made at once.
        If cbxPrimarySelection.SelectedIndex > 1 AndAlso lstItems.Items.Count < 1 Then
            MessageBox.Show("There appear to be no " & cbxPrimarySelection.SelectedItem.ToString() & " in this entity." & vbCrLf & vbCrLf & "Please select different search criteria.", "No " & cbxPrimarySelection.SelectedItem.ToString() & " Found", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cbxPrimarySelection.DroppedDown = True
        Else
            ClearData()
        End If
    End Sub
    ''' <summary>
    ''' Sets up the mode-specific help and combo entry, the default dates, and an initial graph.
    ''' </summary>
    Private Sub FrmIncomeAndExpensesAnalysis_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.AnalysisMode = AnalysisMode.Income Then
            CascadeHelp(Me, "IncomeAnalysis.htm")
            cbxPrimarySelection.Items.Add("Business Card (Received From)")
        Else
            CascadeHelp(Me, "ExpenseAnalysis.htm")
            cbxPrimarySelection.Items.Add("Business Card (Paid To)")
        End If
        ' Setting the index here fires the selection handler, which fills the list before the
        ' dates are set.
        cbxPrimarySelection.SelectedIndex = 0
        dctStartDate.DateValue = GlobalValues.CurrentEntity.StartOfPeriod
        ' The end date is today, capped at the end of the entity's period. For example, a period
        ' ending last month gives its end date rather than today.
        If Today > GlobalValues.CurrentEntity.EndOfPeriod Then
            dctEndDate.DateValue = GlobalValues.CurrentEntity.EndOfPeriod
        Else
            dctEndDate.DateValue = Today
        End If
        Me.ClearData()
        ' Moving to the second entry refills the list through the selection handler. The graph
        ' that follows is built while no list item is selected yet.
        cbxPrimarySelection.SelectedIndex = 1
        Me.btnShowGraph_Click(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Empties all three charts and line panels so stale results never mix with a new run.
    ''' </summary>
    Private Sub ClearData()
        chtByType.Data.Clear()
        chtByItem.Data.Clear()
        chtByAccount.Data.Clear()
        pnlAccountLines.Controls.Clear()
        pnlItemLines.Controls.Clear()
        pnlTypeLines.Controls.Clear()
        tbcAnalysis.Refresh()
    End Sub
    ''' <summary>
    ''' Selecting every item makes GetTables gather records for each of them, and their results are
    ''' summed in the display.
    ''' </summary>
    Private Sub lnkSelectAll_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSelectAll.LinkClicked
        If lstItems.Items.Count > 0 Then
            For i As Integer = 0 To lstItems.Items.Count - 1
                lstItems.SetSelected(i, True)
            Next
        End If
    End Sub
    Private Sub lnkUnselectAll_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkUnselectAll.LinkClicked
        'unselect all in listbox
        If lstItems.Items.Count > 0 Then
            For i As Integer = 0 To lstItems.Items.Count - 1
                lstItems.SetSelected(i, False)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds all three tabs from fresh data for the current mode, dates, grouping and list
    ''' selection.
    ''' </summary>
    Private Sub btnShowGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowGraph.Click
        'first clear the data
        ClearData()

        'second, get the data
        Dim AllTables As ArrayList = GetTables()
        ' The indexes match the order in which GetTables adds its lists: type, then account, then
        ' item.
        Dim alByType As ArrayList = CType(AllTables.Item(0), ArrayList)
        Dim alByAccount As ArrayList = CType(AllTables.Item(1), ArrayList)
        Dim alByItem As ArrayList = CType(AllTables.Item(2), ArrayList)

        ' In income mode this title reads "Income by Income Type".
        Me.DisplayInfo(alByType, pnlTypeLines, chtByType, Me.AnalysisMode.ToString & " by " & Me.AnalysisMode.ToString & " Type")
        Me.DisplayInfo(alByAccount, pnlAccountLines, chtByAccount, Me.AnalysisMode.ToString & " by " & Me.AnalysisMode.ToString & " Accounts")
        Me.DisplayInfo(alByItem, pnlItemLines, chtByItem, Me.AnalysisMode.ToString & " by " & cbxPrimarySelection.SelectedItem.ToString())

    End Sub
    ''' <summary>
    ''' Draws one panel as stacked rows: a type header, an account header and one amount line per
    ''' record, then a total line. It also binds the chart to per-type totals.
    ''' </summary>
    Private Sub DisplayInfo(ByVal argItems As ArrayList, ByVal argPanel As Panel, ByVal argChart As Chart, ByVal argChartTitle As String)
        argPanel.Controls.Clear()

        ' The caller's list is copied before sorting so it stays unchanged. Headers are emitted
        ' only when a row differs from the row before it, so the sort must place equal types and
        ' accounts next to each other.
        Dim alTemp As New ArrayList(argItems)
        alTemp.Sort()
        Dim alForChart As New ArrayList
        Dim sglTotalAmount As Decimal

        Dim ObjLastLine As AnalysisDisplayLine

        Dim htbCategory As New Hashtable

        ' With no records the panel stays empty and the chart keeps the data and title that
        ' ClearData left.
        If alTemp.Count = 0 Then

            ''did not have display only line
        Else
            Dim i As Integer
            Dim intYPos As Integer = 0
            For i = 0 To alTemp.Count - 1
                ' Header rows advance 26 pixels and amount rows 25 pixels.
                Const intMove As Integer = 26

                Dim taoTemp As TypeAnalysisUnit = CType(alTemp(i), TypeAnalysisUnit)
                Dim taoTempLast As TypeAnalysisUnit
                If i > 0 Then
                    taoTempLast = CType(alTemp(i - 1), TypeAnalysisUnit)
                End If

                ' Trace for rows (Dividends, A, 100), (Dividends, A, 50), (Interest, B, 20). The
                ' type header goes at 0, the account header at 26 and the amounts at 52 and 77.
                ' Then the Interest header goes at 102, account B at 128 and its amount at 154.
                ' The total line lands at 184 and reads 170.
                If i = 0 OrElse (taoTempLast IsNot Nothing AndAlso Not taoTemp.TypeDisplay.Equals(taoTempLast.TypeDisplay)) Then
                    Dim typeLine As New AnalysisDisplayLine
                    typeLine.lblLevel1.Text = taoTemp.TypeDisplay
                    typeLine.lblLevel1.BringToFront()
                    typeLine.Location = New Point(0, intYPos)

                    argPanel.Controls.Add(typeLine)
                    intYPos += intMove

                End If
                ' An account header is added when the account or the type differs from the
                ' previous row, so every type header is followed by its account header.
                If i = 0 OrElse (taoTempLast IsNot Nothing AndAlso (Not taoTemp.TypeDisplay.Equals(taoTempLast.TypeDisplay) OrElse Not taoTemp.AccountNumber.Equals(taoTempLast.AccountNumber))) Then
                    ' If no account is found for the number, the account header is still added but
                    ' left blank.
                    Dim CurrentAccount As Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(taoTemp.AccountNumber)
                    Dim AccountTitle As String = ""
                    If Not CurrentAccount Is Nothing Then
                        AccountTitle = CurrentAccount.ToString
                    End If
                    Dim AccountLine As New AnalysisDisplayLine
                    AccountLine.lblLevel2.Text = AccountTitle
                    AccountLine.lblLevel2.BringToFront()
                    AccountLine.Location = New Point(0, intYPos)

                    argPanel.Controls.Add(AccountLine)
                    intYPos += intMove
                End If

                'Add Amount line
                Dim lineAmount As New AnalysisDisplayLine
                lineAmount.lblLevel3.Text = taoTemp.Display
                lineAmount.lblLevel3.BringToFront()
                lineAmount.lblAmount.Text = FormatAsLocalCurrency(taoTemp.ActualAmount, 2)
                lineAmount.Location = New Point(0, intYPos)
                argPanel.Controls.Add(lineAmount)
                ' The running total covers every record in the list, across all types and
                ' accounts.
                sglTotalAmount += taoTemp.ActualAmount
                intYPos += 25

                ' Per-type sums feed the chart. In the trace above these are Dividends 150 and
                ' Interest 20.
                If Not htbCategory.ContainsKey(taoTemp.TypeDisplay) Then
                    htbCategory.Add(taoTemp.TypeDisplay, taoTemp.ActualAmount)
                Else
                    Dim sglTemp As Decimal = CDec(htbCategory.Item(taoTemp.TypeDisplay))
                    htbCategory.Item(taoTemp.TypeDisplay) = sglTemp + taoTemp.ActualAmount
                End If

            Next
            ' Adds a small gap between the last amount line and the total line.
            intYPos = intYPos + 5


            ObjLastLine = New AnalysisDisplayLine
            ObjLastLine.lblLevel1.Text = "Total: "
            ObjLastLine.lblLevel1.BringToFront()
            ObjLastLine.lblAmount.Text = FormatAsLocalCurrency(sglTotalAmount, 2)
            ObjLastLine.Location = New Point(0, intYPos)
            argPanel.Controls.Add(ObjLastLine)
            intYPos = intYPos + 25

            ' Chart entries follow the hashtable's key order, which need not match the sorted
            ' order of the panel.
            For Each strKey As String In htbCategory.Keys
                Dim objCat As New Category(CType(htbCategory.Item(strKey), Decimal), strKey)
                alForChart.Add(objCat)
            Next


            Dim MyProvider As New DravoTec.WinForms.DataProviders.ListProvider(CType(alForChart, IList))
            argChart.DataSource = MyProvider
            ' The per-run title goes in the second title slot. It is added on first use and
            ' overwritten afterwards, and the first title is left unchanged.
            If argChart.Titles.Count < 2 Then
                argChart.Titles.Add(New TitleDockable(argChartTitle))
            Else
                argChart.Titles(1).Text = argChartTitle
            End If

            argChart.Visible = True
            argChart.Refresh()
        End If

    End Sub
    ''' <summary>
    ''' Gathers the records for the three views and returns them as a list of three ArrayLists in
    ''' the order type, account, item.
    ''' </summary>
    Private Function GetTables() As ArrayList
        Dim arTempVal As ArrayList

        ' Income mode reads income accounts and expense mode reads expense accounts. No other mode
        ' value changes the default.
        Dim enuInvestmentType As AccountType = AccountType.Income
        If Me.AnalysisMode = AnalysisMode.Expense Then
            enuInvestmentType = AccountType.Expense
        End If
        Dim alByType As New ArrayList
        Dim alByAccount As New ArrayList
        Dim alByItem As New ArrayList
        ' With a filter in effect, only the selected list items are queried. When nothing is
        ' selected, all three lists come back empty.
        If cbxPrimarySelection.SelectedItem.Equals("No Filter") = False Then
            For Each item As Object In lstItems.SelectedItems
                Dim dtmStartDate As Date = dctStartDate.DateValue
                Dim dtmEndDate As Date = dctEndDate.DateValue
                Dim strAssetClass As String = ""
                Dim strAssetCategory As String = ""
                Dim strGICSSector As String = ""
                Dim strAsset As String = ""
                Dim strCashAccountID As String = ""
                Dim strInvestorID As String = ""
                Dim strFundManagerID As String = ""
                Dim strAdvisorID As String = ""
                Dim strBrokerID As String = ""
                Dim strBusinessCardID As String = ""

                ' Each item fills only the filter strings that fit its type. The other filters
                ' stay empty for that query.
                If TypeOf item Is AssetClass Then
                    strAssetClass = CType(item, AssetClass).Number
                ElseIf TypeOf item Is AssetAllocationUnit Then
                    strAssetCategory = CType(item, AssetAllocationUnit).Name
                ElseIf TypeOf item Is GICSUnit Then
                    strGICSSector = CType(item, GICSUnit).Number
                ElseIf TypeOf item Is Asset Then
                    strAsset = CType(item, Asset).ID
                ElseIf TypeOf item Is FinancialBlock Then
                    ' A financial block filters on both its class number and its code.
                    strAssetClass = CType(item, FinancialBlock).ClassNumber
                    strCashAccountID = CType(item, FinancialBlock).Code
                ElseIf TypeOf item Is BusinessCard Then
                    Dim TempCard As BusinessCard = CType(item, BusinessCard)
                    ' A card always filters by its own ID. A role ID is also filled only when the
                    ' card holds that role and the matching role grouping is chosen.
                    strBusinessCardID = TempCard.ID
                    If TempCard.IsInvestor AndAlso CStr(cbxPrimarySelection.SelectedItem).ToUpper.Equals("INVESTORS") Then
                        strInvestorID = TempCard.ID
                    End If
                    If TempCard.IsAdvisor AndAlso CStr(cbxPrimarySelection.SelectedItem).ToUpper.Equals("ADVISORS") Then
                        strAdvisorID = TempCard.ID
                    End If
                    If TempCard.IsBroker AndAlso CStr(cbxPrimarySelection.SelectedItem).ToUpper.Equals("BROKERS") Then
                        strBrokerID = TempCard.ID
                    End If
                    If TempCard.IsFundManager AndAlso CStr(cbxPrimarySelection.SelectedItem).ToUpper.Equals("FUND MANAGERS") Then
                        strFundManagerID = TempCard.ID
                    End If

                End If

                ' The three calls differ only in how the records are grouped. Results are appended
                ' for each selected item, so several selections are combined in the display.
                alByType.AddRange(AnalysisHelper.GatherTypeRecords(dctStartDate.DateValue, dctEndDate.DateValue, TypeAnalysisUnitFilter.TransactionType, _
                        strAssetClass, strAssetCategory, strGICSSector, _
                         strAsset, strCashAccountID, strInvestorID, strFundManagerID, strAdvisorID, strBrokerID, strBusinessCardID, enuInvestmentType))

                alByAccount.AddRange(AnalysisHelper.GatherTypeRecords(dctStartDate.DateValue, dctEndDate.DateValue, TypeAnalysisUnitFilter.AccountNumber, _
                        strAssetClass, strAssetCategory, strGICSSector, _
                         strAsset, strCashAccountID, strInvestorID, strFundManagerID, strAdvisorID, strBrokerID, strBusinessCardID, enuInvestmentType))

                alByItem.AddRange(AnalysisHelper.GatherTypeRecords(dctStartDate.DateValue, dctEndDate.DateValue, TypeAnalysisUnitFilter.Item, _
                        strAssetClass, strAssetCategory, strGICSSector, _
                         strAsset, strCashAccountID, strInvestorID, strFundManagerID, strAdvisorID, strBrokerID, strBusinessCardID, enuInvestmentType))
            Next

        Else
            ' Without a filter, all ten filter strings are empty. Only the dates and the account
            ' type limit the records.
            alByType.AddRange(AnalysisHelper.GatherTypeRecords(dctStartDate.DateValue, dctEndDate.DateValue, TypeAnalysisUnitFilter.TransactionType, _
                        "", "", "", "", "", "", "", "", "", "", enuInvestmentType))

            alByAccount.AddRange(AnalysisHelper.GatherTypeRecords(dctStartDate.DateValue, dctEndDate.DateValue, TypeAnalysisUnitFilter.AccountNumber, _
                       "", "", "", "", "", "", "", "", "", "", enuInvestmentType))

            alByItem.AddRange(AnalysisHelper.GatherTypeRecords(dctStartDate.DateValue, dctEndDate.DateValue, TypeAnalysisUnitFilter.Item, _
                        "", "", "", "", "", "", "", "", "", "", enuInvestmentType))

        End If


        'order arraylists on return
        arTempVal = New ArrayList
        ' This order must match the fixed indexes that btnShowGraph_Click reads.
        arTempVal.Add(alByType)
        arTempVal.Add(alByAccount)
        arTempVal.Add(alByItem)
        Return arTempVal

    End Function
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()

    End Sub
#End Region
End Class
