' Collects capital gains report options (filter, selection, sort, date range and two inclusion
' checkboxes) and turns them into a Crystal report, either shown directly or handed to a batch
' report through ValidateAndReturnDataSet. For a direct report, the button click calls
' GenerateReport, which loads each included entity in turn, swaps GlobalValues.CurrentEntity,
' snapshots the options with GetDataObject and runs ExecuteThreadedReport on a background thread
' while pumping messages. The worker builds the data set and parameter fields, then
' ReportDelegateComplete marshals back to the UI thread to open the viewer. ObjReportOptions,
' FrmPrg and ReportCrashed are shared between the UI thread and the worker.
Option Explicit On 

Imports System.Text
Imports System.Threading
Imports System.Windows.Forms.Cursors

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared


Public Class CapitalGainPanel
    Implements ValidateAndReturnDataSet

#Region "Delegates"
    ''' <summary>
    ''' Used by ReportDelegateComplete to re-invoke itself on the UI thread when called from the
    ''' worker.
    ''' </summary>
    Private Delegate Sub ReportCompleteHandler(ByVal obj() As Object)
    ''' <summary>
    ''' Raised by ReportComplete with the report and its parameter fields wrapped in
    ''' ProcessReportEventArgs.
    ''' </summary>
    Private Event ReportShow(ByVal Sender As Object, ByVal e As ProcessReportEventArgs)
    ''' <summary>
    ''' Parameterless delegate shared by SetWaitCursor and SetDefaultCursor for marshalling cursor
    ''' changes onto the UI thread.
    ''' </summary>
    Private Delegate Sub SetCursor()
#End Region

#Region "Member Variables"

    ''' <summary>
    ''' Progress form for a direct report; the worker updates it, and its Aborted event is handled
    ''' by ReportAborted.
    ''' </summary>
    Private WithEvents FrmPrg As FrmReportProgress
    ''' <summary>
    ''' Hosting form, found in the Load handler; it supplies the Included entity list and raises the
    ''' single or multiple entity events.
    ''' </summary>
    Private WithEvents FrmToolReport As FrmReportTool
    ''' <summary>
    ''' Current worker thread; checked by the button click to refuse a second run and by
    ''' ReportAborted to abort.
    ''' </summary>
    Private ObjReportTh As Thread
    ''' <summary>
    ''' Seven options in fixed order: filter by, filter selection, sort, start date, end date,
    ''' include dividends, include derivatives.
    ''' </summary>
    Private ObjReportOptions() As Object
    ''' <summary>
    ''' EntityDefinition items copied from FrmToolReport.Included when the generate button is
    ''' clicked.
    ''' </summary>
    Private ArrIncluded As ArrayList
    Private FrmViewer As FrmReportView

    Private StrReportName As String = SubReportNames.CapitalGainPanel
    ''' <summary>
    ''' Set by the worker on an empty result, an abort or an exception; GenerateReport then skips
    ''' every remaining entity.
    ''' </summary>
    Private BlnReportCrashed As Boolean

#End Region

#Region "Constructor"

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Written by the worker thread and read by the UI loop in GenerateReport.
    ''' </summary>
    Public Property ReportCrashed() As Boolean
        Get
            Return BlnReportCrashed
        End Get
        Set(ByVal Value As Boolean)
            BlnReportCrashed = Value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to SubReportNames.CapitalGainPanel and is what GetReportName returns.
    ''' </summary>
    Public Property ReportName() As String
        Get
            Return StrReportName
        End Get
        Set(ByVal Value As String)
            StrReportName = Value
        End Set
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' Called from the worker with obj(0) as the report and obj(1) as its parameter fields. Off the
    ''' UI thread it re-enters itself through Invoke, which blocks the worker until the viewer has
    ''' been shown.
    ''' </summary>
    Private Sub ReportDelegateComplete(ByVal obj() As Object)

        If Me.InvokeRequired Then
            Dim d As New ReportCompleteHandler(AddressOf ReportDelegateComplete)
            ' The array is passed as a single element of a new Object array so that Invoke hands
            ' it to the obj parameter whole, instead of spreading its two items as separate
            ' arguments.
            Dim RptRet As Object = obj
            Me.Invoke(d, New Object() {RptRet})
        Else
            FrmViewer = New FrmReportView
            FrmViewer.crvViewer.ParameterFieldInfo = DirectCast(obj(1), ParameterFields)
            FrmViewer.crvViewer.ReportSource = DirectCast(obj(0), ReportClass)
            FrmViewer.Show()
        End If
    End Sub

    ''' <summary>
    ''' With several entities included, the filter is reset and locked, since the filter choices are
    ''' built from the current entity's assets and asset classes only. LoadDefaults clears LblInfo,
    ''' so the notice must be set after it.
    ''' </summary>
    Private Sub SetMultipleEntityEvent() Handles FrmToolReport.MultipleEntity
        'Defaults
        LoadDefaults()
        cbxFilterBy.Enabled = False
        LblInfo.Text = "Some of the report options has been disabled." + vbNewLine + "To enable these options please include only " + GlobalValues.CurrentEntity.Name() + " from the first page."
    End Sub

    Private Sub SetSingleEntityEvent() Handles FrmToolReport.SingleEntity
        LoadDefaults()
        cbxFilterBy.Enabled = True
    End Sub

    ''' <summary>
    ''' Index 0 of each combo box is treated by ValidateUserInterface as "nothing chosen", so
    ''' defaulting to index 1 picks the first real option. Setting cbxFilterBy also rebuilds the
    ''' filter selection list through its SelectedIndexChanged handler.
    ''' </summary>
    Private Sub LoadDefaults()
        'Defaults
        cbxFilterBy.SelectedIndex = 1
        cbxSortBy.SelectedIndex = 1

        LblInfo.Text = ""
    End Sub


    ''' <summary>
    ''' Wraps the finished report and its fields into event args and raises ReportShow.
    ''' </summary>
    Private Sub ReportComplete(ByVal RptReport As ReportClass, ByVal Fields As ParameterFields)
        Dim e As New ProcessReportEventArgs(RptReport, Fields)
        RaiseEvent ReportShow(Me, e)
    End Sub


    '---------------------------------------------------------------------------
    ' FUNCTIONS AND SUBS FOR UI
    '---------------------------------------------------------------------------
    Private Sub CapitalGainPanel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Utilities.CascadeHelp(Me, "CapitalGainsReport.htm")

        LoadDefaults()
        ' FindForm returns the containing form; DirectCast throws if that is not a FrmReportTool.
        ' Assigning the WithEvents field hooks the single and multiple entity handlers, and the
        ' button click relies on this field for the Included list.
        FrmToolReport = DirectCast(FindForm(), FrmReportTool)

    End Sub

    ''' <summary>
    ''' Safe to call from the worker: it re-invokes itself on the UI thread when needed.
    ''' </summary>
    Private Sub SetWaitCursor()

        If Me.InvokeRequired Then
            Dim d As New SetCursor(AddressOf SetWaitCursor)
            Me.Invoke(d)
        Else
            Me.Cursor = WaitCursor
        End If

    End Sub

    ''' <summary>
    ''' Called from both threads; off the UI thread it re-invokes itself through Invoke before
    ''' resetting the cursor.
    ''' </summary>
    Private Sub SetDefaultCursor()

        If Me.InvokeRequired Then
            Dim d As New SetCursor(AddressOf SetDefaultCursor)
            Me.Invoke(d)
        Else
            Me.Cursor = Cursors.Default

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the selection list for the chosen filter. Item 0 is always the "-- Select --"
    ''' placeholder, which validation rejects. Any other filter choice leaves the list empty and
    ''' disabled, so validation skips it.
    ''' </summary>
    Private Sub cbxFilterBy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxFilterBy.SelectedIndexChanged

        cbxFilterSelection.Items.Clear()
        cbxFilterSelection.Enabled = False

        If cbxFilterBy.SelectedItem.Equals("Asset") Then
            cbxFilterSelection.Enabled = True
            cbxFilterSelection.Items.Add("-- Select --")
            For Each assetItem As Asset In GlobalValues.CurrentEntity.AssetCollection.Items

                If TypeOf assetItem Is FinancialBase AndAlso Not TypeOf assetItem Is Cash Then
                    ' Several assets can share a code, so each code is added once; cash is left
                    ' out even though it is a FinancialBase.
                    If Not cbxFilterSelection.Items.Contains(DirectCast(assetItem, FinancialBase).Code) Then
                        cbxFilterSelection.Items.Add(DirectCast(assetItem, FinancialBase).Code)
                    End If
                End If
            Next
            cbxFilterSelection.SelectedIndex = 0
        ElseIf cbxFilterBy.SelectedItem.Equals("Asset Class") Then
            cbxFilterSelection.Enabled = True
            cbxFilterSelection.Items.Add("-- Select --")
            For Each classItem As AssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
                If classItem.IsFinancial AndAlso Not classItem.Undefined Then
                    ' The AssetClass object itself is added, not its text, so GetDataObject can
                    ' read its Number rather than the displayed name.
                    cbxFilterSelection.Items.Add(classItem)
                End If
            Next
            cbxFilterSelection.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Validates the UI, then produces one report per included entity in sequence, each on its own
    ''' worker thread. ReportCrashed is cleared only here, so one empty or failed entity stops the
    ''' rest.
    ''' </summary>
    Private Sub GenerateReport()

        Dim MemEntity As Entity

        If Not ValidateUserInterface() Then Exit Sub

        ReportCrashed = False

        Me.Cursor = WaitCursor

        If ArrIncluded.Count >= 1 Then

            ' Kept so the user's current entity can be restored after the loop, which replaces
            ' GlobalValues.CurrentEntity for each entity. The worker formats dates with
            ' CurrentEntity's culture, so it must be the loaded entity while the worker runs.
            MemEntity = GlobalValues.CurrentEntity

            FrmPrg = New FrmReportProgress("Generating Capital Gains Report")
            FrmPrg.HideCancel()
            FrmPrg.Show()

            FrmPrg.UpdateSetProgress("Starting...")

            For Each EnTyd As EntityDefinition In ArrIncluded

                If Not ReportCrashed Then

                    Dim EnTy As Entity

                    ' Cancel is hidden while the entity loads on the UI thread and shown again
                    ' only once a worker is running.
                    FrmPrg.HideCancel()

                    EnTy = DataController.LoadEntity(EnTyd, False)
                    FrmPrg.UpdateSetProgress("Capital Gains Report For: " & EnTy.Name)

                    GlobalValues.CurrentEntity = EnTy

                    ObjReportTh = New System.Threading.Thread(AddressOf ExecuteThreadedReport)
                    ' The worker thread reads the ObjReportOptions field rather than a thread argument,
                    ' so it must be refreshed before Start and stay unchanged until the thread
                    ' ends.
                    ObjReportOptions = GetDataObject()

                    ' A background thread does not keep the process alive if the application
                    ' closes mid-report.
                    ObjReportTh.IsBackground = True

                    ' The loaded entity travels as the thread argument and arrives in
                    ' ExecuteThreadedReport as ArgObject.
                    ObjReportTh.Start(EnTy)
                    FrmPrg.ShowCancel()

                    ' The UI thread must keep pumping messages: the worker's Invoke calls for
                    ' cursors and the viewer wait on it, and Cancel clicks reach ReportAborted
                    ' only this way. Blocking here without DoEvents would leave those Invoke calls
                    ' waiting forever.
                    While ObjReportTh.IsAlive
                        Application.DoEvents()
                    End While

                End If

            Next

            SetDefaultCursor()

            FrmPrg.UpdateSetComplete()

            GlobalValues.CurrentEntity = MemEntity

        Else
            SetDefaultCursor()

            MessageBox.Show("No entity has been selected to report on." + vbNewLine + "Please select an entity and try again.", "Entity Not Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If

    End Sub

    ''' <summary>
    ''' Reads the options snapshot by index (see ObjReportOptions), builds the data set for the
    ''' entity passed in, composes the sub-header and three parameter fields, then shows the report
    ''' through ReportDelegateComplete.
    ''' </summary>
    Private Sub ExecuteThreadedReport(ByVal ArgObject As Object)

        Try
            'Unboxing the array
            Dim CapitalGainFilterBy As String = ObjReportOptions(0).ToString
            Dim CapitalGainFilterSelection As String = ObjReportOptions(1).ToString
            Dim CapitalGainSort As String = ObjReportOptions(2).ToString
            Dim DateFrom As Date = CDate(ObjReportOptions(3))
            Dim DateTo As Date = CDate(ObjReportOptions(4))
            Dim BlnIncludeCapitalGainsFromDividends As Boolean = CType(ObjReportOptions(5), Boolean)
            Dim BlnIncludeCapitalGainsFromWritingDerivatives As Boolean = CType(ObjReportOptions(6), Boolean)


            Dim Entity As Entity = CType(ArgObject, Entity)

            'Get the dataset for this report
            Dim DSTransactionRecordDetailedInfo As CapitalGainReportSet = CapitalGainInfo.GetCapitalGainsDataSet(Entity, FrmPrg, DateFrom, DateTo, CapitalGainFilterBy, CapitalGainFilterSelection, CapitalGainSort, BlnIncludeCapitalGainsFromDividends, BlnIncludeCapitalGainsFromWritingDerivatives)
            ' A missing or empty data set shows a message and sets ReportCrashed, so
            ' GenerateReport generates nothing for the remaining entities.
            If DSTransactionRecordDetailedInfo Is Nothing Then
                FrmPrg.UpdateSetComplete()
                SetDefaultCursor()
                MessageBox.Show("There are no capital gain records matching the defined criteria.", "No Capital Gains.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ReportCrashed = True
                Exit Sub
            End If
            If DSTransactionRecordDetailedInfo.CapitalGainTable.Rows.Count = 0 Then
                FrmPrg.UpdateSetComplete()
                SetDefaultCursor()
                MessageBox.Show("There are no capital gain records matching the defined criteria.", "No Capital Gains.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ReportCrashed = True
                Exit Sub
            End If

            Dim RptCapitalGain As New CapitalGainReport()

            'Set the data source of our report
            RptCapitalGain.SetDataSource(DSTransactionRecordDetailedInfo)

            Dim strSubHeader As New StringBuilder

            ' Dates use the short date pattern "d" of the current entity's culture.
            strSubHeader.Append("From " & DateFrom.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & " to " & DateTo.ToString("d", GlobalValues.CurrentEntity.CultureInfo) + ". ")
            strSubHeader.Append("Filtered by: " & CapitalGainFilterBy)
            ' Example: filter "Asset" with selection "ABC" gives "Filtered by: Asset is ABC. ",
            ' while "No Filter" gives "Filtered by: No Filter. ". For "Asset Class" the selection
            ' text is the class number from GetDataObject.
            If Not CapitalGainFilterBy.Equals("No Filter") AndAlso Not CapitalGainFilterBy.Equals("-- Select --") Then strSubHeader.Append(" is " & CapitalGainFilterSelection + ". ") Else strSubHeader.Append(". ")
            strSubHeader.Append("Sorted by: " & CapitalGainSort + ". " + vbNewLine)

            If BlnIncludeCapitalGainsFromDividends Then
                strSubHeader.Append("Includes capital gains from dividends and distributions components.")
            Else
                strSubHeader.Append("Excludes capital gains from dividends and distributions components.")
            End If

            FrmPrg.UpdateSetProgress("Finishing...")

            ' Header, SubHeader and BlnSubReport are the parameter names the report expects;
            ' BlnSubReport is False here for a standalone report and True in the batch paths.
            Dim RptPrms As New ParameterFields
            Dim RptPrm As ParameterField
            Dim RptVal As ParameterDiscreteValue

            RptPrm = New ParameterField()

            RptPrm.ParameterFieldName = "Header"
            RptVal = New ParameterDiscreteValue()
            RptVal.Value = "Capital Gains Summary Report"
            RptPrm.CurrentValues.Add(RptVal)

            RptPrms.Add(RptPrm)

            RptPrm = New ParameterField()
            RptPrm.ParameterFieldName = "SubHeader"
            RptVal = New ParameterDiscreteValue()
            RptVal.Value = strSubHeader.ToString
            RptPrm.CurrentValues.Add(RptVal)
            RptPrms.Add(RptPrm)

            RptPrm = New ParameterField()
            RptPrm.ParameterFieldName = "BlnSubReport"
            RptVal = New ParameterDiscreteValue()
            RptVal.Value = False
            RptPrm.CurrentValues.Add(RptVal)

            RptPrms.Add(RptPrm)

            ' The call blocks until the viewer is shown on the UI thread, so "Done..." appears
            ' only afterwards.
            ReportDelegateComplete(New Object() {RptCapitalGain, RptPrms})

            FrmPrg.UpdateSetProgress("Done...")
        Catch ex As Threading.ThreadAbortException
            ReportCrashed = True
            FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
        Catch ex As InvalidOperationException
            ReportCrashed = True
            FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
            My.MyApplication.DisplayError(ex.ToString & Environment.NewLine & ex.StackTrace)
        Catch ex As Exception
            ReportCrashed = True
            FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
            My.MyApplication.DisplayError(ex.ToString & Environment.NewLine & ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Handles Cancel on the progress form. Aborting raises ThreadAbortException in the worker,
    ''' whose handler sets ReportCrashed, so the loop in GenerateReport starts no further entities.
    ''' </summary>
    Private Sub ReportAborted() Handles FrmPrg.Aborted

        SetDefaultCursor()
        If ObjReportTh IsNot Nothing AndAlso ObjReportTh.IsAlive Then ObjReportTh.Abort()

    End Sub


    Private Sub btnGenerateDividendReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerateCapitalGainsReport.Click
        ' DoEvents in GenerateReport lets this button be clicked again mid-run, so a live worker
        ' makes the click do nothing.
        If ObjReportTh IsNot Nothing AndAlso ObjReportTh.IsAlive Then Exit Sub

        ArrIncluded = FrmToolReport.Included
        'Call the Generate receipt report function
        GenerateReport()

    End Sub

    Public Function CheckReportToInclude() As Boolean Implements ValidateAndReturnDataSet.CheckReportToInclude
        Return chkCapitalGainsReport.Checked
    End Function

    ''' <summary>
    ''' Snapshots the UI into a new seven-item array and also stores it in ObjReportOptions. The
    ''' selection is the placeholder or asset code text, an AssetClass number, or "" when nothing is
    ''' selected, as with a disabled, empty list.
    ''' </summary>
    Public Function GetDataObject() As Object() Implements ValidateAndReturnDataSet.GetDataObject

        Dim CapitalGainReportFilterBy As String = cbxFilterBy.SelectedItem.ToString
        Dim CapitalGainReportFilterSelection As String = ""
        If TypeOf cbxFilterSelection.SelectedItem Is String Then
            CapitalGainReportFilterSelection = cbxFilterSelection.SelectedItem.ToString()
        ElseIf TypeOf cbxFilterSelection.SelectedItem Is AssetClass Then
            CapitalGainReportFilterSelection = DirectCast(cbxFilterSelection.SelectedItem, AssetClass).Number()
        End If
        Dim CapitalGainReportSort As String = cbxSortBy.SelectedItem.ToString

        ObjReportOptions = New Object() {CapitalGainReportFilterBy, _
                                    CapitalGainReportFilterSelection, _
                                    CapitalGainReportSort, _
                                    dclStartDate.DateValue, _
                                    dclEndDate.DateValue, _
                                    chkIncludeCapitalGainsFromDividends.Checked, _
                                    chkIncludeCapitalGainFromDerivatives.Checked}

        Return ObjReportOptions
    End Function

    ''' <summary>
    ''' Same three parameter names as a real report, with blank headers and BlnSubReport True.
    ''' </summary>
    Public Function GetEmptyReportParaFields() As CrystalDecisions.Shared.ParameterFields Implements ValidateAndReturnDataSet.GetEmptyReportParaFields

        Dim prms As New CrystalDecisions.Shared.ParameterFields
        Dim prm As CrystalDecisions.Shared.ParameterField
        Dim v As CrystalDecisions.Shared.ParameterDiscreteValue

        prm = New CrystalDecisions.Shared.ParameterField

        prm.ParameterFieldName = "Header"
        v = New CrystalDecisions.Shared.ParameterDiscreteValue
        v.Value = ""
        prm.CurrentValues.Add(v)

        prms.Add(prm)

        prm = New CrystalDecisions.Shared.ParameterField
        prm.ParameterFieldName = "SubHeader"
        v = New CrystalDecisions.Shared.ParameterDiscreteValue
        v.Value = ""
        prm.CurrentValues.Add(v)
        prms.Add(prm)

        prm = New CrystalDecisions.Shared.ParameterField
        prm.ParameterFieldName = "BlnSubReport"
        v = New CrystalDecisions.Shared.ParameterDiscreteValue
        v.Value = True
        prm.CurrentValues.Add(v)

        prms.Add(prm)

        Return prms

    End Function

    Public Function GetReportName() As String Implements ValidateAndReturnDataSet.GetReportName

        Return ReportName

    End Function

    ''' <summary>
    ''' Batch counterpart of ExecuteThreadedReport: it takes an options array in the GetDataObject
    ''' layout and returns the data set plus parameter fields instead of showing a viewer. A data
    ''' set failure shows the error and returns Nothing, and a Nothing data set also returns
    ''' Nothing; an empty but non-null data set is still returned.
    ''' </summary>
    Public Function GetReportObject(ByVal ArgEntity As Entity, ByVal ArgObject() As Object, ByRef ArgFrmPrg As FrmReportProgress, ByVal ArrEntity As ArrayList) As SubReportDataSetFields Implements ValidateAndReturnDataSet.GetReportObject

        Try

            'Unboxing the array
            Dim CapitalGainReportFilter As String = ArgObject(0).ToString
            Dim CapitalGainReportFilterSelection As String = ArgObject(1).ToString
            Dim CapitalGainReportSort As String = ArgObject(2).ToString
            Dim DateFrom As Date = CDate(ArgObject(3))
            Dim DateTo As Date = CDate(ArgObject(4))
            Dim BlnIncludeCapitalGainsFromDividends As Boolean = CType(ArgObject(5), Boolean)
            Dim BlnIncludeCapitalGainsFromWritingDerivatives As Boolean = CType(ArgObject(6), Boolean)

            ArgFrmPrg.UpdateSetProgress("Generating dataset...")
            'Get the dataset for this report
            Dim DSTransactionRecordDetailedInfo As CapitalGainReportSet
            Try
                DSTransactionRecordDetailedInfo = CapitalGainInfo.GetCapitalGainsDataSet(ArgEntity, ArgFrmPrg, DateFrom, DateTo, CapitalGainReportFilter, CapitalGainReportFilterSelection, CapitalGainReportSort, BlnIncludeCapitalGainsFromDividends, BlnIncludeCapitalGainsFromWritingDerivatives)
            Catch ex As Exception
                My.MyApplication.DisplayError(ex.ToString & Environment.NewLine & ex.StackTrace)
                Return Nothing
            End Try

            If DSTransactionRecordDetailedInfo Is Nothing Then Return Nothing

            ArgFrmPrg.UpdateSetProgress("Finishing...")

            Dim strSubHeader As New StringBuilder
            strSubHeader.Append("From " & DateFrom.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & " to " & DateTo.ToString("d", GlobalValues.CurrentEntity.CultureInfo) + ". ")
            strSubHeader.Append("Filtered by: " & CapitalGainReportFilter)
            If Not CapitalGainReportFilter.Equals("No Filter") AndAlso Not CapitalGainReportFilter.Equals("-- Select --") Then strSubHeader.Append(" is " & CapitalGainReportFilterSelection + ". ") Else strSubHeader.Append(". ")
            strSubHeader.Append("Sorted by: " & CapitalGainReportSort + ". " + vbNewLine)
            If BlnIncludeCapitalGainsFromDividends Then
                strSubHeader.Append("Includes capital gains from dividends and distributions components.")
            Else
                strSubHeader.Append("Excludes capital gains from dividends and distributions components.")
            End If


            Dim RptPrms As New ParameterFields
            Dim RptPrm As ParameterField
            Dim RptVal As ParameterDiscreteValue

            RptPrm = New ParameterField()

            RptPrm.ParameterFieldName = "Header"
            RptVal = New ParameterDiscreteValue()
            RptVal.Value = "Capital Gains Summary Report"
            RptPrm.CurrentValues.Add(RptVal)

            RptPrms.Add(RptPrm)

            RptPrm = New ParameterField()
            RptPrm.ParameterFieldName = "SubHeader"
            RptVal = New ParameterDiscreteValue()
            RptVal.Value = strSubHeader.ToString
            RptPrm.CurrentValues.Add(RptVal)
            RptPrms.Add(RptPrm)

            RptPrm = New ParameterField()
            RptPrm.ParameterFieldName = "BlnSubReport"
            RptVal = New ParameterDiscreteValue()
            RptVal.Value = True
            RptPrm.CurrentValues.Add(RptVal)
            RptPrms.Add(RptPrm)

            Return New SubReportDataSetFields(DSTransactionRecordDetailedInfo, RptPrms)

        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Only the two dates are used; Date.MinValue means "leave the current value".
    ''' </summary>
    Public Sub SetDefaultOptions(ByVal ArgDateFrom As Date, ByVal ArgDateTo As Date, ByVal ArgDateAsAt As Date, Optional ByVal ArgBlnHideAccountNumber As String = "", Optional ByVal ArgBlnIncludeCash As String = "", Optional ByVal ArgBlnIncludeNotes As String = "") Implements ValidateAndReturnDataSet.SetDefaultOptions

        If Not ArgDateFrom = Date.MinValue Then dclStartDate.DateValue = ArgDateFrom

        If Not ArgDateTo = Date.MinValue Then dclEndDate.DateValue = ArgDateTo

    End Sub

    ''' <summary>
    ''' Ticks or clears the checkbox that CheckReportToInclude reports.
    ''' </summary>
    Public Sub SetIncludeInBatchReport(ByVal ArgBlnInclude As Boolean) Implements ValidateAndReturnDataSet.SetIncludeInBatchReport

        chkCapitalGainsReport.Checked = ArgBlnInclude

    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first failure, each showing a message and focusing or
    ''' dropping down the offending control. Index 0 in each combo box is the "nothing chosen"
    ''' entry.
    ''' </summary>
    Public Function ValidateUserInterface() As Boolean Implements ValidateAndReturnDataSet.ValidateUserInterface

        If dclStartDate.DateValue = Date.MinValue Then
            MessageBox.Show("Please enter a start date for the report.", "No start date entered.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dclStartDate.vtxDay.Focus()

            Return False
        End If

        If dclEndDate.DateValue = Date.MinValue Then
            MessageBox.Show("Please enter an end date for the report.", "No end date entered.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dclEndDate.vtxDay.Focus()

            Return False
        End If

        If cbxFilterBy.SelectedIndex = 0 Then
            MessageBox.Show("Please select a filter, or select ""No Filter""", "Please select a filter", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cbxFilterBy.DroppedDown = True
            Return False
        End If

        ' Applies only when the filter selection list is enabled, which the filter handler does
        ' just for "Asset" and "Asset Class".
        If cbxFilterSelection.Enabled = True AndAlso cbxFilterSelection.SelectedIndex = 0 Then
            MessageBox.Show("Please select filter criteria.", "No criteria selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cbxFilterSelection.DroppedDown = True
            Return False
        End If

        If cbxSortBy.SelectedIndex = 0 Then
            MessageBox.Show("Please select desired sort method.", "No sort method selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cbxSortBy.DroppedDown = True
            Return False
        End If

        Return True

    End Function

#End Region

End Class
