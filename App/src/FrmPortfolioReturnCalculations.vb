''' <summary>
''' Calculates time-weighted returns for a chosen period, either for the whole fund or for each
''' selected item of a grouping such as asset classes, allocation categories, GICS sectors, assets
''' or business-card roles, and optionally for a benchmark code. Load fills the grouping, date and
''' exchange inputs, and a change of grouping refills lstItems with objects of that grouping's type.
''' btnShowGraph_Click validates the inputs and turns each selected item into asset IDs and
''' weighting percentages through the helper functions. It runs a TimeWeightedReturnCalculator per
''' row and stacks one summary-line control per result in pnlPerformanceMeasures. The helpers read
''' the current grouping text and lstItems, so they are only valid while the list still holds items
''' of the grouping currently selected.
''' </summary>
Public Class FrmPortfolioReturnCalculations

    Private Sub FrmPortfolioReturnCalculations_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CascadeHelp(Me, "TimeWeightedReturns.htm")

        ' Index 0 is treated elsewhere as "no grouping chosen" (btnShowGraph_Click rejects it).
        ' Switching to index 1 only after both dates are set means SelectedIndexChanged fires with
        ' a real end date available, which the "Assets" grouping needs.
        cbxPrimarySelection.SelectedIndex = 0
        dctEndDate.DateValue = Today
        ' The default period is one year ending today, e.g. an end date of today gives a start
        ' date on the same day of the previous year.
        dctStartDate.DateValue = dctEndDate.DateValue.AddYears(-1)
        cbxPrimarySelection.SelectedIndex = 1

        '' Load exchanges

        cmbExchanges.Items.Clear()
        ' The placeholder is a plain string at index 0, not an Exchange, so every later TypeOf ...
        ' Is Exchange test treats it as "no exchange chosen".
        cmbExchanges.Items.Add("-- None --")

        Dim eachExchange As Exchange
        ' Copying into an ArrayList lets the exchanges be sorted with their own comparison before
        ' display, without reordering the entity's collection.
        Dim exchangeList As New ArrayList(CurrentEntity.ExchangeCollection.Items)
        exchangeList.Sort()

        For Each eachExchange In exchangeList
            cmbExchanges.Items.Add(eachExchange)
        Next

        cmbExchanges.SelectedIndex = 0

        ' Choosing "no benchmark" unchecks radYesBenchmark; when that changes its state, its
        ' handler disables the benchmark inputs.
        radNoBenchmark.Checked = True

    End Sub

    ''' <summary>
    ''' Rebuilds lstItems for the grouping named by the combo's text. These Case strings must match
    ''' the combo items exactly and the ones used in GatherAssetIDs and btnShowGraph_Click, or a
    ''' grouping silently yields an empty list.
    ''' </summary>
    Private Sub cbxPrimarySelection_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxPrimarySelection.SelectedIndexChanged

        lstItems.Items.Clear()

        Select Case CStr(cbxPrimarySelection.SelectedItem)

            Case "No Filter (Whole Fund)"
                '' Do nothing

            Case "Asset Classes"

                Dim itmList As New ArrayList(CurrentEntity.AssetClassCollection.Items)
                itmList.Sort()
                Dim ass As AssetClass

                For Each ass In itmList
                    ' Asset classes flagged Undefined are never offered as a filter.
                    If ass.Undefined = False Then lstItems.Items.Add(ass)
                Next

            Case "Asset Allocation Categories"

                Dim eachUnit As AssetAllocationUnit
                ' Categories appear in the order the FullTable values enumerate, since this list
                ' is not sorted.
                For Each eachUnit In CurrentEntity.AssetAllocationTable.FullTable.Values
                    lstItems.Items.Add(eachUnit)
                Next

            Case "GICS Sectors"

                Dim eachUnit As GICSUnit
                For Each eachUnit In CurrentEntity.GICSCollection.Items
                    ' Only sector-level GICS units are listed; GatherAssetIDs compares an asset's
                    ' GICSCode with the sector's Number.
                    If eachUnit.Type = GICSUnitType.Sector Then lstItems.Items.Add(eachUnit)
                Next

            Case "Assets"

                ' The asset list is built as at the end date, so without one the list stays empty
                ' and the user is sent back to the day field.
                If dctEndDate.DateValue = Date.MinValue Then
                    MessageBox.Show("Please enter an end date for the date range and try again.", "No end date defined", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dctEndDate.vtxDay.Focus()
                    Exit Sub
                End If

                Dim eachAsset As Object
                Dim itmList As ArrayList

                itmList = AssetHelper.GetAssetList(dctEndDate.DateValue)

                For Each eachAsset In itmList
                    lstItems.Items.Add(eachAsset)
                Next

            Case "Investors"

                Dim eachInvestor As BusinessCard
                For Each eachInvestor In CurrentEntity.BusinessCardCollection.InvestorsOnly
                    lstItems.Items.Add(eachInvestor)
                Next

            Case "Brokers"

                Dim eachBroker As BusinessCard
                For Each eachBroker In CurrentEntity.BusinessCardCollection.BrokersOnly
                    lstItems.Items.Add(eachBroker)
                Next

            Case "Advisors"

                Dim eachAdvisor As BusinessCard
                For Each eachAdvisor In CurrentEntity.BusinessCardCollection.AdvisorsOnly
                    lstItems.Items.Add(eachAdvisor)
                Next

            Case "Fund Managers"

                Dim eachFundManager As BusinessCard
                For Each eachFundManager In CurrentEntity.BusinessCardCollection.FundManagersOnly
                    lstItems.Items.Add(eachFundManager)
                Next

        End Select

        ' The "nothing found" warning is skipped for the first two entries, so an empty list is
        ' expected for the whole-fund option.
        If cbxPrimarySelection.SelectedIndex > 1 Then
            If lstItems.Items.Count < 1 Then
                MessageBox.Show("There appear to be no " & cbxPrimarySelection.SelectedItem.ToString & " in this entity." & vbNewLine & vbNewLine & _
                "Please select different search criteria.", "No " & cbxPrimarySelection.SelectedItem.ToString & " Found", MessageBoxButtons.OK, MessageBoxIcon.Error)
                cbxPrimarySelection.DroppedDown = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Selects every entry so a single click reports on all items in the grouping.
    ''' </summary>
    Private Sub lnkSelectAll_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSelectAll.LinkClicked
        If lstItems.Items.Count > 0 Then
            Dim intCounter As Integer
            For intCounter = 0 To lstItems.Items.Count - 1
                lstItems.SetSelected(intCounter, True)
            Next
        End If
    End Sub

    Private Sub lnkUnselectAll_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkUnselectAll.LinkClicked
        If lstItems.Items.Count > 0 Then
            Dim intCounter As Integer
            For intCounter = 0 To lstItems.Items.Count - 1
                lstItems.SetSelected(intCounter, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Opens the share-code picker for the benchmark, but only once a real exchange is selected,
    ''' because the picker is preset from that exchange's suffix and name.
    ''' </summary>
    Private Sub lnkBrowseForCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnkBrowseForCode.Click

        Dim Form As New FrmShareCodePicker

        If TypeOf (cmbExchanges.SelectedItem) Is Exchange Then

            ' Presets the exchange in the selector to the current exchange in the transaction.

            If TypeOf (cmbExchanges.SelectedItem) Is Exchange Then
                Form.InitialExchangeSuffix = DirectCast(Me.cmbExchanges.SelectedItem, Exchange).Suffix
                Form.InitialExchangeName = DirectCast(Me.cmbExchanges.SelectedItem, Exchange).Name
            End If

            If Form.ShowDialog() = DialogResult.OK Then
                ' The chosen code is taken from the picker's selected tree node text.
                txtCode.Text = Form.trvCodes.SelectedNode.Text

                ' If the user switched exchange inside the picker, that exchange is copied back
                ' here so the code and exchange stay consistent for the benchmark calculation.
                If Not cmbExchanges.SelectedItem.Equals(Form.cmbExchanges.SelectedItem) Then
                    cmbExchanges.SelectedItem = Form.cmbExchanges.SelectedItem
                    MessageBox.Show("You have chosen a different exchange, the selection has been updated.", "Updated", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            End If
        Else
            MessageBox.Show("Please select an exchange from the list provided.", "No exchange selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cmbExchanges.DroppedDown = True
        End If

    End Sub

    ''' <summary>
    ''' Both buttons run the same calculation. Validation stops at the first failing check and
    ''' focuses the offending input, and the results panel is only rebuilt after every check passes.
    ''' </summary>
    Private Sub btnShowGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowGraph.Click, btnShowGraphAdditional.Click

        If cbxPrimarySelection.SelectedIndex = 0 Then
            MessageBox.Show("Please select a filter to apply or select 'No Filter' to report on the entire portfolio.", "No Filter selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cbxPrimarySelection.DroppedDown = True
            Exit Sub
        End If

        If dctStartDate.DateValue = Date.MinValue Then
            MessageBox.Show("Please enter a start date for this analysis.", "No start date entered", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dctStartDate.vtxDay.Focus()
            Exit Sub
        End If

        If dctEndDate.DateValue = Date.MinValue Then
            MessageBox.Show("Please enter an end date for this analysis.", "No end date entered", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dctEndDate.vtxDay.Focus()
            Exit Sub
        End If

        ' The range must be strictly increasing; equal dates are rejected as well as reversed
        ' ones.
        If dctStartDate.DateValue >= dctEndDate.DateValue Then
            MessageBox.Show("The start and end dates do not specify a valid date range." & vbNewLine & vbNewLine & _
            "Either the start date falls after the end date, or the two dates are the same." & vbNewLine & vbNewLine & _
            "Please change the start and/or end dates and try again.", "Invalid date range specified", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dctStartDate.vtxDay.Focus()
            Exit Sub
        End If

        ' A benchmark needs a non-blank code; tab index 1 is shown so the code box is visible when
        ' it receives focus.
        If radYesBenchmark.Checked = True AndAlso txtCode.Text.Trim.Length = 0 Then
            MessageBox.Show("You have selected to include a benchmark, but you have not entered a benchmark code." & vbNewLine & vbNewLine & _
            "Please enter a benchmark code.", "No code entered", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TabControl1.SelectedIndex = 1
            txtCode.Focus()
            Exit Sub
        End If

        Dim blnIgnoreNegatives As Boolean = False

        ' The flag is only true when the list is empty on a grouping other than index 0, which is
        ' the whole-fund case (its Case adds nothing). Any grouping with items passes False to its
        ' calculators.
        If lstItems.Items.Count = 0 AndAlso Not cbxPrimarySelection.SelectedIndex = 0 Then blnIgnoreNegatives = True

        ' The branch is chosen by the grouping's text, so any option whose text starts with "No
        ' Filter" reports on the whole fund.
        If Not cbxPrimarySelection.SelectedItem.ToString.StartsWith("No Filter") Then

            '' Provides a breakdown by each item selected.

            Me.pnlPerformanceMeasures.Controls.Clear()

            If Not (lstItems.SelectedItems Is Nothing) AndAlso lstItems.SelectedItems.Count > 0 Then

                Dim eachObject As Object
                Dim eachControl As uclPortfolioReturnSummaryLine
                Dim twrCalculator As TimeWeightedReturnCalculator
                Dim intItemIndex As Integer
                Dim timeWeightedReturn As Decimal
                Dim assetIDs As ArrayList
                Dim percentages As Hashtable

                For Each eachObject In lstItems.SelectedItems

                    ' The helpers take an index into lstItems.Items, not the object; IndexOf
                    ' returns the first match, so equal items would all resolve to the first one.
                    intItemIndex = lstItems.Items.IndexOf(eachObject)

                    ' The ID list and the percentage table come from the same item and the same
                    ' grouping, so any weights line up with the assets they refer to.
                    assetIDs = GatherAssetIDs(intItemIndex)

                    percentages = GatherAssetPercentages(intItemIndex)

                    eachControl = New uclPortfolioReturnSummaryLine(assetIDs, percentages)

                    eachControl.lblName.Text = eachObject.ToString
                    ' Rows are stacked 26 pixels apart using the count before this row is added,
                    ' e.g. the third row is placed at y = 52.
                    eachControl.Location = New Point(0, (pnlPerformanceMeasures.Controls.Count * 26))

                    twrCalculator = New TimeWeightedReturnCalculator(dctStartDate.DateValue, dctEndDate.DateValue, assetIDs, blnIgnoreNegatives, percentages, False)
                    timeWeightedReturn = twrCalculator.GetTimeWeightedReturn()
                    eachControl.lblTrueTWR.Text = FormatNumber(timeWeightedReturn, 4, True) & " %"
                    ' The calculator's details are kept on the row's Tag for later display from
                    ' that row.
                    eachControl.Tag = twrCalculator.GetDetails

                    ' Rows added at even positions (0, 2, 4...) are shaded to alternate row
                    ' colours.
                    If pnlPerformanceMeasures.Controls.Count Mod 2 = 0 Then eachControl.BackColor = SystemColors.ControlLight

                    pnlPerformanceMeasures.Controls.Add(eachControl)

                Next
            Else
                MessageBox.Show("Please select at least one " & cbxPrimarySelection.SelectedItem.ToString & " and try again.", "No " & cbxPrimarySelection.SelectedItem.ToString & " selected.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Else

            '' Calculates the return for the whole fund.

            Me.pnlPerformanceMeasures.Controls.Clear()

            Dim eachControl As uclPortfolioReturnSummaryLine
            Dim twrCalculator As TimeWeightedReturnCalculator
            Dim timeWeightedReturn As Decimal

            ' An empty ID list and an empty percentage table are passed for the whole fund, rather
            ' than a list of every asset.
            twrCalculator = New TimeWeightedReturnCalculator(dctStartDate.DateValue, dctEndDate.DateValue, New ArrayList, blnIgnoreNegatives, New Hashtable, False)
            timeWeightedReturn = twrCalculator.GetTimeWeightedReturn()
            eachControl = New uclPortfolioReturnSummaryLine(Nothing, New Hashtable)
            eachControl.lblName.Text = "Portfolio: " & CurrentEntity.Name
            eachControl.Location = New Point(0, (pnlPerformanceMeasures.Controls.Count * 26))
            eachControl.Tag = twrCalculator.GetDetails
            eachControl.lblTrueTWR.Text = FormatNumber(timeWeightedReturn, 4, True) & " %"

            pnlPerformanceMeasures.Controls.Add(eachControl)

        End If

        ' The benchmark row is appended after the portfolio rows and does not depend on which
        ' branch ran above.
        If radYesBenchmark.Checked = True Then

            '' Calculates the return for the specified benchmark.

            Dim eachControl As uclPortfolioReturnSummaryLine
            Dim twrCalculator As TimeWeightedReturnCalculator
            Dim timeWeightedReturn As Decimal
            Dim benchmarkCodes As ArrayList
            Dim benchmarkCode As String
            Dim benchmarkExchange As String

            eachControl = New uclPortfolioReturnSummaryLine(Nothing, New Hashtable)
            eachControl.lblName.Text = "Benchmark: " & Me.txtCode.Text

            benchmarkCodes = New ArrayList
            benchmarkExchange = ""

            If TypeOf Me.cmbExchanges.SelectedItem Is Exchange Then
                ' The exchange ID stays an empty string when "-- None --" is selected.
                benchmarkExchange = DirectCast(Me.cmbExchanges.SelectedItem, Exchange).ID
            End If

            ' The code is trimmed and upper-cased, e.g. " abc " becomes "ABC"; the row label still
            ' shows the text as typed.
            benchmarkCode = Me.txtCode.Text.Trim.ToUpper

            ' The benchmark's "asset list" is a two-element pair, exchange ID first and code
            ' second, which the calculator receives with its last argument True.
            benchmarkCodes.Add(benchmarkExchange)
            benchmarkCodes.Add(benchmarkCode)

            twrCalculator = New TimeWeightedReturnCalculator(dctStartDate.DateValue, dctEndDate.DateValue, benchmarkCodes, False, New Hashtable, True)
            timeWeightedReturn = twrCalculator.GetTimeWeightedReturn()
            eachControl.Tag = twrCalculator.GetDetails

            eachControl.Location = New Point(0, (pnlPerformanceMeasures.Controls.Count * 26))
            eachControl.lblTrueTWR.Text = FormatNumber(timeWeightedReturn, 4, True) & " %"

            pnlPerformanceMeasures.Controls.Add(eachControl)

        End If

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The exchange, code and browse link are usable only while a benchmark is requested.
    ''' </summary>
    Private Sub radYesBenchmark_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radYesBenchmark.CheckedChanged
        If radYesBenchmark.Checked = True Then
            Me.cmbExchanges.Enabled = True
            Me.txtCode.Enabled = True
            Me.lnkBrowseForCode.Enabled = True
        Else
            Me.cmbExchanges.Enabled = False
            Me.txtCode.Enabled = False
            Me.lnkBrowseForCode.Enabled = False
        End If
    End Sub

#Region " Helper Functions "

    ''' <summary>
    ''' Maps the lstItems entry at argIndex to the IDs of the assets it covers, using the currently
    ''' selected grouping to know the entry's type. Unknown groupings and the whole-fund option
    ''' return an empty list.
    ''' </summary>
    Private Function GatherAssetIDs(ByVal argIndex As Integer) As ArrayList

        Dim retIDsList As New ArrayList

        Select Case CStr(cbxPrimarySelection.SelectedItem)

            Case "No Filter (Whole Fund)"
                '' Do nothing

            Case "Asset Classes"

                Dim assClass As AssetClass = DirectCast(lstItems.Items(argIndex), AssetClass)
                Dim eachAsset As Asset

                For Each eachAsset In CurrentEntity.AssetCollection.Items

                    ' Membership is by asset class number, so every asset in the entity is scanned
                    ' for each selected class.
                    If eachAsset.AssetClassNumber.Equals(assClass.Number) Then retIDsList.Add(eachAsset.ID)

                Next

            Case "Asset Allocation Categories"

                Dim aaUnit As AssetAllocationUnit = DirectCast(lstItems.Items(argIndex), AssetAllocationUnit)
                Dim eachAsset As Asset

                For Each eachAsset In CurrentEntity.AssetCollection.Items

                    ' The asset's own allocation table is looked up by the category's name, and
                    ' the asset counts only with a share above zero. This assumes every asset's
                    ' table has an entry under that name.
                    If DirectCast(eachAsset.AssetAllocationTable.FullTable(aaUnit.Name), AssetAllocationUnit).Percentage > 0 Then
                        retIDsList.Add(eachAsset.ID)
                    End If

                Next

            Case "GICS Sectors"

                Dim selectedSector As Object = lstItems.Items(argIndex)
                Dim eachAsset As Asset

                For Each eachAsset In CurrentEntity.AssetCollection.Items
                    ' Only FinancialStandard assets carry a GICS code; other asset types are never
                    ' matched to a sector.
                    If TypeOf eachAsset Is FinancialStandard Then
                        If DirectCast(eachAsset, FinancialStandard).GICSCode.Equals(DirectCast(selectedSector, GICSUnit).Number) Then retIDsList.Add(eachAsset.ID)
                    End If
                Next

            Case "Assets"

                Dim assetValue As Object = lstItems.Items(argIndex)

                ' A FinancialBlock contributes all the asset IDs it groups, and a PhysicalAsset
                ' contributes its own ID. Any other type shows a message and contributes nothing,
                ' so that row's calculation gets an empty list.
                If TypeOf (assetValue) Is FinancialBlock Then
                    retIDsList.AddRange(DirectCast(assetValue, FinancialBlock).AssetIDs)
                ElseIf TypeOf (assetValue) Is PhysicalAsset Then
                    retIDsList.Add(DirectCast(assetValue, PhysicalAsset).ID)
                Else
                    MessageBox.Show("Unexpected type of asset in analysis: " & assetValue.GetType.ToString)
                End If

            Case "Investors"

                Dim bc As BusinessCard = DirectCast(lstItems.Items(argIndex), BusinessCard)
                Dim eachAsset As Asset

                For Each eachAsset In CurrentEntity.AssetCollection.Items
                    ' Any non-zero ownership counts, including a negative one, matching the test
                    ' in GatherAssetPercentages.
                    If eachAsset.GetOwnershipPercentage(bc.ID) <> 0 Then retIDsList.Add(eachAsset.ID)
                Next

            Case "Brokers"

                Dim bc As BusinessCard = DirectCast(lstItems.Items(argIndex), BusinessCard)
                Dim eachAsset As Asset

                For Each eachAsset In CurrentEntity.AssetCollection.Items
                    ' Assets without a broker are skipped before comparing, so a Nothing BrokerID
                    ' never reaches Equals; advisors and fund managers below follow the same rule.
                    If Not eachAsset.BrokerID Is Nothing AndAlso eachAsset.BrokerID.Equals(bc.ID) Then retIDsList.Add(eachAsset.ID)
                Next

            Case "Advisors"

                Dim bc As BusinessCard = DirectCast(lstItems.Items(argIndex), BusinessCard)
                Dim eachAsset As Asset

                For Each eachAsset In CurrentEntity.AssetCollection.Items
                    If Not eachAsset.AdvisorID Is Nothing AndAlso eachAsset.AdvisorID.Equals(bc.ID) Then retIDsList.Add(eachAsset.ID)
                Next

            Case "Fund Managers"

                Dim bc As BusinessCard = DirectCast(lstItems.Items(argIndex), BusinessCard)
                Dim eachAsset As Asset

                For Each eachAsset In CurrentEntity.AssetCollection.Items
                    If Not eachAsset.FundManagerID Is Nothing AndAlso eachAsset.FundManagerID.Equals(bc.ID) Then retIDsList.Add(eachAsset.ID)
                Next

        End Select

        Return retIDsList

    End Function

    ''' <summary>
    ''' Builds per-asset weights keyed by asset ID, only for allocation categories and investors;
    ''' every other grouping returns an empty table. The filters mirror GatherAssetIDs, so the keys
    ''' are the same assets as the ID list, e.g. an asset held 60 in a category maps its ID to 60.
    ''' </summary>
    Private Function GatherAssetPercentages(ByVal argIndex As Integer) As Hashtable

        Dim retPercentages As New Hashtable

        If CStr(cbxPrimarySelection.SelectedItem) = "Asset Allocation Categories" Then

            Dim aaUnit As AssetAllocationUnit = DirectCast(lstItems.Items(argIndex), AssetAllocationUnit)
            Dim percentage As Decimal
            Dim eachAsset As Asset

            For Each eachAsset In CurrentEntity.AssetCollection.Items

                percentage = DirectCast(eachAsset.AssetAllocationTable.FullTable(aaUnit.Name), AssetAllocationUnit).Percentage

                If percentage > 0 Then
                    ' Hashtable.Add throws on a repeated key, so each asset ID must appear only
                    ' once in the entity's asset collection.
                    retPercentages.Add(eachAsset.ID, percentage)
                End If

            Next

        ElseIf CStr(cbxPrimarySelection.SelectedItem) = "Investors" Then

            Dim bc As BusinessCard = DirectCast(lstItems.Items(argIndex), BusinessCard)
            Dim percentage As Decimal
            Dim eachAsset As Asset

            For Each eachAsset In CurrentEntity.AssetCollection.Items

                percentage = eachAsset.GetOwnershipPercentage(bc.ID)

                ' Non-zero rather than positive, so negative ownership is weighted just like a
                ' positive holding.
                If percentage <> 0 Then
                    retPercentages.Add(eachAsset.ID, percentage)
                End If

            Next

        End If

        Return retPercentages

    End Function

#End Region

    ''' <summary>
    ''' Switches on the benchmark, resets the exchange to "-- None --" and clears the code before
    ''' opening the benchmark picker. The picker is handed txtCode itself, so a chosen benchmark is
    ''' written straight into the box.
    ''' </summary>
    Private Sub lnkSelectFromList_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSelectFromList.LinkClicked

        Me.radYesBenchmark.Checked = True
        Me.cmbExchanges.SelectedIndex = 0
        Me.txtCode.Text = ""

        Dim Form As New FrmBenchmarkPicker(Me.txtCode)

        Form.ShowDialog()

    End Sub

End Class
