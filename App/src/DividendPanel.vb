' Collects dividend or distribution report options (date range, filter, sort) and produces the
' report in one of two ways. The button path takes the host form's list of included entities and
' loads each one in turn. For each entity it makes it the current entity, snapshots the options on
' the UI thread, and runs ExecuteThreadedReport on a worker thread; the worker builds the data
' set, report and parameters and marshals them back to the UI to open a viewer. ReportCrashed is
' shared between the threads: once the worker sets it, the remaining entities are skipped. The
' interface methods instead hand options, data set and parameter fields to a batch caller,
' synchronously.
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class DividendPanel
    Inherits System.Windows.Forms.UserControl
    Implements ValidateAndReturnDataSet
#Region "Declarations"
    ''' <summary>
    ''' Backing value for PanelType; it picks the captions, the help topic and the report name.
    ''' </summary>
    Private enuType As DividendDistributionType

    Private Delegate Sub ReportShowEventHandler(ByVal Sender As Object, ByVal e As ProcessReportEventArgs)
    Private Event ReportShow As ReportShowEventHandler

    ''' <summary>
    ''' Progress form created fresh for each run. It is also used from the worker thread, and its
    ''' Aborted event reaches ReportAborted.
    ''' </summary>
    Private WithEvents FrmPrg As FrmReportProgress
    ''' <summary>
    ''' Host form, found at load. Its Included list supplies the entities, and its entity events
    ''' enable or lock the filter.
    ''' </summary>
    Private WithEvents FrmToolReport As FrmReportTool
    ''' <summary>
    ''' Worker for the entity being reported; the click handler and ReportAborted check whether it
    ''' is still alive.
    ''' </summary>
    Private ObjReportTh As Threading.Thread
    ''' <summary>
    ''' Option snapshot of six items in fixed order: filter, criteria, sort, start date, end date,
    ''' panel type. ExecuteThreadedReport and GetReportObject read them by these indexes.
    ''' </summary>
    Private ObjReportOptions() As Object
    ''' <summary>
    ''' EntityDefinition items taken from the host form on each button click.
    ''' </summary>
    Private ArrIncluded As ArrayList
    Private FrmViewer As FrmReportView
    ''' <summary>
    ''' Set by the worker when there is no data or an error; GenerateReport checks it before each
    ''' entity.
    ''' </summary>
    Private BlnReportCrashed As Boolean
    ''' <summary>
    ''' Lets the cursor methods re-invoke themselves on the UI thread.
    ''' </summary>
    Private Delegate Sub SetCursor()
#End Region

#Region "Properties"
    Public Property ReportCrashed() As Boolean
        Get
            Return BlnReportCrashed
        End Get
        Set(ByVal value As Boolean)
            BlnReportCrashed = value
        End Set
    End Property

    ''' <summary>
    ''' Any panel type other than Dividend yields the distribution name.
    ''' </summary>
    Public ReadOnly Property ReportName() As String
        Get
            If enuType = DividendDistributionType.Dividend Then
                Return SubReportNames.DividendPanelDividend
            Else
                Return SubReportNames.DividendPanelDistribution
            End If
        End Get
    End Property
#End Region

#Region "Methods"
    Private Delegate Sub ReportCompleteHandler(ByVal obj() As Object)
    ''' <summary>
    ''' Called from the worker. Off the UI thread it re-invokes itself through Invoke, which blocks
    ''' the worker until the viewer is shown. obj(0) is the report and obj(1) its parameter fields.
    ''' </summary>
    Private Sub ReportDelegateComplete(ByVal obj() As Object)
        If Me.InvokeRequired Then
            Dim ObjReportDlgt As New ReportCompleteHandler(AddressOf ReportDelegateComplete)
            ' The array is wrapped in another array so Invoke passes it as the single argument
            ' instead of spreading its two items as two arguments.
            Me.Invoke(ObjReportDlgt, New Object() {obj})
        Else
            FrmViewer = New FrmReportView
            FrmViewer.crvViewer.ParameterFieldInfo = obj(1)
            FrmViewer.crvViewer.ReportSource = CType(obj(0), ReportClass)

            FrmViewer.Show()
        End If
    End Sub

    ''' <summary>
    ''' With several entities included, the filter is reset and locked, because the asset and asset
    ''' class lists are built only from the current entity.
    ''' </summary>
    Private Sub SetMultipleEntityEvent() Handles FrmToolReport.MultipleEntity
        LoadDefaults()
        cbxFilterBy.Enabled = False
        LblInfo.Text = "Some of the report options has been disabled." & vbNewLine & _
         "To enable these options please include only " & _
         GlobalValues.CurrentEntity.Name & " from the first page."
    End Sub
    Private Sub SetSingleEntityEvent() Handles FrmToolReport.SingleEntity
        LoadDefaults()
        cbxFilterBy.Enabled = True
    End Sub
    ''' <summary>
    ''' Index 0 of both combos is the prompt that ValidateUserInterface rejects, so the defaults
    ''' choose index 1. Changing cbxFilterBy's index also fires its handler, which rebuilds the
    ''' selection list.
    ''' </summary>
    Private Sub LoadDefaults()
        cbxFilterBy.SelectedIndex = 1
        cbxSortBy.SelectedIndex = 1
        LblInfo.Text = ""
    End Sub
    Private Sub ReportComplete(ByVal RptReport As ReportClass, ByVal Fields As CrystalDecisions.Shared.ParameterFields)
        Dim ArgReportArgs As New ProcessReportEventArgs(RptReport, Fields)
        RaiseEvent ReportShow(Me, ArgReportArgs)
    End Sub

    ''' <summary>
    ''' The setter writes captions to controls, so it must run after InitializeComponent. Values
    ''' other than the two handled cases leave the captions unchanged.
    ''' </summary>
    Public Property PanelType() As DividendDistributionType
        Get
            Return enuType
        End Get
        Set(ByVal value As DividendDistributionType)
            enuType = value

            Select Case enuType
                Case DividendDistributionType.Dividend
                    chkDividendReport.Text = "Dividends Report"
                    btnGenerateDividendReport.Text = "Generate Dividends Report"
                Case DividendDistributionType.Distribution
                    chkDividendReport.Text = "Distributions Report"
                    btnGenerateDividendReport.Text = "Generate Distributions Report"
            End Select
        End Set
    End Property
#End Region

#Region "User Interface Sub Routines"
    ''' <summary>
    ''' Relies on PanelType having been set in the constructor. The implicit conversion of FindForm
    ''' requires the host to be a FrmReportTool; assigning it here wires up its entity events.
    ''' </summary>
    Private Sub DividendPanel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If PanelType = DividendDistributionType.Dividend Then
            Utilities.CascadeHelp(Me, "DividendsReport.htm")
        Else
            Utilities.CascadeHelp(Me, "DistributionsReport.htm")
        End If
        LoadDefaults()
        FrmToolReport = Me.FindForm()
    End Sub

    ''' <summary>
    ''' Rebuilds the criteria list for the chosen filter. For any other filter the list stays empty
    ''' and disabled, so GetDataObject sends an empty criteria string.
    ''' </summary>
    Private Sub cbxFilterBy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxFilterBy.SelectedIndexChanged
        Dim ObjAst As Asset
        Dim ObjAC As AssetClass

        'Clear Contents for a new population
        cbxFilterSelection.Items.Clear()
        'Disable the Filter Selection, will be 
        'enabled if user selects Asset/AssetClass
        'as a filter
        cbxFilterSelection.Enabled = False

        'If filter has been selected to be Asset
        If cbxFilterBy.SelectedItem.Equals("Asset") Then
            'Enable the filter selection
            cbxFilterSelection.Enabled = True
            ' The prompt at index 0 is rejected by ValidateUserInterface while this list is
            ' enabled.
            cbxFilterSelection.Items.Add("-- Select --")

            'Cycle through the assets of current entity
            For Each ObjAst In GlobalValues.CurrentEntity.AssetCollection.Items
                'Only financial assets that isnt cash have dividends
                If TypeOf ObjAst Is FinancialBase AndAlso TypeOf ObjAst IsNot Cash Then
                    'No Duplicates
                    If Not cbxFilterSelection.Items.Contains(CType(ObjAst, FinancialBase).Code) Then
                        ' Codes are stored as plain strings and passed straight through as the
                        ' criteria. A code held by several assets appears only once.
                        cbxFilterSelection.Items.Add(CType(ObjAst, FinancialBase).Code)
                    End If
                End If
            Next

            ' Starts on the prompt so the user must choose explicitly.
            cbxFilterSelection.SelectedIndex = 0

        ElseIf cbxFilterBy.SelectedItem.Equals("Asset Class") Then
            'Enable the filter selection
            cbxFilterSelection.Enabled = True
            cbxFilterSelection.Items.Add("-- Select --")

            'Cycle through the asset classes of current entity
            For Each ObjAC In GlobalValues.CurrentEntity.AssetClassCollection.Items
                If ObjAC.IsFinancial AndAlso Not ObjAC.Undefined Then
                    ' Asset classes are stored as objects and shown through their string form;
                    ' GetDataObject sends their Number as the criteria, not the displayed text.
                    cbxFilterSelection.Items.Add(ObjAC)
                End If
            Next

            cbxFilterSelection.SelectedIndex = 0

        End If
    End Sub

    Private Sub SetWaitCursor()
        If Me.InvokeRequired Then
            Dim DelegateSet As New SetCursor(AddressOf SetWaitCursor)
            Me.Invoke(DelegateSet)
        Else
            Me.Cursor = Cursors.WaitCursor
        End If
    End Sub
    ''' <summary>
    ''' Can be called from either thread; Invoke blocks the caller until the UI thread has changed
    ''' the cursor.
    ''' </summary>
    Private Sub SetDefaultCursor()
        If Me.InvokeRequired Then
            Dim DelegateSet As New SetCursor(AddressOf SetDefaultCursor)
            Me.Invoke(DelegateSet)
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Aborting the worker raises ThreadAbortException inside ExecuteThreadedReport. Its handler
    ''' sets ReportCrashed, so GenerateReport skips the remaining entities.
    ''' </summary>
    Private Sub ReportAborted() Handles FrmPrg.Aborted
        SetDefaultCursor()
        If Me.ObjReportTh IsNot Nothing AndAlso ObjReportTh.IsAlive Then
            ObjReportTh.Abort()
        End If
    End Sub
#End Region

#Region "UI Threading Methods"
    ''' <summary>
    ''' Validates the options, then reports each included entity one at a time, waiting for each
    ''' worker to finish before loading the next entity.
    ''' </summary>
    Private Sub GenerateReport()
        'Validate currently selected criteria before generating the report
        If Not ValidateUserInterface() Then
            Return
        End If

        ' Cleared so a failure in a previous run does not skip every entity in this one.
        ReportCrashed = False
        Dim EntCurrent As Entity
        Dim EntDef As EntityDefinition
        Dim EntTemp As Entity

        ' Set before the entity count is checked, which is why the empty branch below restores the
        ' default cursor.
        Me.Cursor = Cursors.WaitCursor

        If ArrIncluded.Count >= 1 Then
            ' Saved so the current entity can be restored after the loop replaces it for each
            ' reported entity.
            EntCurrent = GlobalValues.CurrentEntity

            FrmPrg = New FrmReportProgress("Generating " & ReportName)
            FrmPrg.HideCancel()
            FrmPrg.Show()
            FrmPrg.UpdateSetProgress("Starting...")

            For Each EntDef In ArrIncluded

                If Not ReportCrashed Then
                    ' Cancel stays hidden while the entity loads and is shown only once a worker
                    ' exists to abort.
                    FrmPrg.HideCancel()

                    EntTemp = DataController.LoadEntity(EntDef, False)

                    FrmPrg.UpdateSetProgress(ReportName & " For: " & _
                    EntTemp.Name)

                    ' The worker formats the heading dates with GlobalValues.CurrentEntity's
                    ' culture, so the current entity must be the one being reported.
                    GlobalValues.CurrentEntity = EntTemp

                    ObjReportTh = New System.Threading.Thread(AddressOf Me.ExecuteThreadedReport)

                    ' This is read on the UI thread before the thread starts, because the worker
                    ' only reads ObjReportOptions and must not touch the combo boxes itself.
                    ObjReportOptions = GetDataObject()

                    ' A background thread does not keep the process alive if the application
                    ' closes mid-report.
                    ObjReportTh.IsBackground = True

                    ' The loaded entity arrives in ExecuteThreadedReport as ArgObject.
                    ObjReportTh.Start(EntTemp)

                    FrmPrg.ShowCancel()

                    ' Pumping messages keeps the progress form live and lets the worker's Invoke
                    ' calls (viewer, cursor) run. Blocking this thread outright would leave those
                    ' calls waiting forever.
                    While ObjReportTh.IsAlive
                        Application.DoEvents()
                    End While
                End If
            Next

            SetDefaultCursor()
            FrmPrg.UpdateSetComplete()
            ' Restores the entity that was current before the run, including after a skipped or
            ' failed entity.
            GlobalValues.CurrentEntity = EntCurrent
        Else
            SetDefaultCursor()
            MessageBox.Show("No entity has been selected to report on." & vbNewLine & _
                "Please select an entity and try again.", _
                "Entity Not Selected", _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and reads only the option snapshot, never the controls. All
    ''' outcomes end the thread; every failure or empty result sets ReportCrashed.
    ''' </summary>
    Private Sub ExecuteThreadedReport(ByVal ArgObject As Object)
        Try
            ' These indexes must match the order built by GetDataObject.
            Dim StrFilter As String = ObjReportOptions(0).ToString
            Dim StrCriteria As String = ObjReportOptions(1).ToString
            Dim StrSort As String = ObjReportOptions(2).ToString
            Dim DateFrom As Date = CDate(ObjReportOptions(3))
            Dim DateTo As Date = CDate(ObjReportOptions(4))
            ' This local shadows the field of the same name. It comes from the ObjReportOptions snapshot,
            ' not from the panel.
            Dim enuType As DividendDistributionType = CInt(ObjReportOptions(5))
            Dim EntReporting As Entity = ArgObject

            'Generate the transaction information for the report
            Dim ds As DividendSet = DividendInfo.GetDividendDistributionDataSet(EntReporting, FrmPrg, DateFrom, DateTo, StrFilter, StrCriteria, StrSort, enuType)

            ' A missing data set and an empty one (below) get the same message. Both set
            ' ReportCrashed, so later entities in the loop are not reported.
            If ds Is Nothing Then
                Me.FrmPrg.UpdateSetComplete()
                SetDefaultCursor()
                If PanelType = DividendDistributionType.Dividend Then
                    MessageBox.Show("There are no dividend records matching the defined criteria.", "No Dividends.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    MessageBox.Show("There are no distribution records matching the defined criteria.", "No Distribution.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                ReportCrashed = True
                Return
            End If

            If ds.Tables(0).Rows.Count = 0 Then
                Me.FrmPrg.UpdateSetComplete()
                SetDefaultCursor()
                If PanelType = DividendDistributionType.Dividend Then
                    MessageBox.Show("There are no dividend records matching the defined criteria.", "No Dividends.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    MessageBox.Show("There are no distribution records matching the defined criteria.", "No Distribution.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                ReportCrashed = True
                Return
            End If

            ' The report is bound to the data set here, on the worker; only the finished object
            ' crosses to the UI thread.
            Dim RptReport As New DividendReport
            RptReport.SetDataSource(ds)

            Dim StrSubHeading As New System.Text.StringBuilder

            ' Worked example: filter "Asset" with criteria "ABC" and sort "Code" gives "From
            ' <start> to <end>. Filtered by: Asset is ABC. Sorted by: Code. ". With "No Filter"
            ' the middle part becomes "Filtered by: No Filter. ".
            StrSubHeading.Append("From " & DateFrom.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & " to " & DateTo.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & ". ")
            StrSubHeading.Append("Filtered by: " & StrFilter)

            ' With no real filter, or the prompt still selected, the criteria clause is left out.
            If Not StrFilter.Equals("No Filter") AndAlso Not StrFilter.Equals("-- Select --") Then
                StrSubHeading.Append(" is " & StrCriteria & ". ")
            Else
                StrSubHeading.Append(". ")
            End If

            StrSubHeading.Append("Sorted by: " & StrSort & ". ")

            Me.FrmPrg.UpdateSetProgress("Finishing...")

            Dim ParameterFields As New CrystalDecisions.Shared.ParameterFields
            Dim ParameterField As New CrystalDecisions.Shared.ParameterField

            ' The header comes from the enum name: Dividend gives "Dividends Report" and
            ' Distribution gives "Distributions Report".
            ParameterField.ParameterFieldName = "Header"
            Dim ParameterDiscrete As New CrystalDecisions.Shared.ParameterDiscreteValue
            ParameterDiscrete.Value = enuType.ToString() & "s Report"
            ParameterField.CurrentValues.Add(ParameterDiscrete)
            ParameterFields.Add(ParameterField)

            ParameterField = New CrystalDecisions.Shared.ParameterField
            ParameterField.ParameterFieldName = "SubHeader"
            ParameterDiscrete = New CrystalDecisions.Shared.ParameterDiscreteValue
            ParameterDiscrete.Value = StrSubHeading.ToString
            ParameterField.CurrentValues.Add(ParameterDiscrete)
            ParameterFields.Add(ParameterField)

            ParameterField = New CrystalDecisions.Shared.ParameterField
            ' False marks the standalone report; GetReportObject and GetEmptyReportParaFields send
            ' True.
            ParameterField.ParameterFieldName = "BlnSubReport"
            ParameterDiscrete = New CrystalDecisions.Shared.ParameterDiscreteValue
            ParameterDiscrete.Value = False
            ParameterField.CurrentValues.Add(ParameterDiscrete)
            ParameterFields.Add(ParameterField)

            ' "Done..." is shown only after the viewer opens, because the call blocks until the UI
            ' thread returns.
            ReportDelegateComplete(New Object() {RptReport, ParameterFields})
            Me.FrmPrg.UpdateSetProgress("Done...")
        Catch tae As Threading.ThreadAbortException
            ReportCrashed = True
            FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
        Catch ioe As InvalidOperationException

            ReportCrashed = True
            FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
            My.MyApplication.DisplayError(ioe.ToString & Environment.NewLine & ioe.StackTrace)

        Catch ex As Exception

            ReportCrashed = True
            FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
            My.MyApplication.DisplayError(ex.ToString & Environment.NewLine & ex.StackTrace)

        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Ignores clicks while a worker is still running. It re-reads the host form's included
    ''' entities on every run.
    ''' </summary>
    Private Sub btnGenerateDividendReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerateDividendReport.Click
        If Me.ObjReportTh IsNot Nothing AndAlso Me.ObjReportTh.IsAlive Then Exit Sub
        ArrIncluded = FrmToolReport.Included()
        GenerateReport()
    End Sub

    ''' <summary>
    ''' Sets the panel type after the designer creates the controls, because the setter writes their
    ''' captions.
    ''' </summary>
    Public Sub New(ByVal argPanelType As DividendDistributionType)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.    
        PanelType = argPanelType

    End Sub

#Region "Interface Methods"
    ''' <summary>
    ''' Tells the batch caller whether this report is ticked for inclusion.
    ''' </summary>
    Public Function CheckReportToInclude() As Boolean Implements ValidateAndReturnDataSet.CheckReportToInclude
        Return chkDividendReport.Checked
    End Function
    ''' <summary>
    ''' Reads the controls, so it must run on the UI thread. It both stores and returns the six-item
    ''' snapshot.
    ''' </summary>
    Public Function GetDataObject() As Object() Implements ValidateAndReturnDataSet.GetDataObject
        Dim StrFilter As String = cbxFilterBy.SelectedItem.ToString()
        Dim StrFilterCriteria As String = ""

        If TypeOf cbxFilterSelection.SelectedItem Is String Then
            StrFilterCriteria = cbxFilterSelection.SelectedItem.ToString
        ElseIf TypeOf cbxFilterSelection.SelectedItem Is AssetClass Then
            ' An asset class filter sends the class Number as criteria; a plain string (an asset
            ' code or the prompt) is sent as is.
            StrFilterCriteria = CType(cbxFilterSelection.SelectedItem, AssetClass).Number
        End If

        Dim StrSortBy As String = cbxSortBy.SelectedItem.ToString

        ObjReportOptions = New Object() {StrFilter, StrFilterCriteria, StrSortBy, _
        dclStartDate.DateValue, dclEndDate.DateValue, PanelType}

        Return ObjReportOptions
    End Function
    ''' <summary>
    ''' Returns the same three parameter names as GetReportObject, with blank headers and the
    ''' sub-report flag set.
    ''' </summary>
    Public Function GetEmptyReportParaFields() As CrystalDecisions.Shared.ParameterFields Implements ValidateAndReturnDataSet.GetEmptyReportParaFields

        Dim ParameterFields As New CrystalDecisions.Shared.ParameterFields
        Dim ParameterField As New CrystalDecisions.Shared.ParameterField

        ParameterField.ParameterFieldName = "Header"
        Dim ParameterDiscrete As New CrystalDecisions.Shared.ParameterDiscreteValue
        ParameterDiscrete.Value = ""
        ParameterField.CurrentValues.Add(ParameterDiscrete)
        ParameterFields.Add(ParameterField)

        ParameterField = New CrystalDecisions.Shared.ParameterField
        ParameterField.ParameterFieldName = "SubHeader"
        ParameterDiscrete = New CrystalDecisions.Shared.ParameterDiscreteValue
        ParameterDiscrete.Value = ""
        ParameterField.CurrentValues.Add(ParameterDiscrete)
        ParameterFields.Add(ParameterField)

        ParameterField = New CrystalDecisions.Shared.ParameterField
        ParameterField.ParameterFieldName = "BlnSubReport"
        ParameterDiscrete = New CrystalDecisions.Shared.ParameterDiscreteValue
        ParameterDiscrete.Value = True
        ParameterField.CurrentValues.Add(ParameterDiscrete)
        ParameterFields.Add(ParameterField)

        Return ParameterFields
    End Function
    Public Function GetReportName() As String Implements ValidateAndReturnDataSet.GetReportName
        Return ReportName
    End Function
    ''' <summary>
    ''' Batch counterpart of ExecuteThreadedReport. It runs synchronously in the caller's thread
    ''' with the caller's option array and progress form. It returns Nothing for a missing data set
    ''' or any error, shows no message for empty data, and does not check the row count.
    ''' </summary>
    Public Function GetReportObject(ByVal ArgEntity As Entity, ByVal ArgObject() As Object, ByRef ArgFrmPrg As FrmReportProgress, _
    ByVal ArrEntity As ArrayList) As SubReportDataSetFields Implements ValidateAndReturnDataSet.GetReportObject
        Try
            Dim StrFilter As String = ArgObject(0).ToString
            Dim StrCriteria As String = ArgObject(1).ToString
            Dim StrSort As String = ArgObject(2).ToString
            Dim DateFrom As Date = CDate(ArgObject(3))
            Dim DateTo As Date = CDate(ArgObject(4))
            Dim enuDType As DividendDistributionType = CInt(ArgObject(5))

            'Generate the transaction information for the report
            Dim ds As DividendSet = Nothing
            ' Errors from the data layer are displayed; errors later in the method are swallowed
            ' by the outer handler, which also returns Nothing.
            Try
                ds = DividendInfo.GetDividendDistributionDataSet(ArgEntity, ArgFrmPrg, DateFrom, DateTo, StrFilter, StrCriteria, StrSort, enuDType)
            Catch ex As Exception
                My.MyApplication.DisplayError(ex.ToString & Environment.NewLine & ex.StackTrace)
                Return Nothing
            End Try


            If ds Is Nothing Then
                Return Nothing
            End If


            Dim StrSubHeading As New System.Text.StringBuilder

            ' Dates are formatted with GlobalValues.CurrentEntity's culture, not ArgEntity's.
            StrSubHeading.Append("From " & DateFrom.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & " to " & DateTo.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & ". ")
            StrSubHeading.Append("Filtered by: " & StrFilter)

            If Not StrFilter.Equals("No Filter") AndAlso Not StrFilter.Equals("-- Select --") Then
                StrSubHeading.Append(" is " & StrCriteria & ". ")
            Else
                StrSubHeading.Append(". ")
            End If

            StrSubHeading.Append("Sorted by: " & StrSort & ". ")

            ArgFrmPrg.UpdateSetProgress("Finishing...")

            Dim ParameterFields As New CrystalDecisions.Shared.ParameterFields
            Dim ParameterField As New CrystalDecisions.Shared.ParameterField

            ParameterField.ParameterFieldName = "Header"
            Dim ParameterDiscrete As New CrystalDecisions.Shared.ParameterDiscreteValue
            ParameterDiscrete.Value = enuDType.ToString() & "s Report"
            ParameterField.CurrentValues.Add(ParameterDiscrete)
            ParameterFields.Add(ParameterField)

            ParameterField = New CrystalDecisions.Shared.ParameterField
            ParameterField.ParameterFieldName = "SubHeader"
            ParameterDiscrete = New CrystalDecisions.Shared.ParameterDiscreteValue
            ParameterDiscrete.Value = StrSubHeading.ToString
            ParameterField.CurrentValues.Add(ParameterDiscrete)
            ParameterFields.Add(ParameterField)

            ParameterField = New CrystalDecisions.Shared.ParameterField
            ParameterField.ParameterFieldName = "BlnSubReport"
            ParameterDiscrete = New CrystalDecisions.Shared.ParameterDiscreteValue
            ParameterDiscrete.Value = True
            ParameterField.CurrentValues.Add(ParameterDiscrete)
            ParameterFields.Add(ParameterField)


            ' Pairs the data set with its parameters so the batch caller can bind this report as a
            ' sub-report.
            Return New SubReportDataSetFields(ds, ParameterFields)

        Catch ex As Exception

            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Only the start and end dates are used. A date equal to Nothing (the default Date) keeps the
    ''' control's current value, and the remaining arguments are ignored.
    ''' </summary>
    Public Sub SetDefaultOptions(ByVal ArgDateFrom As Date, ByVal ArgDateTo As Date, ByVal ArgDateAsAt As Date, Optional ByVal ArgBlnHideAccountNumber As String = "", Optional ByVal ArgBlnIncludeCash As String = "", Optional ByVal ArgBlnIncludeNotes As String = "") Implements ValidateAndReturnDataSet.SetDefaultOptions
        'Me will set the default date
        If ArgDateFrom <> Nothing Then
            dclStartDate.DateValue = ArgDateFrom
        End If

        If ArgDateTo <> Nothing Then
            dclEndDate.DateValue = ArgDateTo
        End If
    End Sub
    Public Sub SetIncludeInBatchReport(ByVal ArgBlnInclude As Boolean) Implements ValidateAndReturnDataSet.SetIncludeInBatchReport
        chkDividendReport.Checked = ArgBlnInclude
    End Sub
    ''' <summary>
    ''' Checks in order and stops at the first failure: it shows a message, focuses or drops down
    ''' the offending control, and returns False.
    ''' </summary>
    Public Function ValidateUserInterface() As Boolean Implements ValidateAndReturnDataSet.ValidateUserInterface
        If dclStartDate.DateValue = Nothing Then
            MessageBox.Show("Please enter a start date for the report.", "No start date entered.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dclStartDate.vtxDay.Focus()
            Return False
        End If

        If dclEndDate.DateValue = Nothing Then
            MessageBox.Show("Please enter an end date for the report.", "No end date entered.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dclEndDate.vtxDay.Focus()
            Return False
        End If

        If cbxFilterBy.SelectedIndex = 0 Then
            MessageBox.Show("Please select a filter, or select ""No Filter""", "Please select a filter", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cbxFilterBy.DroppedDown = True
            Return False
        End If

        ' The criteria list is checked only while enabled, which is when the filter is Asset or
        ' Asset Class.
        If cbxFilterSelection.Enabled AndAlso cbxFilterSelection.SelectedIndex = 0 Then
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
