' A Windows Forms panel that gathers a report date, an investor choice, a pooled-assets flag and a
' per-investor percentage split, then builds a Crystal Reports investor holding report for each
' entity the host form includes. On load it fills the investor list and stacks one ownership line
' per investor, each wired to a running total. Generate validates the inputs, then for each entity
' sets GlobalValues.CurrentEntity, snapshots the inputs into ObjDataArray and runs the build on a
' background thread while the UI thread pumps messages. The worker marshals cursor changes and
' viewer display back through Invoke, and sets ReportCrashed to skip the remaining entities after
' an empty result or an error.
Imports System.Threading
Imports System.Windows.Forms
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.ComponentModel

Public Class InvestorHoldingPanel

	Private Delegate Sub SetCursor()
	Private Delegate Sub ReportCompleteHandler(ByVal obj() As Object)
	Private Event ReportShow(ByVal Sender As Object, ByVal e As ProcessReportEventArgs)

    Private WithEvents FrmPrg As FrmReportProgress
    Private WithEvents FrmToolReport As FrmReportTool
    Private ObjReportTh As Thread
    ''' <summary>
    ''' Per-entity snapshot written on the UI thread by GetObjectData and read by the worker: date,
    ''' investor ID or "ALL", include-pooled flag, Hashtable of line Tag to percentage, and an
    ''' exclude-zero flag.
    ''' </summary>
    Private ObjDataArray() As Object
	''' <summary>
	''' Entity definitions copied from the host tool form on each Generate click; one report is
	''' built per element.
	''' </summary>
	Private ArrIncluded As ArrayList
    Private FrmViewer As FrmReportView
	Private StrReportName As String = SubReportNames.AssetSummaryPanel
    Private BlnReportCrashed As Boolean

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#End Region

    ''' <summary>
    ''' Index 0 is a placeholder that validation rejects and index 1 means all investors, so
    ''' investor objects start at index 2; the default selection is index 1.
    ''' </summary>
    Private Sub InvestorHoldingPanel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		cboInvestors.Items.Clear()
		Me.cboInvestors.Items.Add("-- Select --")
		Me.cboInvestors.Items.Add("All Investors")

		Dim Investor As BusinessCard
		For Each Investor In GlobalValues.CurrentEntity.BusinessCardCollection.InvestorsOnly
			cboInvestors.Items.Add(Investor)
		Next
		Me.cboInvestors.SelectedIndex = 1
		dteReportDate.DateValue = Today()
		AddInvestorLines()

		' btnGenerate_Click reads Included from this reference, so the panel must be hosted in a
		' FrmReportTool.
		FrmToolReport = Me.FindForm()
    End Sub

	Private Sub AddInvestorLines()
		Dim InvestorCol As ArrayList = GlobalValues.CurrentEntity.BusinessCardCollection.InvestorsOnly
		Dim Investor As BusinessCard
		Dim OwnershipLine As OwnershipTableLine
		Dim YCoordinate As Integer
		' Even split to two places, with the rounding gap given to the last investor. With 3
		' investors, 33.33 * 3 = 99.99, so the last line gets 33.34 and the lines total exactly
		' 100. With no investors, no lines are added.
		If InvestorCol.Count = 0 Then
			' With no lines the total is 0, so ValidateUserInterface will refuse to generate.
			TotalUpdater(Nothing, Nothing)
			Exit Sub
		End If
		' With 7 investors, 100/7 rounds to 14.29, and 14.29 * 7 = 100.03, so Remainder is -0.03
		' and the last line gets 14.26.
		Dim DefaultPercent As Decimal = Decimal.Round(100D / InvestorCol.Count, 2)
		Dim Remainder As Decimal = 0
		If (DefaultPercent * InvestorCol.Count) <> 100 Then
			Remainder = 100 - (DefaultPercent * InvestorCol.Count)
		End If
		For Each Investor In InvestorCol
			OwnershipLine = New OwnershipTableLine
			OwnershipLine.lblInvestorName.Text = Investor.ToString
			OwnershipLine.Width = 235
			OwnershipLine.Tag = Investor.ID
			If Remainder <> 0 AndAlso InvestorCol.IndexOf(Investor) = InvestorCol.Count - 1 Then
				OwnershipLine.dtxInvestorPercentage.Text = (DefaultPercent + Remainder).ToString
			Else
				OwnershipLine.dtxInvestorPercentage.Text = DefaultPercent.ToString
			End If
			YCoordinate = 0
			If Me.pnlOwnershipTable.Controls.Count > 0 Then
				' Each new line goes below the existing ones at count times height, which assumes
				' the panel holds only equal-height ownership lines.
				YCoordinate = pnlOwnershipTable.Controls.Count * OwnershipLine.Height
			End If
			OwnershipLine.Location = New Point(0, YCoordinate)
			' Every edit to a percentage box recomputes the total shown beside the table.
			AddHandler OwnershipLine.dtxInvestorPercentage.TextChanged, AddressOf TotalUpdater
			pnlOwnershipTable.Controls.Add(OwnershipLine)
		Next
		TotalUpdater(Nothing, Nothing)
	End Sub

	''' <summary>
	''' Sums every line with CDec, so text that is not a number throws here. The total shows one
	''' decimal more than the most precise line, never fewer than 3.
	''' </summary>
	Private Sub TotalUpdater(ByVal sender As Object, ByVal e As EventArgs)
		Dim Line As OwnershipTableLine
		Dim Total As Decimal = 0
		Dim DecimalPlaces As Integer = 2
		For Each Line In pnlOwnershipTable.Controls
			Total += CDec(Line.dtxInvestorPercentage.Text)
			If Line.dtxInvestorPercentage.ActualDecimalPlaces > DecimalPlaces Then
				DecimalPlaces = Line.dtxInvestorPercentage.ActualDecimalPlaces
			End If
		Next
		dtxTotalPercentage.DecimalPlaces = DecimalPlaces + 1
		dtxTotalPercentage.Text = Total.ToString
	End Sub

	Private Sub btnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerate.Click
		' The DoEvents loop in GenerateReport lets clicks through during a build, so this guard
		' ignores them while a worker is alive.
		If ObjReportTh IsNot Nothing AndAlso ObjReportTh.IsAlive Then Exit Sub
		ArrIncluded = FrmToolReport.Included
		GenerateReport()
	End Sub

	Private Sub GenerateReport()
		If ValidateUserInterface() = False Then Exit Sub
		ReportCrashed = False
		Dim CurrentEntity As Entity
		Dim EntityDef As EntityDefinition
		Dim WorkingEntity As Entity
		Dim StrProgress As String
		Cursor = Cursors.WaitCursor
		If ArrIncluded.Count >= 1 Then
			CurrentEntity = GlobalValues.CurrentEntity
			FrmPrg = New FrmReportProgress("Generating Investor Holding Report")
			FrmPrg.HideCancel()
			FrmPrg.Show()
			FrmPrg.UpdateSetProgress("Starting...")
			For Each EntityDef In ArrIncluded
				' After a worker sets the crash flag, the remaining entities are skipped.
				If ReportCrashed = False Then
					FrmPrg.HideCancel()
					WorkingEntity = DataController.LoadEntity(EntityDef, False)
					StrProgress = "Investor Holding Report For: " & WorkingEntity.Name
					FrmPrg.UpdateSetProgress(StrProgress)
					' The worker reads GlobalValues.CurrentEntity.Name for the Header parameter,
					' so the global must point at the working entity; it is restored after the
					' loop.
					GlobalValues.CurrentEntity = WorkingEntity

					ObjReportTh = New Thread(AddressOf ExecuteThreadedReport)
					' Taken on the UI thread before Start so the worker reads the values fixed for
					' this entity.
					ObjDataArray = GetObjectData()
					ObjReportTh.IsBackground = True
					ObjReportTh.Start(WorkingEntity)
					FrmPrg.ShowCancel()
					' Waiting with a message pump rather than a blocking join keeps the progress
					' form responsive and lets the worker's Invoke calls run; a blocked UI thread
					' would leave those calls waiting forever.
					Do While ObjReportTh.IsAlive
						Application.DoEvents()
					Loop
				End If
			Next
			SetDefaultCursor()
			FrmPrg.UpdateSetComplete()
			GlobalValues.CurrentEntity = CurrentEntity
		Else
			SetDefaultCursor()
			MessageBox.Show("No entity has been selected to report on." & ControlChars.NewLine & "Please select an entity and try again.", "Entity Not Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End If
	End Sub

	Public Property ReportCrashed() As Boolean
		Get
			Return BlnReportCrashed
		End Get
		Set(ByVal value As Boolean)
			BlnReportCrashed = value
		End Set
	End Property

	Private Sub SetWaitCursor()
		If Me.InvokeRequired Then
			Dim SC As SetCursor = New SetCursor(AddressOf SetWaitCursor)
			Me.Invoke(SC)
		Else
			Me.Cursor = Cursors.WaitCursor
		End If
	End Sub

	''' <summary>
	''' On the worker thread it re-invokes itself through the SetCursor delegate, and Invoke blocks
	''' the worker until the UI thread has changed the cursor.
	''' </summary>
	Private Sub SetDefaultCursor()
		If Me.InvokeRequired Then
			Dim SC As SetCursor = New SetCursor(AddressOf SetDefaultCursor)
			Me.Invoke(SC)
		Else
			Me.Cursor = Cursors.Default
		End If
	End Sub

	Public Function GetObjectData() As Object()
		Dim StrInvestor As String = String.Empty
		' Index 0 never reaches here because validation rejects it first.
		If cboInvestors.SelectedIndex = 1 Then
			StrInvestor = "ALL"
		Else
			StrInvestor = CType(cboInvestors.SelectedItem, BusinessCard).ID
		End If
		Dim Ownership As New Hashtable()
		Dim Line As OwnershipTableLine
		For Each Line In pnlOwnershipTable.Controls
			' Hashtable.Add throws on a repeated key, so two lines with the same investor ID would
			' fail here.
			Ownership.Add(Line.Tag, CDec(Line.dtxInvestorPercentage.Text))
		Next
		ObjDataArray = New Object() {dteReportDate.DateValue, StrInvestor, chkIncludePooledAssets.Checked, Ownership, False}
		Return ObjDataArray
	End Function

	''' <summary>
	''' ArgObject is the entity passed to Thread.Start; the other inputs come from ObjDataArray.
	''' </summary>
	Private Sub ExecuteThreadedReport(ByVal ArgObject As Object)
		Try
			Dim ReportDate As Date = CDate(ObjDataArray(0))
			Dim StrInvestor As String = ObjDataArray(1).ToString
			Dim IncludePooledAssets As Boolean = CBool(ObjDataArray(2))
			Dim Ownership As Hashtable = CType(ObjDataArray(3), Hashtable)
			Dim ExcludeZeroOwnershipAssets As Boolean = CBool(ObjDataArray(4))
			Dim WorkingEntity As Entity = CType(ArgObject, Entity)
			Dim DTSet As InvestorHolding = InvestorHoldingInfo.CreateDataSet(ReportDate, StrInvestor, IncludePooledAssets, ExcludeZeroOwnershipAssets, Ownership, FrmPrg, WorkingEntity)

			' A null data set and an empty holding table end the same way: a message, a closed
			' progress form and the crash flag, which stops the remaining entities.
			If DTSet Is Nothing Then
				FrmPrg.UpdateSetComplete()
				SetDefaultCursor()
				MessageBox.Show("There are no records matching the defined criteria.", "No records found.", MessageBoxButtons.OK, MessageBoxIcon.Error)
				ReportCrashed = True
				Exit Sub
			End If
			If DTSet.HoldingTable.Rows.Count = 0 Then
				FrmPrg.UpdateSetComplete()
				SetDefaultCursor()
				MessageBox.Show("There are no records matching the defined criteria.", "No records found.", MessageBoxButtons.OK, MessageBoxIcon.Error)
				ReportCrashed = True
				Exit Sub
			End If

			Dim InvestorHoldingReportObject As New InvestorHoldingReport
			InvestorHoldingReportObject.PrintOptions.PaperSize = PaperSize.PaperA4
			FrmPrg.UpdateSetProgress("Finishing...")
			InvestorHoldingReportObject.SetDataSource(DTSet)

			' Two discrete parameters go to the viewer: Header holds the entity name and SubHeader
			' the formatted report date.
			Dim CRPFields As New CrystalDecisions.Shared.ParameterFields
			Dim CRPField As New CrystalDecisions.Shared.ParameterField
			Dim CRPValue As CrystalDecisions.Shared.ParameterDiscreteValue

			CRPField.ParameterFieldName = "Header"
			CRPValue = New CrystalDecisions.Shared.ParameterDiscreteValue
			CRPValue.Value = GlobalValues.CurrentEntity.Name
			CRPField.CurrentValues.Add(CRPValue)
			CRPFields.Add(CRPField)

			CRPField = New CrystalDecisions.Shared.ParameterField
			CRPField.ParameterFieldName = "SubHeader"
			CRPValue = New CrystalDecisions.Shared.ParameterDiscreteValue
			CRPValue.Value = "Investor holding report as at: " & Utilities.FormatDateAsString(Me.dteReportDate.DateValue)
			CRPField.CurrentValues.Add(CRPValue)
			CRPFields.Add(CRPField)

			' Hands the report and its parameters to the UI thread; Invoke blocks here until the
			' viewer is shown.
			ReportDelegateComplete(New Object() {InvestorHoldingReportObject, CRPFields})

			FrmPrg.UpdateSetProgress("Done...")
		Catch TheadEx As Threading.ThreadAbortException
			ReportCrashed = True
			FrmPrg.UpdateSetComplete()
			SetDefaultCursor()
		Catch InvOpEx As InvalidOperationException
			ReportCrashed = True
			FrmPrg.UpdateSetComplete()
			SetDefaultCursor()
			My.MyApplication.DisplayError(InvOpEx.ToString & Environment.NewLine & InvOpEx.StackTrace)
		Catch ex As Exception
			ReportCrashed = True
			FrmPrg.UpdateSetComplete()
			SetDefaultCursor()
			My.MyApplication.DisplayError(ex.ToString & Environment.NewLine & ex.StackTrace)
		End Try
	End Sub

	''' <summary>
	''' Checks run in order (date, selection, total of exactly 100, no negative line), and the first
	''' failure shows a message and returns False. For example 50, 50.5 and -0.5 total 100 but fail
	''' on the negative line.
	''' </summary>
	Public Function ValidateUserInterface() As Boolean
		If dteReportDate.DateValue = Date.MinValue Then
			MessageBox.Show("Please enter a report date for the Investor Holdings report.", "No date entered", MessageBoxButtons.OK, MessageBoxIcon.Error)
			dteReportDate.vtxDay.Focus()
			Return False
		End If
		If cboInvestors.SelectedIndex = 0 Then
			MessageBox.Show("Please select an investor from the investor selection box, or select 'All Investors'.", "No investor selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
			cboInvestors.DroppedDown = True
			Return False
		End If
		If CDec(dtxTotalPercentage.Text) <> 100 Then
			MessageBox.Show("The total percentage split between investors is not equal to 100%." & ControlChars.CrLf + ControlChars.CrLf + "Please change the allocations for pooled assets so that the total is equal to 100%.", "Pooled asset split total incorrect", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Return False
		End If
		Dim Line As OwnershipTableLine
		For Each Line In pnlOwnershipTable.Controls
			If CDec(Line.dtxInvestorPercentage.Text) < 0 Then
				MessageBox.Show("One or more of the percentage allocations for splitting pooled assets is negative." & ControlChars.CrLf + ControlChars.CrLf + "Please change the allocations so that none of the individual allocations is negative.", "Pooled asset splits contain negative", MessageBoxButtons.OK, MessageBoxIcon.Error)
				Line.dtxInvestorPercentage.Focus()
				Return False
			End If
		Next
		Return True
	End Function

	Private Sub ReportDelegateComplete(ByVal obj() As Object)
		If Me.InvokeRequired Then
			Dim RPS As ReportCompleteHandler = New ReportCompleteHandler(AddressOf ReportDelegateComplete)
			' obj is wrapped in another array so Invoke passes it as the single parameter instead
			' of spreading its two elements as separate arguments.
			Me.Invoke(RPS, New Object() {obj})
		Else
			' A new viewer window opens for each call, so several included entities give one
			' viewer each.
			FrmViewer = New FrmReportView
			FrmViewer.crvViewer.ParameterFieldInfo = CType(obj(1), CrystalDecisions.Shared.ParameterFields)
			FrmViewer.crvViewer.ReportSource = CType(obj(0), ReportClass)
			FrmViewer.Show()
		End If
	End Sub
End Class
