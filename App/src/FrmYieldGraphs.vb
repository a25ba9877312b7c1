' Charts a yield figure for each item of a chosen basis, such as the whole entity, asset classes,
' sectors, assets or business-card roles. The selection-changed handler fills the item list with
' objects of the chosen kind. The graph handler checks the inputs and turns each selected object
' into a set of criteria strings. It asks AnalysisHelper.GetYield for one value per object, wraps
' the values in YieldRecord rows and binds them to the chart. Both handlers branch on the combo
' box's displayed text, so their case strings must match its item text exactly. On load the form
' picks index 1 and draws a first chart with no user input.
Imports DravoTec.WinForms

Public Class FrmYieldGraphs

    ''' <summary>
    ''' One chart data row: the display label and the yield calculated for it, built once per
    ''' charted item.
    ''' </summary>
    Public Class YieldRecord
        Private strName As String
        Private decAmount As Decimal

        Public Property Name() As String
            Get
                Return strName
            End Get
            Set(ByVal value As String)
                strName = value
            End Set
        End Property

        Public Property Amount() As Decimal
            Get
                Return decAmount
            End Get
            Set(ByVal value As Decimal)
                decAmount = value
            End Set
        End Property

        ''' <summary>
        ''' Assigns through the properties rather than the backing fields.
        ''' </summary>
        Public Sub New(ByVal argName As String, ByVal argAmount As Decimal)
            Name = argName
            Amount = argAmount
        End Sub
    End Class

    Private Sub FrmYieldGraphs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set help file
        Utilities.CascadeHelp(Me, "YieldAnalysisGraphs.htm")
        ' If this changes the index, the selection-changed handler runs. It clears the list and
        ' chart, matches no case and skips the empty warning because the index is not above 1.
        cbxPrimarySelection.SelectedIndex = 0                                       ' Select "-- Select --" value
        chtAnalysis.Visible = False
        dctMarketValueOn.DateValue = Today

        dctStartDate.DateValue = GlobalValues.CurrentEntity.StartOfPeriod
        ' The end date is the earlier of today and the period end, so a period still in progress
        ' is analysed only up to today.
        If Today < GlobalValues.CurrentEntity.EndOfPeriod Then
            dctEndDate.DateValue = Today
        Else
            dctEndDate.DateValue = GlobalValues.CurrentEntity.EndOfPeriod
        End If

        ' As an initial state, assume we're analyzing the yield on the whole entity
        cbxPrimarySelection.SelectedIndex = 1
        ' Sender and e are unused by the handler, so Nothing is safe here. With index 1 the list
        ' is empty, so the selection check passes and the whole-entity branch draws one bar.
        btnShowGraph_Click(Nothing, Nothing)
    End Sub

    Private Sub cbxPrimarySelection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxPrimarySelection.SelectedIndexChanged
        ' Clearing first stops items or chart data from the previous basis from being graphed
        ' under the new one.
        lstItems.Items.Clear()
        chtAnalysis.Data.Clear()

        ' Text that matches no case, including the placeholder, leaves the list empty.
        Select Case CStr(cbxPrimarySelection.SelectedItem)
            Case "Whole Entity"
                ' No need to add anything   
            Case "Asset Classes"
                ' Add Asset Classes
                Dim AClassList As New ArrayList(GlobalValues.CurrentEntity.AssetClassCollection.Items)
                ' ArrayList.Sort orders by AssetClass's own comparison; it throws if the elements
                ' do not support one. Undefined classes are then skipped.
                AClassList.Sort()
                For Each AssetItem As AssetClass In AClassList
                    If Not AssetItem.Undefined Then
                        lstItems.Items.Add(AssetItem)
                    End If
                Next
            Case "Asset Allocation Categories"
                ' Add asset allocations
                For Each AssetAlloc As AssetAllocationUnit In GlobalValues.CurrentEntity.AssetAllocationTable.FullTable.Values
                    lstItems.Items.Add(AssetAlloc)
                Next
            Case "GICS Sectors"
                ' Add GICS sectors
                For Each GICSItem As GICSUnit In GlobalValues.CurrentEntity.GICSCollection.Items
                    ' Only sector-level units are listed; other GICS levels are excluded.
                    If GICSItem.Type = GICSUnitType.Sector Then lstItems.Items.Add(GICSItem)
                Next
            Case "Assets"
                ' The asset list is taken as of today, not the analysis dates. Entries are typed
                ' Object because the graph handler accepts both Asset and FinancialBlock entries
                ' from this list.
                For Each AssetObj As Object In AssetHelper.GetAssetList(Today)
                    lstItems.Items.Add(AssetObj)
                Next
            Case "Investors"
                ' Add investors
                For Each Investor As BusinessCard In GlobalValues.CurrentEntity.BusinessCardCollection.InvestorsOnly
                    lstItems.Items.Add(Investor)
                Next
            Case "Brokers"
                ' Add brokers
                For Each Broker As BusinessCard In GlobalValues.CurrentEntity.BusinessCardCollection.BrokersOnly
                    lstItems.Items.Add(Broker)
                Next
            Case "Advisors"
                ' Add advisors
                For Each Advisor As BusinessCard In GlobalValues.CurrentEntity.BusinessCardCollection.AdvisorsOnly
                    lstItems.Items.Add(Advisor)
                Next
            Case "Fund Managers"
                ' Add fund managers
                For Each FundManager As BusinessCard In GlobalValues.CurrentEntity.BusinessCardCollection.FundManagersOnly
                    lstItems.Items.Add(FundManager)
                Next
            Case "Business Card (Paid To, Received From)"
                ' Every business card is listed regardless of role; the graph handler then passes
                ' only the card ID for these.
                For Each BusinessCardObj As BusinessCard In GlobalValues.CurrentEntity.BusinessCardCollection.Items
                    lstItems.Items.Add(BusinessCardObj)
                Next
        End Select

        ' Warn if no items found
        If cbxPrimarySelection.SelectedIndex > 1 AndAlso lstItems.Items.Count < 1 Then
            ' Index 0 is the placeholder and index 1 is the whole entity, which never has items,
            ' so only the later bases can be empty. The drop-down is reopened to prompt a new
            ' choice.
            MessageBox.Show("There appear to be no " & cbxPrimarySelection.SelectedItem.ToString & " in this entity." & ControlChars.CrLf & ControlChars.CrLf & "Please select different search criteria.", "No " & cbxPrimarySelection.SelectedItem.ToString & " Found", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cbxPrimarySelection.DroppedDown = True
            Exit Sub
        End If

    End Sub

    Private Sub lnkSelectAll_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSelectAll.LinkClicked
        ' Selects every row, so every item of the current basis is charted.
        If lstItems.Items.Count > 0 Then
            For i As Integer = 0 To lstItems.Items.Count - 1
                lstItems.SetSelected(i, True)
            Next
        End If
    End Sub

    Private Sub lnkUnselectAll_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkUnselectAll.LinkClicked
        If lstItems.Items.Count > 0 Then
            For i As Integer = 0 To lstItems.Items.Count - 1
                lstItems.SetSelected(i, False)
            Next
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnShowGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowGraph.Click
        Dim datRecords As ArrayList
        Dim conProv As DravoTec.WinForms.DataProviders.ListProvider
        Dim datStartDate As Date
        Dim datEndDate As Date
        Dim datMarketValueOn As Date
        Dim strCriteria As String
        Dim decYield As Decimal
        Dim recItem As YieldRecord
        Dim strClassNumber As String
        Dim strAssetAllocationNumber As String
        Dim strSectorNumber As String
        Dim strAssetID As String
        Dim strInstrumentCode As String
        Dim strInvestorID As String
        Dim strAdvisorID As String
        Dim strFundManagerID As String
        Dim strBrokerID As String
        Dim strBusinessCardID As String

        ' Ensure basis for analysis selected
        If cbxPrimarySelection.SelectedIndex = 0 Then
            ' Index 0 is the placeholder entry, not a real basis.
            MessageBox.Show("Please select a basis for yield analysis.", "No Criteria Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cbxPrimarySelection.DroppedDown = True
            Exit Sub
        End If

        ' Ensure that selected a criterion to include
        If lstItems.Items.Count > 0 AndAlso lstItems.SelectedItems.Count = 0 Then
            ' This applies only when the list has items. For the whole entity, or a basis with no
            ' items, the check is skipped.
            MessageBox.Show("Please select which " & cbxPrimarySelection.SelectedItem.ToString & " you would like to use in the yield analysis.", "No " & cbxPrimarySelection.SelectedItem.ToString & " Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Check that a start date was entered
        If dctStartDate.DateValue = Nothing Then
            ' Comparing with Nothing tests for the type's default value, which is how an unentered
            ' date shows up here.
            MessageBox.Show("Please enter a start date for the yield analysis.", "No Start Date Entered", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dctStartDate.vtxDay.Focus()
            Exit Sub
        End If

        ' Check that an end date was entered
        If dctEndDate.DateValue = Nothing Then
            MessageBox.Show("Please enter an end date for the yield analysis.", "No End Date Entered", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dctEndDate.vtxDay.Focus()
            Exit Sub
        End If

        ' Check that, if market value based yield analysis selected, that a desired valuation date was entered
        If radUseMarketValue.Checked AndAlso dctMarketValueOn.DateValue = Nothing Then
            ' The valuation date matters only for market-value analysis, so it is required only
            ' then.
            MessageBox.Show("You have selected to perform yield analysis based on market value, but no desired valuation date has been entered." & ControlChars.CrLf & ControlChars.CrLf & "Please enter a valuation date.", "No Valuation Date Entered", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dctMarketValueOn.vtxDay.Focus()
            Exit Sub
        End If

        chtAnalysis.Data.Clear()
        ' All records go into a single series.
        chtAnalysis.Data.Series = 1
        datRecords = New ArrayList

        datStartDate = dctStartDate.DateValue
        datEndDate = dctEndDate.DateValue
        ' When cost base is chosen, datMarketValueOn keeps its default value, and that value is
        ' passed to GetYield.
        If Not radUseCostBase.Checked Then datMarketValueOn = dctMarketValueOn.DateValue

        strCriteria = CStr(cbxPrimarySelection.SelectedItem)
        If strCriteria.StartsWith("Whole") Then
            ' All ten criteria are empty, so no filter is applied and the yield is for the whole
            ' entity.
            decYield = AnalysisHelper.GetYield(datStartDate, datEndDate, datMarketValueOn, "", "", "", "", "", "", "", "", "", "")
            recItem = New YieldRecord(GlobalValues.CurrentEntity.Name, decYield)
            datRecords.Add(recItem)
        Else
            For Each GraphRowItem As Object In lstItems.SelectedItems

                ' Build up a list of criteria, most likely just ONE will have a value (E.G. get the yield for an asset class)
                strClassNumber = ""
                ' Every criterion is reset on each pass so an ID from the previous item cannot
                ' carry into this item's query.
                strAssetAllocationNumber = ""
                strSectorNumber = ""
                strAssetID = ""
                strInstrumentCode = ""
                strInvestorID = ""
                strAdvisorID = ""
                strFundManagerID = ""
                strBrokerID = ""
                strBusinessCardID = ""
                ' The object's runtime type decides which criterion is filled; a type matching no
                ' branch is queried with all criteria empty.
                If TypeOf GraphRowItem Is AssetClass Then
                    strClassNumber = DirectCast(GraphRowItem, AssetClass).Number
                ElseIf TypeOf GraphRowItem Is AssetAllocationUnit Then
                    ' For allocations, the unit's Name is what is passed as the allocation number.
                    strAssetAllocationNumber = DirectCast(GraphRowItem, AssetAllocationUnit).Name
                ElseIf TypeOf GraphRowItem Is GICSUnit Then
                    strSectorNumber = DirectCast(GraphRowItem, GICSUnit).Number
                ElseIf TypeOf GraphRowItem Is Asset Then
                    strAssetID = DirectCast(GraphRowItem, Asset).ID
                ElseIf TypeOf GraphRowItem Is FinancialBlock Then
                    ' A financial block narrows by both its class number and its instrument code.
                    strClassNumber = DirectCast(GraphRowItem, FinancialBlock).ClassNumber
                    strInstrumentCode = DirectCast(GraphRowItem, FinancialBlock).Code
                ElseIf TypeOf GraphRowItem Is BusinessCard Then
                    With DirectCast(GraphRowItem, BusinessCard)
                        strBusinessCardID = .ID
                        ' A role ID is set only when the card has that role and the basis names
                        ' it. Under "Investors", an investor card gets both its business card ID
                        ' and its investor ID. Under "Business Card (Paid To, Received From)",
                        ' only the business card ID is set.
                        If .IsInvestor AndAlso CStr(cbxPrimarySelection.SelectedItem).ToUpper.Equals("INVESTORS") Then strInvestorID = .ID
                        If .IsAdvisor AndAlso CStr(cbxPrimarySelection.SelectedItem).ToUpper.Equals("ADVISORS") Then strAdvisorID = .ID
                        If .IsBroker AndAlso CStr(cbxPrimarySelection.SelectedItem).ToUpper.Equals("BROKERS") Then strBrokerID = .ID
                        If .IsFundManager AndAlso CStr(cbxPrimarySelection.SelectedItem).ToUpper.Equals("FUND MANAGERS") Then strFundManagerID = .ID
                    End With

                End If

                ' Arguments are positional, and the order here puts fund manager before advisor
                ' and broker. Any reordering must match GetYield's parameter list.
                decYield = AnalysisHelper.GetYield(datStartDate, datEndDate, datMarketValueOn, strClassNumber, strAssetAllocationNumber, strSectorNumber, strAssetID, strInstrumentCode, strInvestorID, strFundManagerID, strAdvisorID, strBrokerID, strBusinessCardID)
                ' The chart label is the list item's ToString text, the same text shown in the
                ' list.
                recItem = New YieldRecord(GraphRowItem.ToString, decYield)
                datRecords.Add(recItem)
            Next
        End If

        ' Bind to graph
        If datRecords.Count > 0 Then
            ' The ListProvider gets an array copy of the records. Zero records can only happen
            ' outside the whole-entity branch, for example on "Assets" when the list is empty,
            ' because the selection check then passes with nothing selected.
            conProv = New DravoTec.WinForms.DataProviders.ListProvider(datRecords.ToArray)
            chtAnalysis.DataSource = conProv
            chtAnalysis.Visible = True
        Else
            MessageBox.Show("There is no data to display." & ControlChars.CrLf & "Please change criteria and try again.", "No data", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
    End Sub


End Class
