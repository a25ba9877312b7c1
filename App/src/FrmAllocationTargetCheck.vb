''' <summary>
''' Compares an entity's planned asset-allocation percentages with how its unsold assets are
''' actually split at a report date, valuing assets either at market or at cost. The Generate
''' button, which is also pressed once on load, checks the dates, copies the options into properties
''' and runs the calculation on a worker thread. GetAllocationTable seeds one TargetHelper per
''' category, then GetAllocationData adds each asset's share into those helpers and queues one
''' detail line per asset. After that it works out the tolerance flags and a totals line. The
''' results go back to the UI thread to fill the per-asset grid, the target grid and the chart.
''' HshAllocationTable and the detail-line queue are shared by these stages, so the stages must run
''' in that order.
''' </summary>
Public Class FrmAllocationTargetCheck

#Region "Class member variables"
    ''' <summary>
    ''' Maps a category name to its TargetHelper. It is rebuilt at the start of every run and then
    ''' read by the tolerance, totals, grid and chart steps.
    ''' </summary>
    Private HshAllocationTable As Hashtable
    Private SLSortedAllocation As SortedList
    Private BlnMarketValue As Boolean
    ''' <summary>
    ''' Date used to look up market values. It is only checked for a valid value when the
    ''' market-value option is selected.
    ''' </summary>
    Private DtRevalDate As DateTime
    ''' <summary>
    ''' Holds one AssetDetailLine per reported asset followed by a single totals line. The grid code
    ''' depends on the totals line being enqueued last.
    ''' </summary>
    Private QueAssetDetailLine As Queue
    Private DtReportDate As DateTime


#Region "Public properties"
    ''' <summary>
    ''' GetAllocationData replaces this queue on every run, and GenerateAssetDetailLineGrid empties
    ''' it by dequeuing.
    ''' </summary>
    Public Property AssetDetailLineQue() As Queue
        Get
            Return QueAssetDetailLine
        End Get
        Set(ByVal value As Queue)
            QueAssetDetailLine = value
        End Set
    End Property
    ''' <summary>
    ''' Also read from the worker thread. It is set in the click handler before that thread starts.
    ''' </summary>
    Public Property ReportDate() As DateTime
        Get
            Return DtReportDate
        End Get
        Set(ByVal value As DateTime)
            DtReportDate = value
        End Set
    End Property
    Public Property MarketValue() As Boolean
        Get
            Return BlnMarketValue
        End Get
        Set(ByVal value As Boolean)
            BlnMarketValue = value
        End Set
    End Property
    Public Property RevalDate() As DateTime
        Get
            Return DtRevalDate
        End Get
        Set(ByVal value As DateTime)
            DtRevalDate = value
        End Set
    End Property
#End Region

#End Region

#Region "Private class subs and functions"
    ''' <summary>
    ''' The routine GetAllocationTable will generate a hash table of Target Helper objects to be used to calculate
    ''' the different values to compare with the targets
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetAllocationTable()
        'Generate hash table to store all values
        HshAllocationTable = New Hashtable
        ' The units are sorted before they are added, but a Hashtable does not keep insertion
        ' order, so later steps that need an order sort the keys again.
        Dim AllocationList As New ArrayList(GlobalValues.CurrentEntity.AssetAllocationTable.FullTable.Values)
        AllocationList.Sort()
        Dim ObjAllocationUnit As AssetAllocationUnit
        Dim ObjTargetHelper As TargetHelper
        For Each ObjAllocationUnit In AllocationList
            'Generate helper object
            ObjTargetHelper = GetTargetHelper(ObjAllocationUnit)
            ' Hashtable.Add throws on a duplicate key, so every category name in the entity table
            ' must be unique and must differ from "Unallocated", which is added after the loop.
            HshAllocationTable.Add(ObjAllocationUnit.Name, ObjTargetHelper)

            SLSortedAllocation = New SortedList
            Dim ArgPercentageValue As New PercentageValue(ObjAllocationUnit.Name, 0, 0)
            SLSortedAllocation.Add(ObjAllocationUnit.Name, ArgPercentageValue)
        Next

        'Add unallocated object
        Dim ObjAllocationUnitunalloc As New AssetAllocationUnit("Unallocated", 0)
        Dim ObjTargetHelperTemp As TargetHelper = GetTargetHelper(ObjAllocationUnitunalloc)
        ' The "Unallocated" helper always exists after this method, so assets with no non-zero
        ' allocation always have a bucket to add to.
        HshAllocationTable.Add(ObjAllocationUnitunalloc.Name, ObjTargetHelperTemp)
    End Sub
    ''' <summary>
    ''' The routine GetTargetHelper will create a TargetHelper object 
    ''' </summary>
    ''' <param name="ArgUnit"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetTargetHelper(ByVal ArgUnit As AssetAllocationUnit) As TargetHelper
        Dim ObjTargetHelper As New TargetHelper
        'Target has a category which is a string describing what the revenue is derived from
        'Target has a value which is the percentage of total revenue
        With ObjTargetHelper
            .Category = ArgUnit.Name
            ' Converts whole percentages to fractions so they can be compared directly with
            ' ActualValue, which is a share of 1. For example, a planned 30 with tolerance 5
            ' becomes 0.30 and 0.05.
            .PlannedValue = ArgUnit.PlannedPercentage / 100
            .Tolerance = ArgUnit.PlannedTolerance / 100
            .Amount = 0
            .ActualValue = 0
        End With
        Return ObjTargetHelper
    End Function
    ''' <summary>
    ''' The routine CheckAssetAllocation checks to see if a asset has any asset allocation values assigned to it and if not 
    ''' default the values to zero so that the calculations can utilize the hash table values
    ''' </summary>
    ''' <param name="ObjAsset"></param>
    ''' <remarks></remarks>
    Private Sub CheckAssetAllocation(ByRef ObjAsset As Asset)
        'If there is no asset allocation values then all values need to be defaulted
        If ObjAsset.AssetAllocationTable.FullTable.Keys.Count = 0 Then
            ' Changes the asset's own allocation table, not a copy. An asset that had no entries
            ' keeps a zero entry for every entity category after this call.
            For Each ObjAllocationUnit As AssetAllocationUnit In GlobalValues.CurrentEntity.AssetAllocationTable.FullTable.Values
                ObjAsset.AssetAllocationTable.FullTable.Add(ObjAllocationUnit.Name, New AssetAllocationUnit(ObjAllocationUnit.Name, 0))
            Next
        End If
    End Sub
    ''' <summary>
    ''' The routine GetAllocationdata will set the vales in the target helper objects accordingly
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetAllocationData(ByVal BlnUseMarketValue As Boolean, ByVal ArgMarketDate As DateTime)
        ' The queue is replaced here, so lines from an earlier run do not mix with this one.
        AssetDetailLineQue = New Queue
        For Each itmAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
            ' Assets sold as at the report date are left out of all amounts, lines and totals.
            If Not itmAsset.Status(ReportDate) = AssetStatus.Sold Then

                Dim decDollarValue As Decimal = 0
                Dim SLSortedPerctvalue As New SortedList
                ' Stays True only if every one of the asset's percentages is zero. That includes
                ' an asset whose table was just filled with zero defaults.
                Dim BlnUnallocated As Boolean = True
                CheckAssetAllocation(itmAsset)

                For Each ObjAssetAllocationValue As AssetAllocationUnit In itmAsset.AssetAllocationTable.FullTable.Values
                    'Generate helper object
                    If Not ObjAssetAllocationValue.Percentage = 0 Then
                        BlnUnallocated = False
                    End If
                    ' A category found on the asset but not in the entity table gets its own
                    ' helper here. That helper has the asset unit's planned figures and shows up
                    ' in the totals and grid like any other category.
                    If Not HshAllocationTable.ContainsKey(ObjAssetAllocationValue.Name) Then
                        Dim ObjTargetHelper As TargetHelper = GetTargetHelper(ObjAssetAllocationValue)
                        ' Every call returns the asset's whole value, not the category's share, so
                        ' after the loop decDollarValue holds the asset's total value whichever
                        ' call came last.
                        decDollarValue = SetTragetHelper(ObjTargetHelper, itmAsset, BlnUseMarketValue, ArgMarketDate, ObjAssetAllocationValue.Percentage, SLSortedPerctvalue)
                        HshAllocationTable.Add(ObjAssetAllocationValue.Name, ObjTargetHelper)
                    Else
                        decDollarValue = SetTragetHelper(HshAllocationTable(ObjAssetAllocationValue.Name), itmAsset, BlnUseMarketValue, ArgMarketDate, ObjAssetAllocationValue.Percentage, SLSortedPerctvalue)
                    End If
                Next
                ' A partly allocated asset still gets an "Unallocated" entry at 0%. That gives its
                ' detail line a value in that column, while the helper's Amount grows by nothing.
                If Not BlnUnallocated Then
                    Dim ObjAssetAllocationValue As New AssetAllocationUnit("Unallocated", 0)
                    If Not HshAllocationTable.ContainsKey("Unallocated") Then
                        Dim ObjTargetHelper As TargetHelper = GetTargetHelper(ObjAssetAllocationValue)
                        decDollarValue = SetTragetHelper(ObjTargetHelper, itmAsset, BlnUseMarketValue, ArgMarketDate, ObjAssetAllocationValue.Percentage, SLSortedPerctvalue)
                        HshAllocationTable.Add(ObjAssetAllocationValue.Name, ObjTargetHelper)
                    Else
                        decDollarValue = SetTragetHelper(HshAllocationTable(ObjAssetAllocationValue.Name), itmAsset, BlnUseMarketValue, ArgMarketDate, ObjAssetAllocationValue.Percentage, SLSortedPerctvalue)
                    End If
                ElseIf BlnUnallocated = True Then
                    ' An asset with no non-zero percentage is counted 100% to "Unallocated". For
                    ' example, an asset worth 2,000 adds 2,000 to that helper's Amount.
                    Dim ObjAssetAllocationValue As New AssetAllocationUnit("Unallocated", 100)
                    If Not HshAllocationTable.ContainsKey("Unallocated") Then
                        Dim ObjTargetHelper As TargetHelper = GetTargetHelper(ObjAssetAllocationValue)
                        decDollarValue = SetTragetHelper(ObjTargetHelper, itmAsset, BlnUseMarketValue, ArgMarketDate, ObjAssetAllocationValue.Percentage, SLSortedPerctvalue)
                        HshAllocationTable.Add(ObjAssetAllocationValue.Name, ObjTargetHelper)
                    Else
                        decDollarValue = SetTragetHelper(HshAllocationTable(ObjAssetAllocationValue.Name), itmAsset, BlnUseMarketValue, ArgMarketDate, ObjAssetAllocationValue.Percentage, SLSortedPerctvalue)
                    End If


                End If

                ' The detail line carries the asset's total value and the per-category SortedList
                ' that SetTragetHelper filled. Calling MostRecent assumes the asset has at least
                ' one revaluation.
                Dim ObjAssetDetailRow As New AssetDetailLine(itmAsset.ID, itmAsset.ToString, itmAsset.RevaluationCollection.MostRecent.RevaluationDate, decDollarValue, SLSortedPerctvalue)
                AssetDetailLineQue.Enqueue(ObjAssetDetailRow)
            End If
        Next

        ' The order matters. ActualValue must be set before GenerateTotals copies it, and the
        ' totals line must be enqueued before the grid code looks for it as the last entry.
        GenerateToleranceData()
        GenerateTotals()
        GenerateAllAssetLines()
    End Sub
    ''' <summary>
    ''' Values the asset and adds its share for one category to the helper's Amount, then records
    ''' the category's fraction and amount in the asset's SortedList. SortedList.Add throws on a
    ''' duplicate category, so an asset must not hold two entries with the same name, including
    ''' "Unallocated". Example: with the date indexer giving 100 and a market NewValue of 12.50, the
    ''' value is 1,250, and a 40% category adds 500 to Amount and records (0.40, 500).
    ''' </summary>
    Private Function SetTragetHelper(ByRef ObjTragetHelper As TargetHelper, ByVal itmAsset As Asset, ByVal BlnUseMarketValue As Boolean, ByVal ArgMarketDate As Date, ByVal ArgPercentage As Decimal, ByRef ArgSortedPerctvalue As SortedList) As Decimal
        Dim decDollarValue As Decimal = 0
        ' Types that match none of the branches keep a value of 0, but they still get a zero entry
        ' in the SortedList below.
        If TypeOf itmAsset Is FinancialBase Then
            If TypeOf itmAsset Is FinancialStandard AndAlso Not TypeOf itmAsset Is Cash Then
                Dim itmFinancialStandard As FinancialStandard = itmAsset
                If BlnUseMarketValue Then
                    If Not itmFinancialStandard.GetValueOn(ArgMarketDate) Is Nothing Then
                        ' The market value is the report-date indexer result multiplied by the
                        ' NewValue on the market date. If there is no value on that date, the
                        ' value on the purchase date is used instead.
                        decDollarValue = (itmFinancialStandard(ReportDate) * itmFinancialStandard.GetValueOn(ArgMarketDate).NewValue)
                        ObjTragetHelper.Amount += decDollarValue * ArgPercentage / 100
                    Else
                        decDollarValue = (itmFinancialStandard(ReportDate) * itmFinancialStandard.GetValueOn(itmFinancialStandard.PurchaseDate).NewValue)
                        ObjTragetHelper.Amount += decDollarValue * ArgPercentage / 100
                    End If
                Else
                    ' The cost basis uses the report-date indexer result multiplied by
                    ' CostBasePerUnit, so the report date still controls the quantity side.
                    decDollarValue = (itmFinancialStandard(ReportDate) * itmFinancialStandard.CostBasePerUnit)
                    ObjTragetHelper.Amount += decDollarValue * ArgPercentage / 100
                End If
            ElseIf TypeOf itmAsset Is FinancialDerivative AndAlso Not TypeOf itmAsset Is Cash Then
                Dim itmFinancialStandard As FinancialDerivative = itmAsset
                If BlnUseMarketValue Then
                    If Not itmFinancialStandard.GetValueOn(ArgMarketDate) Is Nothing Then
                        decDollarValue = (itmFinancialStandard(ReportDate) * itmFinancialStandard.GetValueOn(ArgMarketDate).NewValue)
                        ObjTragetHelper.Amount += decDollarValue * ArgPercentage / 100
                    Else
                        ' Derivatives fall back to the value on DateTakenOrWritten, where standard
                        ' financial assets fall back to the purchase date.
                        decDollarValue = (itmFinancialStandard(ReportDate) * itmFinancialStandard.GetValueOn(itmFinancialStandard.DateTakenOrWritten).NewValue)
                        ObjTragetHelper.Amount += decDollarValue * ArgPercentage / 100
                    End If
                Else
                    decDollarValue = (itmFinancialStandard(ReportDate) * itmFinancialStandard.CostBasePerUnit)
                    ObjTragetHelper.Amount += decDollarValue * ArgPercentage / 100
                End If
            ElseIf TypeOf itmAsset Is Cash Then
                ' Cash is always valued by its report-date NewValue, whether or not the
                ' market-value option is selected, and it fails if there is no value on that date.
                decDollarValue = itmAsset.GetValueOn(ReportDate).NewValue
                ObjTragetHelper.Amount += decDollarValue * ArgPercentage / 100
            End If

        ElseIf TypeOf (itmAsset) Is PhysicalAsset AndAlso Not TypeOf itmAsset Is Cash Then
            Dim itmPhysicalAsset As PhysicalAsset = CType(itmAsset, PhysicalAsset)
            If BlnUseMarketValue Then
                ' Physical assets use ValueAsAt on the market date, or CostBase, with no fallback
                ' date.
                decDollarValue = itmPhysicalAsset.ValueAsAt(ArgMarketDate)
                ObjTragetHelper.Amount += decDollarValue * ArgPercentage / 100
            Else
                decDollarValue = itmPhysicalAsset.CostBase
                ObjTragetHelper.Amount += decDollarValue * ArgPercentage / 100
            End If
        End If


        ' The fraction is stored as a share of 1, so the grid's "P" format shows 0.40 as a
        ' percentage.
        Dim ArgPercentageValue As New PercentageValue(ObjTragetHelper.Category, ArgPercentage / 100, decDollarValue * ArgPercentage / 100)
        ArgSortedPerctvalue.Add(ObjTragetHelper.Category, ArgPercentageValue)
        Return decDollarValue

    End Function
    ''' <summary>
    ''' The routine GenerateToleranceData will generate a value indicating if percentage outside tollerance
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GenerateToleranceData()
        ' The total runs over every helper, "Unallocated" included, so the actual shares of all
        ' categories add up to 1 whenever the total is non-zero.
        Dim decTotalDollarValue As Decimal = 0
        'Calculate total dollar value
        For Each ObjTargetHelper As TargetHelper In HshAllocationTable.Values
            decTotalDollarValue += ObjTargetHelper.Amount
        Next
        'Calculate actual values and check if outside tolerance
        For Each ObjTargetHelper As TargetHelper In HshAllocationTable.Values
            Dim decActualValue As Decimal = 0
            ' When there are no valued assets, the total is 0, so every ActualValue stays 0 and no
            ' division by zero happens.
            If decTotalDollarValue <> 0 Then
                decActualValue = (ObjTargetHelper.Amount / decTotalDollarValue)
            End If
            ObjTargetHelper.ActualValue = decActualValue

            ' A deviation exactly equal to the tolerance still counts as within tolerance. For
            ' example, planned 0.30, actual 0.35 and tolerance 0.05 gives 0.05, which is not
            ' greater than 0.05.
            If Math.Abs((decActualValue - ObjTargetHelper.PlannedValue)) > ObjTargetHelper.Tolerance Then
                ObjTargetHelper.BlnWithinTolerance = False
            Else
                ObjTargetHelper.BlnWithinTolerance = True
            End If
        Next
    End Sub
    ''' <summary>
    ''' Builds the totals line from the helpers, keyed by category. Its percentages are the actual
    ''' shares, not the planned ones, and its total is the sum of every helper's Amount.
    ''' </summary>
    Private Sub GenerateTotals()
        Dim SLSortedPerctvalue As New SortedList
        Dim decTotalDollarValue As Decimal = 0
        For Each strKey As String In HshAllocationTable.Keys
            Dim ObjHshetDetail As TargetHelper = HshAllocationTable(strKey)
            decTotalDollarValue += ObjHshetDetail.Amount
            Dim ArgPercentageValue As New PercentageValue(ObjHshetDetail.Category, ObjHshetDetail.ActualValue, ObjHshetDetail.Amount)
            SLSortedPerctvalue.Add(strKey, ArgPercentageValue)
        Next
        ' This is enqueued after all asset lines, which is what GenerateAssetDetailLineGrid relies
        ' on.
        Dim ObjHshetDetail1 As New AssetDetailLine("Totals: ", decTotalDollarValue, SLSortedPerctvalue)
        AssetDetailLineQue.Enqueue(ObjHshetDetail1)
    End Sub
    ''' <summary>
    ''' The load handler also calls this with Nothing arguments, and they are not used.
    ''' </summary>
    Private Sub btnGenerateReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGenerateReport.Click
        If dclReportOn.DateValue = Date.MinValue Then
            MessageBox.Show("Please select a valid date to report on.", "Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Information)
            dclReportOn.Focus()
        ElseIf radMarketValue.Checked = True AndAlso dclRevalDate.DateValue = Date.MinValue Then
            MessageBox.Show("Please select a valid date for market value.", "Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Information)
            dclRevalDate.Focus()
        Else
            MarketValue = radMarketValue.Checked
            RevalDate = dclRevalDate.DateValue
            ReportDate = dclReportOn.DateValue
            ' The button stays disabled while the worker thread runs, so two runs never share the
            ' class fields at the same time. DisplayDataGrid or the failure handler turns it back
            ' on.
            btnGenerateReport.Enabled = False
            Dim ObjThread As New Threading.Thread(New System.Threading.ThreadStart(AddressOf StartThreadedGenerate))
            ObjThread.Start()
        End If
    End Sub
    Private Delegate Sub GenerateUI()
    ''' <summary>
    ''' Called from the worker thread. Invoke runs the grid build on the UI thread and blocks until
    ''' it is done, so the queue is empty before the worker continues.
    ''' </summary>
    Private Sub GenerateAllAssetLines()
        If PnlAssetDetail.InvokeRequired = True Then
            Dim GenerateUITemp As New GenerateUI(AddressOf DisplayAssetLines)
            Me.Invoke(GenerateUITemp)
        Else
            DisplayAssetLines()
        End If
    End Sub
    Private Sub DisplayAssetLines()
        GenerateAssetDetailLineGrid()
    End Sub
#Region "Grid version"
    Private Sub GenerateAssetDetailLineGrid()
        Dim ObjDatatable As New DataTable
        ' Clone copies only the column layout of GetAssetLineDataTable, which gives the fixed
        ' columns plus one per entity category and "Unallocated".
        ObjDatatable = GetAssetLineDataTable().Clone
        ' Stops with exactly one entry left, the totals line that GenerateTotals enqueued last.
        While AssetDetailLineQue.Count > 1
            Dim ObjDataRow As DataRow = ObjDatatable.NewRow
            Dim AssetDetailLineTemp As AssetDetailLine = AssetDetailLineQue.Dequeue
            ObjDataRow.Item("Asset ID") = AssetDetailLineTemp.AssetID
            ObjDataRow.Item("Asset Details") = AssetDetailLineTemp.Display
            ObjDataRow.Item("Last Revaluation Date") = AssetDetailLineTemp.LastRenewalDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
            ObjDataRow.Item("Total Value") = Utilities.FormatAsLocalCurrency(AssetDetailLineTemp.TotalValue, 2)
            For Each ObjPercentageValue As PercentageValue In AssetDetailLineTemp.AllocationData.Values
                ' A category with no column from GetAssetLineDataTable gets one added here, because
                ' DataRow.Item throws for an unknown column name.
                If Not ObjDatatable.Columns.Contains(ObjPercentageValue.Category) Then
                    ObjDatatable.Columns.Add(ObjPercentageValue.Category)
                End If
                ' Each category cell shows the percentage, a blank line, and the amount in local
                ' currency.
                ObjDataRow.Item(ObjPercentageValue.Category) = ObjPercentageValue.Percentage.ToString("P") + System.Environment.NewLine + System.Environment.NewLine + Utilities.FormatAsLocalCurrency(ObjPercentageValue.AmountValue, 2)
            Next
            ObjDatatable.Rows.Add(ObjDataRow)
        End While

        Dim DtAssetHashTable As DataTable = New DataTable
        Dim ObjTableview As DataView = ObjDatatable.DefaultView
        ' Sorting goes through a DataView and a new table, so the totals row added below is not
        ' sorted and stays at the bottom.
        ObjTableview.Sort = "Asset Details"
        DtAssetHashTable = ObjTableview.ToTable.Copy

        'Add the total records
        Dim ObjTotalDataRow As DataRow = DtAssetHashTable.NewRow
        Dim ObjTotalAssetDetailLine As AssetDetailLine = AssetDetailLineQue.Dequeue
        ObjTotalDataRow.Item("Last Revaluation Date") = "Totals: "
        ObjTotalDataRow.Item("Total Value") = Utilities.FormatAsLocalCurrency(ObjTotalAssetDetailLine.TotalValue, 2)
        ' Every totals category already has a column. It is either an entity category,
        ' "Unallocated", or a category first seen on an asset line, which the loop above added as
        ' a column.
        For Each ObjPercentageValue As PercentageValue In ObjTotalAssetDetailLine.AllocationData.Values
            ObjTotalDataRow.Item(ObjPercentageValue.Category) = ObjPercentageValue.Percentage.ToString("P") + System.Environment.NewLine + System.Environment.NewLine + Utilities.FormatAsLocalCurrency(ObjPercentageValue.AmountValue, 2)
        Next
        DtAssetHashTable.Rows.Add(ObjTotalDataRow)
        DtgvTest.DataSource = DtAssetHashTable

        'Column alignment
        DtgvTest.Columns("Asset ID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DtgvTest.Columns("Asset Details").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DtgvTest.Columns("Last Revaluation Date").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        'Highlight the totals row
        DtgvTest.Rows(DtgvTest.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Blue
    End Sub
    ''' <summary>
    ''' Only the column layout of this table is used. It has the four fixed columns, then the
    ''' entity's categories, then "Unallocated", and that is the column order the grid shows.
    ''' </summary>
    Private Function GetAssetLineDataTable() As DataTable
        'Generate datatable
        Dim DtAsset As New DataTable
        'Add asset details Header
        Dim DcAssetIdHeader As New DataColumn("Asset ID")
        DtAsset.Columns.Add(DcAssetIdHeader)
        Dim DcAssetDetailHeader As New DataColumn("Asset Details")
        DtAsset.Columns.Add(DcAssetDetailHeader)
        'Add revaluation date
        Dim DcAdrdValueHeader As New DataColumn("Last Revaluation Date")
        DtAsset.Columns.Add(DcAdrdValueHeader)
        Dim DcAssetValueHeader As New DataColumn("Total Value")
        DtAsset.Columns.Add(DcAssetValueHeader)
        'Add allocation category headers
        For Each ObjAssetAllocationValue As AssetAllocationUnit In GlobalValues.CurrentEntity.AssetAllocationTable.FullTable.Values
            Dim DcObjDetailData As New DataColumn(ObjAssetAllocationValue.Name)
            DtAsset.Columns.Add(DcObjDetailData)
        Next
        Dim DcUnallocatedHeader As New DataColumn("Unallocated")
        DtAsset.Columns.Add(DcUnallocatedHeader)
        Return DtAsset
    End Function
#End Region

    Private Delegate Sub GenerateDataGrid(ByVal ArgArray As ArrayList)
    ''' <summary>
    ''' Called from the worker thread with the list of TargetHelpers. It passes them to the UI
    ''' thread as the delegate's single argument.
    ''' </summary>
    Private Sub GenerateDatagridRecords(ByVal ArgArray As ArrayList)
        If DtgDataTable.InvokeRequired = True Then
            Dim GenerateDataGridTemp = New GenerateDataGrid(AddressOf DisplayDataGrid)
            Me.Invoke(GenerateDataGridTemp, New Object() {ArgArray})
        Else
            DisplayDataGrid(ArgArray)
        End If
    End Sub
    Private Sub DrawChart()
        ' Categories are sorted by name so the chart order is stable, because Hashtable key order
        ' is not.
        Dim ArlSortedCategories As ArrayList = New ArrayList(HshAllocationTable.Keys)
        ArlSortedCategories.Sort()
        Dim ArrAllocationList As New ArrayList
        Dim decHighest As Decimal = 0
        ' There are two series, one for the planned value and one for the actual value.
        chtTargetvsActual.Data.Series = 2
        For Each strKey As String In ArlSortedCategories
            Dim OBJAllocationtarget As TargetHelper = HshAllocationTable(strKey)
            ' Categories with both planned and actual at 0 are left off the chart.
            If OBJAllocationtarget.PlannedValue > 0 Or OBJAllocationtarget.ActualValue > 0 Then
                Dim ObjAllocationObject As New AllocationObject(strKey, OBJAllocationtarget.PlannedValue, OBJAllocationtarget.ActualValue)
                If OBJAllocationtarget.PlannedValue > decHighest Then
                    decHighest = OBJAllocationtarget.PlannedValue
                End If
                If OBJAllocationtarget.ActualValue > decHighest Then
                    decHighest = OBJAllocationtarget.ActualValue
                End If
                ArrAllocationList.Add(ObjAllocationObject)
            End If
        Next
        Dim ProviderTemp As New DravoTec.WinForms.DataProviders.ListProvider(ArrAllocationList.ToArray)
        chtTargetvsActual.DataSource = ProviderTemp
    End Sub
    Private Sub DisplayDataGrid(ByVal ArgArray As ArrayList)
        If ArgArray.Count <> 0 Then
            ' The columns come from the bound TargetHelper objects. They are renamed by property
            ' name and reordered to match the planned-versus-actual layout.
            DtgDataTable.DataSource = ArgArray
            DtgDataTable.Columns("Category").DisplayIndex = 0
            DtgDataTable.Columns("PlannedValue").DisplayIndex = 1
            DtgDataTable.Columns("Tolerance").DisplayIndex = 2
            DtgDataTable.Columns("ActualValue").DisplayIndex = 3
            DtgDataTable.Columns("WithinTolerance").DisplayIndex = 4
            DtgDataTable.Columns("Amount").DisplayIndex = 5

            DtgDataTable.Columns("PlannedValue").DefaultCellStyle.Format = "P"
            DtgDataTable.Columns("Tolerance").DefaultCellStyle.Format = "P"
            DtgDataTable.Columns("ActualValue").DefaultCellStyle.Format = "P"
            ' "P" shows fractions such as 0.30 as percentages, and "C" formats the amounts as
            ' currency.
            DtgDataTable.Columns("Amount").DefaultCellStyle.Format = "C"

        Else
            DtgDataTable.DataSource = Nothing
            MessageBox.Show("There are no asset records for the selected report date." & vbNewLine & "Please change the date and try again.", "No Records Found", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' The chart is redrawn and the button enabled again on both branches, so an empty result
        ' still leaves the form usable.
        DrawChart()
        btnGenerateReport.Enabled = True
    End Sub
    Private Sub StartThreadedGenerate()
        Try
            ' The helpers must exist before GetAllocationData runs, because it looks up each
            ' category in HshAllocationTable.
            GetAllocationTable()
            GetAllocationData(MarketValue, RevalDate)
            ' The list is copied from the Hashtable values after the tolerance flags are set, so
            ' the target grid shows final values.
            Dim AllocationList As New ArrayList(HshAllocationTable.Values)
            GenerateDatagridRecords(AllocationList)
        Catch
            ' DisplayDataGrid enables Generate again after a run; a run that fails enables it here.
            Me.BeginInvoke(New MethodInvoker(Sub() btnGenerateReport.Enabled = True))
            Throw
        End Try
    End Sub
#End Region

#Region "Non class subs"
    Private Sub FrmAllocationTargetCheck_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "CompareAllocationTargetsTo.htm")
        chtTargetvsActual.Data.Clear()
        ' Both dates default to today, so the automatic run below passes the date checks.
        dclReportOn.DateValue = Today
        dclRevalDate.DateValue = Today

        ' Runs one report straight away when the form opens, through the same validation and
        ' worker-thread path as the button.
        btnGenerateReport_Click(Nothing, Nothing)


    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
#End Region


End Class
