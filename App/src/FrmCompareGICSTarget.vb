#Region " Imports "

Imports System.Threading

#End Region

Public Class FrmCompareGICSTarget

#Region " Delegate Declarations "

    ''' <summary>
    ''' These delegates are used with Invoke to move UI updates from the worker thread to the UI
    ''' thread.
    ''' </summary>
    Private Delegate Sub UpdateUI()
    Private Delegate Sub UpdateTreeView(ByVal ArrNodes As System.Collections.Generic.List(Of TreeNode))

#End Region

#Region " Class Variables "

    Private HshGICSTable As Dictionary(Of String, GICSTargetHelper)
    Private BlnMarketValue As Boolean
    Private DtRevalDate As Date
    Private DecTotalAssetValue As Decimal
    Private DtReportDate As Date
    Private DtAssetDetailTable As DataTable

#End Region

#Region " Properties "

    Public Property GICSTable() As Dictionary(Of String, GICSTargetHelper)
        Get
            Return HshGICSTable
        End Get
        Set(ByVal value As Dictionary(Of String, GICSTargetHelper))
            HshGICSTable = value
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

    Public Property ReportDate() As Date
        Get
            Return DtReportDate
        End Get
        Set(ByVal value As Date)
            DtReportDate = value
        End Set
    End Property

    Public Property RevalDate() As Date
        Get
            Return DtRevalDate
        End Get
        Set(ByVal value As Date)
            DtRevalDate = value
        End Set
    End Property

    Public Property TotalAssetValue() As Decimal
        Get
            Return DecTotalAssetValue
        End Get
        Set(ByVal value As Decimal)
            DecTotalAssetValue = value
        End Set
    End Property

#End Region

#Region " Private Methods "

    ' This function sets the Allocation Table hashtable for this instance of 
    ' CompareGICSTargetWithActuals and sets the initial datatable structure. The
    ' function calls SetDataTableStructure() to do this
    Private Sub GetAllocationTable()

        ' The table is rebuilt on every run, so amounts from an earlier report do not accumulate.
        HshGICSTable = New Dictionary(Of String, GICSTargetHelper)
        Dim GICS As GICSUnit
        Dim TargetHelper As GICSTargetHelper

        For Each GICS In GlobalValues.CurrentEntity.GICSCollection.Items
            TargetHelper = GetNewGICSTarget(GICS)
            ' Add throws if two GICS units share a Number.
            HshGICSTable.Add(TargetHelper.Number, TargetHelper)
        Next

        Dim DefaultTarget As GICSTargetHelper
        ' This catch-all sector collects assets with no GICS code, so their value still counts
        ' toward the total.
        Dim Unit As New GICSUnit(GICSUnitType.Sector, "00", "Undefined", "", "")
        DefaultTarget = GetNewGICSTarget(Unit)
        HshGICSTable.Add(DefaultTarget.Number, DefaultTarget)

        SetDataTableStructure()

    End Sub

    ' This function creates a new GICSTarget Object
    Private Function GetNewGICSTarget(ByVal ArgGICS As GICSUnit) As GICSTargetHelper

        Dim Target As New GICSTargetHelper

        Target.GICSCategory = ArgGICS.ToString
        Target.PlannedTarget = ArgGICS.PlannedPercentage
        Target.Number = ArgGICS.Number
        Target.ParentNumber = ArgGICS.ParentNumber
        Target.GICSType = ArgGICS.Type
        Target.ActualValue = 0D
        Target.ActualAmount = 0D
        Return Target

    End Function

    ' This function reads through the current list of assets and uses the data
    ' to calculate the actual GICS table. This function calls GetNewGICSTarget()
    ' to add new targets
    Private Sub CalculateGICSActuals()
        TotalAssetValue = 0D

        For Each CurrentAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items

            ' Only non-cash FinancialStandard assets are included, and only those not sold as of
            ' the report date.
            If TypeOf CurrentAsset Is FinancialStandard _
               AndAlso Not (TypeOf CurrentAsset Is Cash OrElse CurrentAsset.Status(ReportDate) = AssetStatus.Sold) Then

                Dim DrTemp As DataRow = DtAssetDetailTable.NewRow()
                Dim FInStandard As FinancialStandard = CType(CurrentAsset, FinancialStandard)

                Dim DecAmount As Decimal = GetAssetValue(FInStandard)

                DrTemp("Asset ID") = CurrentAsset.ID
                DrTemp("Asset Details") = CurrentAsset.ToString()
                DrTemp("Last Revaluation Date") = CurrentAsset.RevaluationCollection.MostRecent.RevaluationDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
                DrTemp("Total Value") = Utilities.FormatAsLocalCurrency(DecAmount, 2)

                ' A non-zero trimmed length counts as True. Blank or whitespace-only codes go to
                ' the Undefined sector.
                If FInStandard.GICSCode.Trim.Length Then

                    Dim LocalGICS As GICSUnit = GlobalValues.CurrentEntity.GICSCollection.GetByNumber(FInStandard.GICSCode)
                    DrTemp("GICS Code") = LocalGICS.ToString

                    If HshGICSTable.ContainsKey(LocalGICS.Number) Then

                        ' Every included asset adds to the total exactly once, whichever branch it
                        ' takes, so the shares of all sectors sum to the whole.
                        TotalAssetValue += DecAmount

                        Dim TempGICS As GICSTargetHelper = HshGICSTable(LocalGICS.Number)
                        TempGICS.ActualAmount += DecAmount
                    Else

                        Dim TempGICS As GICSTargetHelper = GetNewGICSTarget(LocalGICS)
                        TempGICS.ActualAmount = DecAmount
                        TotalAssetValue += DecAmount
                        HshGICSTable.Add(TempGICS.Number, TempGICS)

                    End If
                Else
                    TotalAssetValue += DecAmount
                    ' These are the same constructor arguments as the default entry added in
                    ' GetAllocationTable, so the lookup below finds that entry instead of
                    ' throwing.
                    Dim LocalGICS As New GICSUnit(GICSUnitType.Sector, "00", "Undefined", "", "")
                    DrTemp("GICS Code") = LocalGICS.ToString
                    Dim TempGICS As GICSTargetHelper = HshGICSTable(LocalGICS.Number)
                    TempGICS.ActualAmount += DecAmount
                End If
                DtAssetDetailTable.Rows.Add(DrTemp)

            End If
        Next

        GetActualPercentage()
    End Sub

    ' This sub-routine calculates the actual amount based on the actual balance
    ' and total asset portfolio value
    Private Sub GetActualPercentage()
        ' With a zero total, every ActualValue keeps the 0 set in GetNewGICSTarget, which avoids
        ' dividing by zero.
        If Not TotalAssetValue = 0D Then

            ' Longer codes first, so every child has rolled up into its parent before the
            ' parent rolls up in turn.
            For Each Target As GICSTargetHelper In HshGICSTable.Values.OrderByDescending(Function(t) t.Number, StringComparer.Ordinal)
                ' ActualValue is a fraction of the total, not a percentage. For example, 250 of
                ' 1000 gives 0.25.
                Target.ActualValue = Target.ActualAmount / TotalAssetValue

                ' A non-zero length counts as True, so only targets with a parent number roll up.
                ' That parent number must be a key in the table, or the lookup throws.
                If Target.ParentNumber.Trim.Length Then
                    Dim TempTarget As GICSTargetHelper = HshGICSTable(Target.ParentNumber)
                    ' Each child adds its amount, its own children's included, to its parent's,
                    ' and the parent's share is recomputed after each addition.
                    TempTarget.ActualAmount += Target.ActualAmount
                    HshGICSTable(Target.ParentNumber).ActualValue = HshGICSTable(Target.ParentNumber).ActualAmount / TotalAssetValue

                End If
            Next
        End If
    End Sub

    ' Sets the datatable structure for the datagridview. This is required since 
    ' binding datagridviews with datatables greatly improves the performance when 
    ' dealing with large volumes of data. The datatable stores data in memory. The
    ' datagrid hence fetches it from memory instead of the database which has to be
    ' done everytime the grid is created. This is specifically done when we have large
    ' amounts of data.
    Public Sub SetDataTableStructure()

        DtAssetDetailTable = New DataTable
        Dim DtCode As New DataColumn("Asset ID")
        DtAssetDetailTable.Columns.Add(DtCode)
        Dim DtDetails As New DataColumn("Asset Details")
        DtAssetDetailTable.Columns.Add(DtDetails)
        Dim DtLastRevalDate As New DataColumn("Last Revaluation Date")
        DtAssetDetailTable.Columns.Add(DtLastRevalDate)
        Dim DtRevalAmount As New DataColumn("Total Value")
        DtAssetDetailTable.Columns.Add(DtRevalAmount)
        Dim DtGICSCode As New DataColumn("GICS Code")
        DtAssetDetailTable.Columns.Add(DtGICSCode)

    End Sub

    ' This function determines whether the asset's value must be based on the cost
    ' or the market value of the asset
    Private Function GetAssetValue(ByVal ArgAsset As FinancialStandard) As Decimal

        Dim DecAmount As Decimal

        If MarketValue Then
            ' If there is no valuation on the revaluation date, the value on the purchase date is
            ' used instead. Cost base always uses the purchase-date value.
            If Not ArgAsset.GetValueOn(RevalDate) Is Nothing Then
                ' The indexer value for the report date is multiplied by a unit value. For
                ' example, 100 × 2.50 = 250.
                DecAmount = ArgAsset(ReportDate) * ArgAsset.GetValueOn(RevalDate).NewValue
            Else
                DecAmount = ArgAsset(ReportDate) * ArgAsset.GetValueOn(ArgAsset.PurchaseDate).NewValue
            End If
        Else
            DecAmount = ArgAsset(ReportDate) * ArgAsset.GetValueOn(ArgAsset.PurchaseDate).NewValue
        End If

        Return DecAmount

    End Function

    Public Shared Function CompareGICS(ByVal x As GICSTargetHelper, ByVal y As GICSTargetHelper) As Integer
        Return x.Number.CompareTo(y.Number)
    End Function

    Private Sub DrawTree(ByVal ArrNodes As System.Collections.Generic.List(Of TreeNode))
        ' The tree is built on the worker thread, and only attaching the nodes to the TreeView
        ' happens on the UI thread.
        If Me.InvokeRequired Then
            Dim d As New UpdateTreeView(AddressOf DrawTree)
            Try
                Me.Invoke(d, New Object() {ArrNodes})
            Catch ex As Exception When Me.IsDisposed OrElse Me.Disposing
                ' The form was closed while the report ran, so there is no tree left to draw.
            End Try
        Else
            trvGICS.Nodes.Clear()
            For Each Node As TreeNode In ArrNodes
                trvGICS.Nodes.Add(Node)
            Next
        End If
    End Sub

    Private Sub GetAllNodes()

        Dim ArrTargetHelper As New List(Of GICSTargetHelper)
        ArrTargetHelper.AddRange(HshGICSTable.Values)
        ' Parents must sort before their children. Each level below Sector only looks for its
        ' parent among nodes already built, so a child whose parent has not yet been seen is never
        ' attached and never shown.
        ArrTargetHelper.Sort(AddressOf CompareGICS)
        Dim ArrNodes As New List(Of TreeNode)
        Dim ArrIndustryGroups As New ArrayList
        Dim ArrIndustries As New ArrayList
        Dim ArrSubIndustries As New ArrayList
        For Each TempTarget As GICSTargetHelper In ArrTargetHelper
            If TempTarget.GICSType = GICSUnitType.Sector Then
                Dim node As New TreeNode(TempTarget.ToString)
                node.Tag = TempTarget
                ArrNodes.Add(node)
            End If
            If TempTarget.GICSType = GICSUnitType.IndustryGroup Then
                Dim Node As New TreeNode(TempTarget.ToString)
                Node.Tag = TempTarget
                ArrIndustryGroups.Add(Node)
                For Each ElmentParentNode As TreeNode In ArrNodes
                    Dim TempGICS As GICSTargetHelper = CType(ElmentParentNode.Tag, GICSTargetHelper)
                    If TempGICS.Number = TempTarget.ParentNumber Then
                        ElmentParentNode.Nodes.Add(Node)
                    End If
                Next
            End If
            If TempTarget.GICSType = GICSUnitType.Industry Then
                Dim Node As New TreeNode(TempTarget.ToString)
                Node.Tag = TempTarget
                ArrIndustries.Add(Node)
                For Each ElmentParentNode As TreeNode In ArrIndustryGroups
                    Dim TempGICS As GICSTargetHelper = CType(ElmentParentNode.Tag, GICSTargetHelper)
                    If TempGICS.Number = TempTarget.ParentNumber Then
                        ElmentParentNode.Nodes.Add(Node)
                    End If
                Next
            End If
            If TempTarget.GICSType = GICSUnitType.SubIndustry Then
                Dim Node As New TreeNode(TempTarget.ToString)
                Node.Tag = TempTarget
                ArrSubIndustries.Add(Node)
                For Each ElmentParentNode As TreeNode In ArrIndustries
                    Dim TempGICS As GICSTargetHelper = CType(ElmentParentNode.Tag, GICSTargetHelper)
                    If TempGICS.Number = TempTarget.ParentNumber Then
                        ElmentParentNode.Nodes.Add(Node)
                    End If
                Next
            End If
        Next
        DrawTree(ArrNodes)
    End Sub

    ' This function generates the datagrid and loads it with data. Modify this method
    ' to alter the contents of the datagrid
    Private Sub GenerateAssetDetailDateTable()
        ' This runs on the worker thread started by the report button. Control access is
        ' marshalled to the UI thread.
        If Me.InvokeRequired Then
            Try
                Dim d As New UpdateUI(AddressOf GenerateAssetDetailDateTable)
                Me.Invoke(d)

            Catch ex As Exception When Me.IsDisposed OrElse Me.Disposing
                ' The form was closed while the report ran, so there is no grid or chart left to fill.
            Catch ex As Exception
                MessageBox.Show(ex.ToString)
            End Try
        Else
            Try
                Dim DtView As DataView = DtAssetDetailTable.DefaultView

                ' An empty view clears the grid and warns the user. The chart is still rebuilt
                ' from the targets.
                If Not DtView.Count = 0 Then
                    DtView.Sort = "Asset Details"
                    ' ToTable copies the rows in sorted order, so the grid shows assets sorted by
                    ' their details.
                    DtgvTest.DataSource = DtView.ToTable()
                Else
                    DtgvTest.DataSource = Nothing

                    ' Tell the user that no assets exist for the selected report date.
                    MessageBox.Show("There are no asset records for the selected report date." & ControlChars.NewLine & _
                                    "Please change the date and try again.", _
                                    "No Records Found", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End If

                Dim ArrGICS As New ArrayList(HshGICSTable.Keys)
                ArrGICS.Sort()

                Dim ArrAllocObjs As New ArrayList
                Dim DecMaxPercentage As Decimal = Decimal.Zero

                ' Two series are used, one for the planned target and one for the actual
                ' weighting.
                chtTargetvsActual.Data.Series = 2

                For Each GICSNumber As String In ArrGICS
                    Dim Target As GICSTargetHelper = HshGICSTable(GICSNumber)

                    ' Categories with neither a planned nor an actual weighting are left off the
                    ' chart.
                    If Not (Target.PlannedTarget <= 0D And Target.ActualValue <= 0D) Then
                        Dim GICS As GICSUnit = GlobalValues.CurrentEntity.GICSCollection.GetByNumber(GICSNumber)
                        Dim AllocItem As AllocationObject
                        If Not GICS Is Nothing Then
                            ' PlannedTarget is held as a percentage, so dividing by 100 puts it on
                            ' the same scale as ActualValue. For example, a planned 25 becomes
                            ' 0.25 and is charted beside an actual 0.25.
                            AllocItem = New AllocationObject(GICS.ToString(), Target.PlannedTarget / 100, Target.ActualValue)
                        Else
                            AllocItem = New AllocationObject(GICSNumber & " - Undefined", Target.PlannedTarget / 100, Target.ActualValue)
                        End If
                        If Target.PlannedTarget > DecMaxPercentage Then
                            DecMaxPercentage = Target.PlannedTarget
                        End If
                        If Target.ActualValue > DecMaxPercentage Then
                            DecMaxPercentage = Target.ActualValue
                        End If
                        ArrAllocObjs.Add(AllocItem)
                    End If
                Next

                Dim DataProvTarget As New DravoTec.WinForms.DataProviders.ListProvider(ArrAllocObjs.ToArray)

                chtTargetvsActual.DataSource = DataProvTarget

            Catch ex As Exception
                MessageBox.Show(ex.ToString)
            End Try
            btnGenerateReport.Enabled = True
        End If
    End Sub

    ' This method starts the thread for generating the report
    Private Sub StartThreadedGenerate()

        ' The order matters. GetAllocationTable creates the asset DataTable that
        ' CalculateGICSActuals fills, and the tree and chart read the actuals computed before
        ' them.
        GetAllocationTable()
        CalculateGICSActuals()
        GetAllNodes()
        GenerateAssetDetailDateTable()

    End Sub

#End Region

#Region " Event Handlers "

    Private Sub btnGenerateReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerateReport.Click

        ' Date.MinValue means no date was entered.
        If dclReportOn.DateValue = Date.MinValue Then
            MessageBox.Show("Please select a valid date to report on.", "Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If

        ' A revaluation date is required only for market value. Cost base ignores it.
        If radMarketValue.Checked AndAlso dclRevalDate.DateValue = Date.MinValue Then
            MessageBox.Show("Please select a valid date for market value.", "Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If

        ' The settings are copied from the controls before the thread starts, so the worker never
        ' reads these controls.
        MarketValue = radMarketValue.Checked
        RevalDate = dclRevalDate.DateValue
        ReportDate = dclReportOn.DateValue

        ' Start the report generation on a separate thread
        Dim t As New Thread(AddressOf StartThreadedGenerate)
        ' The calculation runs off the UI thread. The grid, tree and chart updates are marshalled
        ' back through Invoke. Generate stays disabled until the run has filled the grid and chart.
        btnGenerateReport.Enabled = False
        t.Start()

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub FrmCompareGICSTarget_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "CompareGICSTargetstoActual.htm")
        chtTargetvsActual.Data.Clear()
        chtTargetvsActual.Refresh()

        dclReportOn.DateValue = Today
        dclRevalDate.DateValue = Today

        ' Both dates default to today, so a report is produced as soon as the form loads.
        btnGenerateReport_Click(Nothing, Nothing)

    End Sub

#End Region

End Class
