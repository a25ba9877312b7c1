' Builds a combined report for one or more entities from the report panels on this form,
' optionally exporting each as a PDF and showing it on screen. On Load the report panels are
' stacked into their tab pages, and every panel except the transaction panel is also kept in
' ArrControlsAdded. Generating runs in this order: ValidateInput gathers the chosen panels, their
' data objects and the report order, then each included entity runs in turn on a background
' thread. That thread fills per-report datasets in GetAllReportObjects and binds them to
' subreports, the table of contents and parameters. ReportDelegateComplete then moves back to the
' UI thread to export and display the finished document.
Imports System.IO
Imports System.Text
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Threading

Public Class FrmReportTool
    ''' <summary>
    ''' Mirrors the items of lstAvailable as EntityDefinition objects, and is kept in step with the
    ''' list box by every include and exclude handler.
    ''' </summary>
    Private ArrAvailable As ArrayList
    ''' <summary>
    ''' Mirrors lstIncluded and drives generation: each EntityDefinition here is loaded and reported
    ''' in turn.
    ''' </summary>
    Private ArrIncluded As ArrayList
    ''' <summary>
    ''' Used with Invoke so the cursor methods can be called from the report thread and still run on
    ''' the UI thread.
    ''' </summary>
    Private Delegate Sub SetCursor()
    ''' <summary>
    ''' Raised when more than one entity is included, or when the only included entity is not the
    ''' current entity.
    ''' </summary>
    Public Event MultipleEntity()
    Public Event SingleEntity()
    Public Event EntityListChanged()
    ''' <summary>
    ''' Backs SelectedEntity; nothing in this class reads it beyond the property.
    ''' </summary>
    Private EntSelectedEntity As Entity
    ''' <summary>
    ''' Keyed by panel control, valued by the data object that panel returned for the run; only
    ''' panels marked for inclusion that passed validation get an entry.
    ''' </summary>
    Private HshDataObjectTable As Hashtable
    ''' <summary>
    ''' Keyed by report name and rebuilt for each entity; a Nothing value marks a report whose panel
    ''' returned no data object.
    ''' </summary>
    Private HshReportDataSetTable As Hashtable
    ''' <summary>
    ''' Keyed by report name, holding the ParameterFields applied to that subreport; it is built
    ''' once per run and entries are replaced per entity by GetAllReportObjects.
    ''' </summary>
    Private HshReportParameterTable As Hashtable
    ''' <summary>
    ''' Panels that take part in batch reporting, in the order they were stacked; default options,
    ''' validation and report order all walk this list.
    ''' </summary>
    Private ArrControlsAdded As ArrayList
    ''' <summary>
    ''' Names of every batch panel in stacking order, included or not, which fixes the order in
    ''' which subreports are bound.
    ''' </summary>
    Private ArrOrderedBatchReport As ArrayList
    ''' <summary>
    ''' WithEvents so its Aborted event reaches ReportAborted; the report thread also updates it
    ''' directly while it runs.
    ''' </summary>
    Private WithEvents FrmPrg As FrmReportProgress
    Private BlnReportFailed As Boolean
    Private ArrEntityList As ArrayList
    ''' <summary>
    ''' Takes an array holding the report document, its parameter fields and the entity name, in
    ''' that order.
    ''' </summary>
    Private Delegate Sub ReportCompleteHandler(ByVal obj() As Object)
    ''' <summary>
    ''' Worker thread for the entity being reported; the UI loop waits on IsAlive and ReportAborted
    ''' can abort it.
    ''' </summary>
    Private ObjReportTh As Thread
    Private FrmViewer As FrmReportView
    ''' <summary>
    ''' Names of reports the user ticked, used to tell a failed included report apart from one that
    ''' was never selected.
    ''' </summary>
    Private ArrReportIncluded As ArrayList
    ''' <summary>
    ''' One line per failed included subreport, as "entity: report", reset at the start of each run.
    ''' </summary>
    Private StrFailedReports As StringBuilder
    Private StrNoRecordReports As StringBuilder

    Public Property ReportIncluded() As ArrayList
        Set(ByVal value As ArrayList)
            ArrReportIncluded = value
        End Set
        Get
            Return ArrReportIncluded
        End Get
    End Property

    Public Property SelectedEntity() As Entity
        Get
            Return EntSelectedEntity
        End Get
        Set(ByVal Value As Entity)
            EntSelectedEntity = Value
        End Set
    End Property

    Public Property EntityList() As ArrayList
        Get
            Return ArrEntityList
        End Get
        Set(ByVal Value As ArrayList)
            ArrEntityList = Value
        End Set
    End Property

    Public Property ReportFailed() As Boolean
        Get
            Return BlnReportFailed
        End Get
        Set(ByVal Value As Boolean)
            BlnReportFailed = Value
        End Set
    End Property

    Public Property Available() As ArrayList
        Get
            Return ArrAvailable
        End Get
        Set(ByVal Value As ArrayList)
            ArrAvailable = Value
        End Set
    End Property

    Public Property Included() As ArrayList
        Get
            Return ArrIncluded
        End Get
        Set(ByVal Value As ArrayList)
            ArrIncluded = Value
        End Set
    End Property

    ''' <summary>
    ''' When called from the report thread, Invoke re-enters this same method on the UI thread, so
    ''' the cursor is always changed on the thread that owns the form.
    ''' </summary>
    Private Sub SetWaitCursor()
        If Me.InvokeRequired Then
            Dim _setCursorDel As New SetCursor(AddressOf SetWaitCursor)
            Me.Invoke(_setCursorDel)
        Else
            Me.Cursor = Cursors.WaitCursor
        End If
    End Sub

    Private Sub SetDefaultCursor()
        If Me.InvokeRequired Then
            Dim _setCursorDel As New SetCursor(AddressOf SetDefaultCursor)
            Me.Invoke(_setCursorDel)
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Runs when the progress form reports a cancel; aborting the worker makes it land in its
    ''' ThreadAbortException handler, which closes the progress form.
    ''' </summary>
    Private Sub ReportAborted() Handles FrmPrg.Aborted
        SetDefaultCursor()
        If Not ObjReportTh Is Nothing AndAlso ObjReportTh.IsAlive Then
            ObjReportTh.Abort()
        End If
    End Sub

    ''' <summary>
    ''' Called at the end of ExecuteThreadedBatchReport on the worker thread, so the first pass only
    ''' forwards the call to the UI thread and the Else branch does the work there.
    ''' </summary>
    Private Sub ReportDelegateComplete(ByVal obj() As Object)
        'Need to determine if the control is on the same thread, or whether we need to call Invoke, which will call 
        'the same function but on the UI thread
        If InvokeRequired Then
            ' The array is wrapped in a new Object array so Invoke passes it as one argument
            ' instead of spreading its elements into three arguments.
            Dim _reportCompleteDel As New ReportCompleteHandler(AddressOf ReportDelegateComplete)
            'This means we need to call Invoke to let the UI thread pick it up, and then call the procedure
            'on the UI thread rather than this background thread
            Invoke(_reportCompleteDel, New Object() {obj})
        Else
            'Configure viewer and add report document to it
            FrmViewer = New FrmReportView
            ' The parameter values built on the worker are copied onto the report by name; a name
            ' the report does not define would fail at the lookup on the report's ParameterFields.
            Dim Params As ParameterFields = CType(obj.GetValue(1), ParameterFields)
            Dim _param As ParameterField
            Dim _report As BatchReportDesign = CType(obj.GetValue(0), BatchReportDesign)
            For Each _param In Params
                _report.ParameterFields(_param.Name).CurrentValues = _param.CurrentValues
            Next
            FrmViewer.crvViewer.ReportSource = _report
            ' Export runs before display, so an export error message shows up before the viewer
            ' opens.
            If ChkExportFiles.Checked Then
                Dim entityname As String = CStr(obj.GetValue(2))
                ExportFiles(CType(obj.GetValue(0), BatchReportDesign), entityname)
            End If

            ' When viewing, the viewer owns the report and ViewerClosed releases it; otherwise the
            ' report is detached from the viewer and released at once.
            If ChkViewScreen.Checked = True Then
                AddHandler FrmViewer.FormClosed, AddressOf ViewerClosed
                FrmViewer.Show()
            Else
                FrmViewer.crvViewer.ReportSource = Nothing
                FrmViewer.Dispose()
                _report.Close()
                _report.Dispose()
            End If
        End If
    End Sub

    Private Sub ExportFiles(ByVal ArgObjReport As BatchReportDesign, ByVal ArgEntityName As String)
        If ChkExportFiles.Checked Then
            ' Any export error is caught and shown, so the caller carries on to the on-screen
            ' view.
            Try
                Dim ExportOpts As ExportOptions = New ExportOptions
                Dim DiskOpts As DiskFileDestinationOptions = New DiskFileDestinationOptions
                Dim pdfOpts As PdfRtfWordFormatOptions = New PdfRtfWordFormatOptions
                With DiskOpts
                    ' The file goes straight into the chosen folder; for folder C:\Out and entity
                    ' Alpha the name is "C:\Out\Batch Report - Alpha-" plus the long form of
                    ' today's date and ".pdf".
                    .DiskFileName = TxtFileDestination.Text & "\Batch Report - " & ArgEntityName & "-" & Today.ToLongDateString & ".pdf"
                End With
                ' The new ExportOptions object is replaced by the report's own options, so the
                ' settings below are applied to the report's instance and then handed to Export.
                ExportOpts = ArgObjReport.ExportOptions
                With ExportOpts
                    .ExportDestinationOptions = DiskOpts
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportFormatType = ExportFormatType.PortableDocFormat
                End With
                ArgObjReport.Export(ExportOpts)
            Catch ex As Exception
                MessageBox.Show("The report for " & ArgEntityName & " could not be exported." & vbNewLine & ex.Message, "Export Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The report source is read before being cleared, and only a ReportDocument is closed and
    ''' disposed; any other kind of source is just detached.
    ''' </summary>
    Private Sub ViewerClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        Dim _viewer As FrmReportView = CType(sender, FrmReportView)
        Dim _doc As ReportDocument = TryCast(_viewer.crvViewer.ReportSource, ReportDocument)
        _viewer.crvViewer.ReportSource = Nothing
        If Not _doc Is Nothing Then
            _doc.Close()
            _doc.Dispose()
        End If
    End Sub


    ''' <summary>
    ''' Runs each time the form is activated, so report data reflects the latest edits; any
    ''' exception from the save is ignored so the form always finishes activating.
    ''' </summary>
    Private Sub FrmReportTool_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            'Save current entity to ensure that the latest entity is already updated.
            Controller.SaveCurrentEntity(False)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub FrmReportTool_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "SelectEntities.htm")
        Utilities.CascadeHelp(tbpOptions, "DefaultOptions.htm")
        Utilities.CascadeHelp(tbpFinancial, "FinancialReports.htm")
        Utilities.CascadeHelp(tbpAssets, "AssetReports.htm")
        Utilities.CascadeHelp(tbpInvestors, "InvestorReports.htm")
        Utilities.CascadeHelp(tbpTransactions, "TransactionReports.htm")

        ' The list must exist before the Create methods run, and all panels must exist before
        ' LoadDefaultOptions pushes dates into them.
        ArrControlsAdded = New ArrayList
        CreateAssetControls()
        CreateTransactionControls()
        CreateFinancialControls()
        CreateInvestorControls()
        LoadAvailableEntities()
        LoadIncludedEntities()
        LoadDefaultOptions()
        tbcReports.SelectedTab = tbpFinancial

    End Sub

    ''' <summary>
    ''' Setting the three dates with handlers attached would call SetDefaultOptions once per date;
    ''' detaching them lets it run once after all three are set.
    ''' </summary>
    Private Sub LoadDefaultOptions()
        'Preventing Default Options Control to throw Date Changed Events
        RemoveHandler DctDateFrom.DateChanged, AddressOf DctDateFrom_DateChanged
        RemoveHandler DctDateTo.DateChanged, AddressOf DctDateTo_DateChanged
        RemoveHandler DctDateAsAt.DateChanged, AddressOf DctDateAsAt_DateChanged
        ' From and To come from the current entity's period and As At from today.
        DctDateFrom.DateValue = GlobalValues.CurrentEntity.StartOfPeriod
        DctDateTo.DateValue = GlobalValues.CurrentEntity.EndOfPeriod
        DctDateAsAt.DateValue = Today.Date
        SetDefaultOptions()
        AddHandler DctDateFrom.DateChanged, AddressOf DctDateFrom_DateChanged
        AddHandler DctDateTo.DateChanged, AddressOf DctDateTo_DateChanged
        AddHandler DctDateAsAt.DateChanged, AddressOf DctDateAsAt_DateChanged
    End Sub

    Private Sub CreateTransactionControls()
        PnlTransactionReports.Controls.Clear()
        AddReportUserControl(PnlTransactionReports, New TransactionPanel)
    End Sub

    Private Sub CreateAssetControls()
        pnlAssetReports.Controls.Clear()
        AddReportUserControl(pnlAssetReports, New AssetSummaryPanel, True)
        AddReportUserControl(pnlAssetReports, New AssetListingWithYieldsPanel, True)
        AddReportUserControl(pnlAssetReports, New AssetPerformancePanel, True)
        AddReportUserControl(pnlAssetReports, New AssetChangeInMarketValuePanel, True)
        AddReportUserControl(pnlAssetReports, New AssetMovementPanel, True)
        AddReportUserControl(pnlAssetReports, New AssetDepreciationSchedulesPanel, True)
    End Sub

    Private Sub CreateFinancialControls()
        pnlFinancial.Controls.Clear()
        AddReportUserControl(pnlFinancial, New ProfitAndLossReportPanel, True)
        AddReportUserControl(pnlFinancial, New BalanceSheetReportPanel, True)
        AddReportUserControl(pnlFinancial, New CashFlowPanel, True)
        AddReportUserControl(pnlFinancial, New DividendPanel(DividendDistributionType.Dividend), True)
        AddReportUserControl(pnlFinancial, New DividendPanel(DividendDistributionType.Distribution), True)
        AddReportUserControl(pnlFinancial, New CapitalGainPanel, True)
        AddReportUserControl(pnlFinancial, New NotesPanel, True)
    End Sub

    Private Sub CreateInvestorControls()
        pnlInvestorReports.Controls.Clear()
        AddReportUserControl(pnlInvestorReports, New InvestorPositionPanel, True)
    End Sub

    ''' <summary>
    ''' Stacks a panel vertically under those already in the destination: with existing panels of
    ''' height 120 and 80, the new one goes at y = 200. Only panels passed True join
    ''' ArrControlsAdded and so take part in batch generation.
    ''' </summary>
    Private Sub AddReportUserControl(ByRef argDestinationPanel As Panel, ByVal argControl As UserControl, Optional ByVal ArgBlnAddToArray As Boolean = False)
        Dim _nextAvailableSpace As Decimal = 0
        Dim _ctl As Control
        For Each _ctl In argDestinationPanel.Controls
            _nextAvailableSpace = _nextAvailableSpace + _ctl.Height
        Next
        argControl.Location = New Point(0, Convert.ToInt32(_nextAvailableSpace))
        argDestinationPanel.Controls.Add(argControl)
        If ArgBlnAddToArray Then
            ArrControlsAdded.Add(argControl)
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lists every registered entity except the current one, matched by name, since the current
    ''' entity starts on the included side.
    ''' </summary>
    Private Sub LoadAvailableEntities()
        lstAvailable.Items.Clear()
        ArrAvailable = New ArrayList
        ' The placeholder text goes only into the list box and not into ArrAvailable.
        If GlobalValues.EntityRegistry.Items.Count = 0 Then
            lstAvailable.Items.Add("(no existing entities)")
            Exit Sub
        Else
            For Each _ent As EntityDefinition In GlobalValues.EntityRegistry.Items
                If Not _ent.Name.Equals(GlobalValues.CurrentEntity.Name) Then
                    lstAvailable.Items.Add(_ent)
                    Available.Add(_ent)
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' Puts the registry entry whose name matches the current entity into the included list; with
    ''' no current entity both lists start empty.
    ''' </summary>
    Private Sub LoadIncludedEntities()

        lstIncluded.Items.Clear()
        ArrIncluded = New ArrayList
        If Not GlobalValues.CurrentEntity Is Nothing Then
            'Add the current entity
            For Each _ent As EntityDefinition In GlobalValues.EntityRegistry.Items
                If _ent.Name.Equals(GlobalValues.CurrentEntity.Name) Then
                    lstIncluded.Items.Add(_ent)
                    Included.Add(_ent)
                    Exit For
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Moves the selected entity across only if it is not already included, then reports the new
    ''' mode. Example: with current entity A included, adding B makes two entries and raises
    ''' MultipleEntity.
    ''' </summary>
    Private Sub btnInclude_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInclude.Click
        Dim _ent As EntityDefinition
        Dim _includedEnt As EntityDefinition

        If Not lstAvailable.SelectedItem Is Nothing Then
            If Not Included.Contains(CType(lstAvailable.SelectedItem, EntityDefinition)) Then
                _ent = CType(lstAvailable.SelectedItem, EntityDefinition)
                lstIncluded.Items.Add(_ent)
                Included.Add(_ent)
                lstAvailable.Items.Remove(_ent)
                Available.Remove(_ent)
            End If
        Else
            MessageBox.Show("Please select an entity to include.", "No entity selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If


        If lstIncluded.Items.Count > 1 Then 'engage multiple
            RaiseEvent MultipleEntity()
        End If

        ' A single included entity that is not the current one still counts as multiple, because
        ' reports will run for an entity other than the one open.
        If lstIncluded.Items.Count = 1 Then 'check if different from current
            _includedEnt = CType(Included(0), EntityDefinition)
            If Not GlobalValues.CurrentEntity.Name.Equals(_includedEnt.Name) Then
                RaiseEvent MultipleEntity()
            End If
        End If


    End Sub

    ''' <summary>
    ''' Moves the selected entity back to the available side.
    ''' </summary>
    Private Sub btnExclude_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExclude.Click
        Dim _ent As EntityDefinition
        Dim _includedEnt As EntityDefinition

        If Not lstIncluded.SelectedItem Is Nothing Then
            _ent = CType(lstIncluded.SelectedItem, EntityDefinition)
            lstIncluded.Items.Remove(_ent)
            Included.Remove(_ent)
            lstAvailable.Items.Add(_ent)
            Available.Add(_ent)
        Else
            MessageBox.Show("Please select an entity to include.", "No entity selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' When one entity remains, SingleEntity is raised, then MultipleEntity as well if that
        ' entity is not the current one, so listeners see the later event last.
        If lstIncluded.Items.Count = 1 Then 'engage single
            RaiseEvent SingleEntity()
        End If

        If lstIncluded.Items.Count = 1 Then 'check if different from current
            _includedEnt = CType(Included(0), EntityDefinition)
            If Not GlobalValues.CurrentEntity.Name.Equals(_includedEnt.Name) Then
                RaiseEvent MultipleEntity()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Copying into Included must happen before lstAvailable is cleared, since the items are read
    ''' from that list box.
    ''' </summary>
    Private Sub btnIncludeAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIncludeAll.Click

        Dim _includedEntity As EntityDefinition

        If Not lstAvailable.Items.Count = 0 Then
            lstIncluded.Items.AddRange(lstAvailable.Items)
            Included.AddRange(lstAvailable.Items)
            lstAvailable.Items.Clear()
            Available.Clear()
        End If

        If lstIncluded.Items.Count > 1 Then 'engage multiple
            RaiseEvent MultipleEntity()
        End If

        If lstIncluded.Items.Count = 1 Then 'check if different from current
            _includedEntity = CType(Included.Item(0), EntityDefinition)
            If Not GlobalValues.CurrentEntity.Name.Equals(_includedEntity.Name) Then
                RaiseEvent MultipleEntity()
            End If

        End If

    End Sub

    ''' <summary>
    ''' SingleEntity is raised even when nothing was included.
    ''' </summary>
    Private Sub BtnExcludeAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExcludeAll.Click
        If Not lstIncluded.Items.Count = 0 Then
            lstAvailable.Items.AddRange(lstIncluded.Items)
            Available.AddRange(lstIncluded.Items)
            lstIncluded.Items.Clear()
            Included.Clear()
        End If
        RaiseEvent SingleEntity()
    End Sub

    ''' <summary>
    ''' Checks display options, export folder and entity selection before any work, then reports
    ''' each included entity one after another. Each entity runs on a worker thread while this loop
    ''' pumps messages.
    ''' </summary>
    Private Sub btnGenerateReports_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGenerateReports.Click

        If ChkViewScreen.Checked = False AndAlso ChkExportFiles.Checked = False Then
            MessageBox.Show("None of the report display options have been selected." & vbNewLine & "Please select at least one of the options in default options page to display the report.", "No Display Option Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If ChkExportFiles.Checked = True Then
            If TxtFileDestination.Text.Trim.Length = 0 Then
                MessageBox.Show("You have selected the export option for the report." & vbNewLine & "Please also specify the file destination", "No File Destination", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        ' The cursor is reset here since an earlier run may have left it as a wait cursor.
        If Included.Count = 0 Then
            SetDefaultCursor()
            MessageBox.Show("No entity has been selected to report on." & vbNewLine & _
                            "Please select an entity and try again.", "Entity Not Selected", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else

            ' Must be reset before ValidateInput, which appends every panel's report name to it.
            ArrOrderedBatchReport = New ArrayList
            If ValidateInput() Then

                ReportFailed = False
                StrFailedReports = New StringBuilder
                StrNoRecordReports = New StringBuilder

                'selected current entity as it is being modified in this thread
                Dim _selectedEntity As Entity = GlobalValues.CurrentEntity
                Me.Cursor = Cursors.WaitCursor
                btnGenerateReports.Enabled = False
                FrmPrg = Nothing

                Try
                    'Construct the Entities
                    EntityList = New ArrayList
                    Dim ent As EntityDefinition
                    Dim _ent As Entity
                    ' Every included entity is loaded up front, so EntityList is complete when it
                    ' is passed to each panel in GetAllReportObjects.
                    For Each ent In Included
                        _ent = DataController.LoadEntity(ent, False)
                        EntityList.Add(_ent)
                    Next

                    FrmPrg = New FrmReportProgress("Generating Batch Report...")
                    FrmPrg.HideCancel()
                    FrmPrg.Show()

                    For Each obj As Entity In EntityList
                        FrmPrg.HideCancel()
                        FrmPrg.UpdateSetMajorTask("Batch Report for: " & obj.Name)
                        FrmPrg.UpdateSetMessageValue("Starting", 0)
                        ' Set before the thread starts because the worker reads
                        ' GlobalValues.CurrentEntity for the report header.
                        GlobalValues.CurrentEntity = obj
                        ObjReportTh = New Thread(AddressOf ExecuteThreadedBatchReport)
                        ObjReportTh.IsBackground = True
                        ObjReportTh.Start(obj)
                        FrmPrg.ShowCancel()
                        ' DoEvents keeps the UI thread pumping so the progress form stays
                        ' responsive and the worker's Invoke calls, which block until the UI runs
                        ' them, can complete.
                        Do While ObjReportTh.IsAlive
                            Application.DoEvents()
                        Loop
                        FrmPrg.UpdateSetProgress("Batch Report Complete For: " & obj.Name)
                    Next
                Catch ex2 As Exception
                    My.MyApplication.DisplayError(ex2.ToString)
                Finally
                    ' Runs on success, error or abort, so the button is re-enabled and the
                    ' original entity and its culture are restored in every case.
                    SetDefaultCursor()
                    btnGenerateReports.Enabled = True
                    If Not FrmPrg Is Nothing Then
                        FrmPrg.UpdateSetComplete()
                    End If
                    'restore current entity to original value
                    'This is needed when the user selected current entity and it was modified in this thread
                    GlobalValues.CurrentEntity = _selectedEntity
                    Application.CurrentCulture = _selectedEntity.CultureInfo
                    Thread.CurrentThread.CurrentCulture = _selectedEntity.CultureInfo
                    ' The Length is an Integer used as a condition, so any non-zero length counts
                    ' as True; these branches choose between failed only, empty only, or both
                    ' lists in one message.
                    If ReportFailed AndAlso StrNoRecordReports.ToString.Trim.Length Then
                        MessageBox.Show("Following sub reports have failed to generate: " & vbCrLf & vbCrLf & _
                                        StrFailedReports.ToString & vbCrLf & vbCrLf & _
                                        "also, Following sub reports had no records to display: " & vbCrLf & vbCrLf & _
                                        StrNoRecordReports.ToString, "Some Reports Failed", _
                                        MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ElseIf ReportFailed Then
                        MessageBox.Show("Following sub reports have failed to generate: " & vbCrLf & vbCrLf & _
                                        StrFailedReports.ToString, "Some Reports Failed", _
                                        MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ElseIf Not ReportFailed AndAlso StrNoRecordReports.ToString.Trim.Length Then
                        MessageBox.Show("Following sub reports had no records to display: " & vbCrLf & vbCrLf & _
                                        StrNoRecordReports.ToString, "Some Reports Failed", _
                                        MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End Try

            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs on the worker thread for one entity. It fetches every selected dataset, binds the
    ''' non-empty ones to their subreports in panel order and fills the table of contents. It then
    ''' sets the section flags and parameters and hands the finished document to
    ''' ReportDelegateComplete.
    ''' </summary>
    Private Sub ExecuteThreadedBatchReport(ByVal ArgObjEntity As Object)

        ' Holds the name of the subreport or parameter being handled, so the general error handler
        ' can show where processing stopped.
        Dim _subReport As String = String.Empty
        Try
            Dim ReportsToInclude As New ArrayList
            Dim _selectedEnt As Entity = CType(ArgObjEntity, Entity)

            GetAllReportObjects(_selectedEnt)
            Dim _batchReportDesign As New BatchReportDesign
            Dim TCS As New TableContentsSet


            ' Worked example: four selected reports of which two carry parameter fields gives a
            ' maximum of 4 + 2 + 3 = 9.
            FrmPrg.UpdateSetMaxValue(HshReportDataSetTable.Keys.Count + HshReportParameterTable.Keys.Count + 3)
            FrmPrg.UpdateSetProgress("Generating All Sub Reports...")
            For Each _obj As String In ArrOrderedBatchReport
                _subReport = _obj
                ' A report that was never ticked also has no entry and reads as Nothing here; only
                ' ticked ones are listed as failed.
                If HshReportDataSetTable(_obj) Is Nothing Then
                    If ReportIncluded.Contains(_obj) Then
                        StrFailedReports.AppendLine(_selectedEnt.Name & ": " & _obj)
                    End If
                    Continue For
                Else
                    ' A dataset whose first table has no rows is listed as empty and left out, so
                    ' its section flag below ends up False.
                    If DirectCast(HshReportDataSetTable.Item(_obj), DataSet).Tables(0).Rows.Count = 0 Then
                        StrNoRecordReports.AppendLine(_selectedEnt.Name & ": " & _obj)
                        Continue For
                    End If
                End If


                'Configure Table of Contents
                FrmPrg.ReportName = _obj
                ' The notes entry is held back and added after the loop, so Notes always comes
                ' last in the table of contents.
                If Not (_obj.Equals(SubReportNames.NotesPanel)) Then
                    Dim _NewRow As DataRow = TCS.TableOfContents.NewRow
                    _NewRow("ReportHeading") = _obj
                    TCS.TableOfContents.Rows.Add(_NewRow)
                End If

                FrmPrg.UpdateSetProgress("Generating Sub Report...")
                Dim _subReportDoc As CrystalDecisions.CrystalReports.Engine.ReportDocument = _
                                        _batchReportDesign.OpenSubreport(_obj)
                _subReportDoc.SetDataSource(DirectCast(HshReportDataSetTable.Item(_obj), DataSet))
                FrmPrg.ReportName = String.Empty
                ' ReportsToInclude collects the subreports that were actually bound, which drives
                ' all the section flags below.
                If Not ReportsToInclude.Contains(_obj) Then
                    ReportsToInclude.Add(_obj)
                End If
            Next

            'Add Notes 
            If ReportsToInclude.Contains(SubReportNames.NotesPanel) Then
                Dim _NewRow As DataRow = TCS.TableOfContents.NewRow
                _NewRow("ReportHeading") = SubReportNames.NotesPanel
                TCS.TableOfContents.Rows.Add(_NewRow)
            End If
            ' AcceptChanges commits the added rows before the dataset is bound to the contents
            ' subreport.
            TCS.AcceptChanges()

            'Done Building the Table of Contents

            'Configure Table Of Contents
            Dim _subTblOfCon As ReportDocument = _batchReportDesign.OpenSubreport("Table Of Contents")
            _subTblOfCon.SetDataSource(TCS)

            'End Table Of Contents

            '*******************************
            'Set the Parameter Fields for Report Printing to Print In Continuous Mode
            '*******************************

            _batchReportDesign.Section4.SectionFormat.EnableNewPageAfter = False
            'Setting Header of the Reporting entity name
            Dim para As New ParameterField
            Dim params As New ParameterFields
            para.ParameterFieldName = "Header"
            Dim pdHead As New ParameterDiscreteValue
            ' Reads the global current entity, which the UI loop set to this same entity before
            ' starting the thread.
            pdHead.Value = GlobalValues.CurrentEntity.Name
            para.CurrentValues.Add(pdHead)
            params.Add(para)

            'Setting Subheader with the prepared date
            para = New ParameterField
            para.ParameterFieldName = "SubHeader"
            pdHead = New ParameterDiscreteValue
            pdHead.Value = "Batch Report: " & Utilities.FormatDateAsString(Today)
            para.CurrentValues.Add(pdHead)
            params.Add(para)

            'Telling the Report that BlnAssetSummary Report is Selected to Include in the Batch Report
            '*******************************
            '               1
            '*******************************
            para = New ParameterField
            para.ParameterFieldName = "BlnAssetSummary"
            pdHead = New ParameterDiscreteValue
            ' Each flag below is True only when its subreport was bound with rows, so failed,
            ' empty and unticked reports all get False.
            If ReportsToInclude.Contains(SubReportNames.AssetSummaryPanel) Then
                pdHead.Value = True
            Else
                pdHead.Value = False
            End If
            para.CurrentValues.Add(pdHead)
            params.Add(para)

            'Telling the Report that BlnAssetYield Report is Selected to Include in the Batch Report
            '*******************************
            '               2
            '*******************************
            para = New ParameterField
            para.ParameterFieldName = "BlnAssetYield"
            pdHead = New ParameterDiscreteValue
            If ReportsToInclude.Contains(SubReportNames.AssetListingWithYieldsPanel) Then
                pdHead.Value = True
            Else
                pdHead.Value = False
            End If
            para.CurrentValues.Add(pdHead)
            params.Add(para)

            'Telling the Report that BlnAssetPerformance Report is Selected to Include in the Batch Report
            '*******************************
            '               3
            '*******************************
            para = New ParameterField
            para.ParameterFieldName = "BlnAssetPerformance"
            pdHead = New ParameterDiscreteValue
            If ReportsToInclude.Contains(SubReportNames.AssetPerformancePanel) Then
                pdHead.Value = True
            Else
                pdHead.Value = False
            End If
            para.CurrentValues.Add(pdHead)
            params.Add(para)

            'Telling the Report that BlnMarketValue Report is Selected to Include in the Batch Report
            '*******************************
            '               4
            '*******************************
            para = New ParameterField
            para.ParameterFieldName = "BlnMarketValue"
            pdHead = New ParameterDiscreteValue
            If ReportsToInclude.Contains(SubReportNames.AssetChangeInMarketValuePanel) Then
                pdHead.Value = True
            Else
                pdHead.Value = False
            End If
            para.CurrentValues.Add(pdHead)
            params.Add(para)

            'Telling the Report that BlnAssetMovement Report is Selected to Include in the Batch Report
            '*******************************
            '               5
            '*******************************
            para = New ParameterField
            para.ParameterFieldName = "BlnAssetMovement"
            pdHead = New ParameterDiscreteValue
            If ReportsToInclude.Contains(SubReportNames.AssetMovementPanel) Then
                pdHead.Value = True
            Else
                pdHead.Value = False
            End If
            para.CurrentValues.Add(pdHead)
            params.Add(para)

            'Telling the Report that BlnAssetDepreciation Report is Selected to Include in the Batch Report
            '*******************************
            '               6
            '*******************************
            para = New ParameterField
            para.ParameterFieldName = "BlnAssetDepreciation"
            pdHead = New ParameterDiscreteValue
            If ReportsToInclude.Contains(SubReportNames.AssetDepreciationSchedulesPanel) Then
                pdHead.Value = True
            Else
                pdHead.Value = False
            End If
            para.CurrentValues.Add(pdHead)
            params.Add(para)

            'Telling the Report that BlnProfitAndLoss Report is Selected to Include in the Batch Report
            '*******************************
            '               7
            '*******************************
            para = New ParameterField
            para.ParameterFieldName = "BlnProfitAndLoss"
            pdHead = New ParameterDiscreteValue
            If ReportsToInclude.Contains(SubReportNames.ProfitAndLossReportPanel) Then
                pdHead.Value = True
            Else
                pdHead.Value = False
            End If
            para.CurrentValues.Add(pdHead)
            params.Add(para)

            'Telling the Report that BlnBalanceSheet Report is Selected to Include in the Batch Report
            '*******************************
            '               8
            '*******************************
            para = New ParameterField
            para.ParameterFieldName = "BlnBalanceSheet"
            pdHead = New ParameterDiscreteValue
            If ReportsToInclude.Contains(SubReportNames.BalanceSheetReportPanel) Then
                pdHead.Value = True
            Else
                pdHead.Value = False
            End If
            para.CurrentValues.Add(pdHead)
            params.Add(para)

            'Telling the Report that BlnCashFlow Report is Selected to Include in the Batch Report
            '*******************************
            '               9
            '*******************************
            para = New ParameterField
            para.ParameterFieldName = "BlnCashFlow"
            pdHead = New ParameterDiscreteValue
            If ReportsToInclude.Contains(SubReportNames.CashFlowPanel) Then
                pdHead.Value = True
            Else
                pdHead.Value = False
            End If
            para.CurrentValues.Add(pdHead)
            params.Add(para)

            'Telling the Report that BlnDividend Report is Selected to Include in the Batch Report
            '*******************************
            '               10
            '*******************************
            para = New ParameterField
            para.ParameterFieldName = "BlnDividend"
            pdHead = New ParameterDiscreteValue
            If ReportsToInclude.Contains(SubReportNames.DividendPanelDividend) Then
                pdHead.Value = True
            Else
                pdHead.Value = False
            End If
            para.CurrentValues.Add(pdHead)
            params.Add(para)

            'Telling the Report that BlnDistribution Report is Selected to Include in the Batch Report
            '*******************************
            '               11
            '*******************************
            para = New ParameterField
            para.ParameterFieldName = "BlnDistribution"
            pdHead = New ParameterDiscreteValue
            If ReportsToInclude.Contains(SubReportNames.DividendPanelDistribution) Then
                pdHead.Value = True
            Else
                pdHead.Value = False
            End If
            para.CurrentValues.Add(pdHead)
            params.Add(para)

            'Telling the Report that BlnCapGain Report is Selected to Include in the Batch Report
            '*******************************
            '               12
            '*******************************
            para = New ParameterField
            para.ParameterFieldName = "BlnCapGain"
            pdHead = New ParameterDiscreteValue
            If ReportsToInclude.Contains(SubReportNames.CapitalGainPanel) Then
                pdHead.Value = True
            Else
                pdHead.Value = False
            End If
            para.CurrentValues.Add(pdHead)
            params.Add(para)

            'Telling the Report that BlnInvestor Report is Selected to Include in the Batch Report
            '*******************************
            '               13
            '*******************************
            para = New ParameterField
            para.ParameterFieldName = "BlnInvestor"
            pdHead = New ParameterDiscreteValue
            If ReportsToInclude.Contains(SubReportNames.MemberPositionPanel) Then
                pdHead.Value = True
            Else
                pdHead.Value = False
            End If
            para.CurrentValues.Add(pdHead)
            params.Add(para)

            'Telling the Report that BlnNotes Report is Selected to Include in the Batch Report
            '*******************************
            '               14
            '*******************************
            para = New ParameterField
            para.ParameterFieldName = "BlnNotes"
            pdHead = New ParameterDiscreteValue
            If ReportsToInclude.Contains(SubReportNames.NotesPanel) Then
                pdHead.Value = True
            Else
                pdHead.Value = False
            End If
            para.CurrentValues.Add(pdHead)
            params.Add(para)

            FrmPrg.UpdateSetProgress("Setting Parameter Fields...")
            ' Applies each subreport's own parameter fields to the named subreport; the key is the
            ' report name, which also names the subreport.
            For Each _key As String In HshReportParameterTable.Keys
                Dim Fields As ParameterFields = DirectCast(HshReportParameterTable.Item(_key), ParameterFields)
                For Each _field As ParameterField In Fields
                    _subReport = _key & " " & _field.Name
                    _batchReportDesign.SetParameterValue(_field.Name, _field.CurrentValues, _key)
                Next
                FrmPrg.ReportName = String.Empty
            Next


            ' Array order must match what ReportDelegateComplete reads: document, header and flag
            ' parameters, then entity name.
            ReportDelegateComplete(New Object() {_batchReportDesign, params, _selectedEnt.Name})

        Catch th As ThreadAbortException
            FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
        Catch ex2 As InvalidOperationException
            FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
        Catch ex As Exception
            FrmPrg.UpdateSetComplete()
            MessageBox.Show(_subReport)
            SetDefaultCursor()
            My.MyApplication.DisplayError(ex.ToString & Environment.NewLine & ex.StackTrace)

        End Try

    End Sub

    ''' <summary>
    ''' Builds the per-run tables from every batch panel and returns True only if at least one
    ''' report is ticked and every ticked panel validates. The first panel that fails validation
    ''' stops the scan and returns False.
    ''' </summary>
    Private Function ValidateInput() As Boolean
        HshDataObjectTable = New Hashtable
        HshReportParameterTable = New Hashtable
        ReportIncluded = New ArrayList
        Dim _ctl As Control
        Dim _reportName As String
        Dim _params As ParameterFields
        For Each _ctl In ArrControlsAdded
            If TypeOf _ctl Is ValidateAndReturnDataSet Then 'It Implements the Interface
                _reportName = DirectCast(_ctl, ValidateAndReturnDataSet).GetReportName
                If DirectCast(_ctl, ValidateAndReturnDataSet).CheckReportToInclude = True Then
                    If Not DirectCast(_ctl, ValidateAndReturnDataSet).ValidateUserInterface Then Return False
                    ' Keyed by control, so each panel contributes at most one data object.
                    HshDataObjectTable.Add(_ctl, DirectCast(_ctl, ValidateAndReturnDataSet).GetDataObject)
                    If Not ReportIncluded.Contains(_reportName) Then
                        ReportIncluded.Add(_reportName)
                    End If
                End If
                ' Added whether or not the panel is ticked, so the order list always covers every
                ' batch panel in stacking order.
                ArrOrderedBatchReport.Add(_reportName)
                ' Panels that supply an empty parameter set get it registered now;
                ' GetAllReportObjects may replace it with filled values per entity.
                If Not DirectCast(_ctl, ValidateAndReturnDataSet).GetEmptyReportParaFields Is Nothing Then
                    _params = DirectCast(_ctl, ValidateAndReturnDataSet).GetEmptyReportParaFields
                    HshReportParameterTable.Add(_reportName, _params)
                End If
            End If
        Next
        If HshDataObjectTable.Keys.Count > 0 Then
            'Validation Check Passes
            Return True
        Else
            'No Reports Are Selected To Be Included in the Batch Report
            MessageBox.Show("Please select one or more reports to generate.", "No Reports Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Asks each selected panel for its dataset and parameter fields for the given entity, also
    ''' passing the progress form and the full entity list. Results are stored by report name for
    ''' ExecuteThreadedBatchReport.
    ''' </summary>
    Private Sub GetAllReportObjects(ByVal ArgEntity As Entity)
        HshReportDataSetTable = New Hashtable
        For Each _key As Control In HshDataObjectTable.Keys
            Dim _reportName As String = DirectCast(_key, ValidateAndReturnDataSet).GetReportName
            FrmPrg.ReportName = _reportName
            Dim _SubReportDataSetFields As SubReportDataSetFields = _
                    DirectCast(_key, ValidateAndReturnDataSet).GetReportObject(ArgEntity, _
                        CType(HshDataObjectTable.Item(_key), Object()), FrmPrg, EntityList)

            ' A Nothing result marks the run as failed and stores a Nothing dataset, which the
            ' binding loop later lists as a failed report.
            If Not _SubReportDataSetFields Is Nothing Then
                HshReportDataSetTable.Add(_reportName, _SubReportDataSetFields.SubreportDataSet)
                ' Returned fields replace any set stored earlier under the same name, including
                ' one left by a previous entity.
                If Not _SubReportDataSetFields.SubReportFields Is Nothing Then
                    If HshReportParameterTable.ContainsKey(_reportName) Then
                        HshReportParameterTable.Remove(_reportName)
                        HshReportParameterTable.Add(_reportName, _SubReportDataSetFields.SubReportFields)
                    Else
                        HshReportParameterTable.Add(_reportName, _SubReportDataSetFields.SubReportFields)
                    End If
                End If
                FrmPrg.ReportName = String.Empty
            Else
                ReportFailed = True
                HshReportDataSetTable.Add(_reportName, Nothing)
            End If

        Next

    End Sub

    ''' <summary>
    ''' Pushes the current From, To and As At dates to every batch panel. Each checkbox handler
    ''' fills only its own option and leaves the other two as empty strings. The transaction panel
    ''' gets only the From and To dates through its own method.
    ''' </summary>
    Private Sub SetDefaultOptions(Optional ByVal ArgHideAccountNumber As String = "", Optional ByVal ArgIncludeCash As String = "", Optional ByVal ArgIncludeNotes As String = "")
        Dim _ctl As Control
        For Each _ctl In ArrControlsAdded
            If TypeOf _ctl Is ValidateAndReturnDataSet Then
                DirectCast(_ctl, ValidateAndReturnDataSet).SetDefaultOptions(DctDateFrom.DateValue, DctDateTo.DateValue, DctDateAsAt.DateValue, ArgHideAccountNumber, ArgIncludeCash, ArgIncludeNotes)
            End If
        Next
        For Each _ctl In PnlTransactionReports.Controls
            If TypeOf _ctl Is TransactionPanel Then
                DirectCast(_ctl, TransactionPanel).ChangeDefaultOptions(DctDateFrom.DateValue, DctDateTo.DateValue)
            End If
        Next
    End Sub


    Private Sub DctDateFrom_DateChanged(ByVal dteDateValue As Date) Handles DctDateFrom.DateChanged
        SetDefaultOptions()

    End Sub



    Private Sub DctDateTo_DateChanged(ByVal dteDateValue As Date) Handles DctDateTo.DateChanged
        SetDefaultOptions()
    End Sub

    Private Sub DctDateAsAt_DateChanged(ByVal dteDateValue As Date) Handles DctDateAsAt.DateChanged
        SetDefaultOptions()
    End Sub

    ''' <summary>
    ''' Passes "True" or "False" as text in the first option position.
    ''' </summary>
    Private Sub chkHideAccountNumber_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHideAccountNumber.CheckedChanged
        If Me.chkHideAccountNumber.Checked Then
            SetDefaultOptions("True")
        Else
            SetDefaultOptions("False")
        End If
    End Sub

    Private Sub ChkIncludeCash_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkIncludeCash.CheckedChanged
        If Me.ChkIncludeCash.Checked Then
            SetDefaultOptions("", "True")
        Else
            SetDefaultOptions("", "False")
        End If
    End Sub

    Private Sub ChkIncludeNotes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkIncludeNotes.CheckedChanged
        If Me.ChkIncludeNotes.Checked Then
            SetDefaultOptions("", "", "True")
        Else
            SetDefaultOptions("", "", "False")
        End If
    End Sub

    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        If fbdExport.ShowDialog = Windows.Forms.DialogResult.OK Then
            TxtFileDestination.Text = fbdExport.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Ticks or unticks every batch panel on the financial tab; the asset and investor versions
    ''' below do the same for their own panels.
    ''' </summary>
    Private Sub SelectUnSelectFinancialReports(ByVal ArgBlnInclude As Boolean)
        Dim _ctl As Control
        For Each _ctl In pnlFinancial.Controls
            If TypeOf _ctl Is ValidateAndReturnDataSet Then
                DirectCast(_ctl, ValidateAndReturnDataSet).SetIncludeInBatchReport(ArgBlnInclude)
            End If
        Next
    End Sub

    Private Sub SelectUnSelectAssetReports(ByVal ArgBlnInclude As Boolean)
        Dim _ctl As Control
        For Each _ctl In pnlAssetReports.Controls
            If TypeOf _ctl Is ValidateAndReturnDataSet Then
                DirectCast(_ctl, ValidateAndReturnDataSet).SetIncludeInBatchReport(ArgBlnInclude)
            End If
        Next
    End Sub

    Private Sub SelectUnSelectInvestorReports(ByVal ArgBlnInclude As Boolean)
        Dim _ctl As Control
        For Each _ctl In pnlInvestorReports.Controls
            If TypeOf _ctl Is ValidateAndReturnDataSet Then
                DirectCast(_ctl, ValidateAndReturnDataSet).SetIncludeInBatchReport(ArgBlnInclude)
            End If
        Next
    End Sub

    Private Sub btnSelectAllFinancial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAllFinancial.Click
        SelectUnSelectFinancialReports(True)
    End Sub

    Private Sub BtnUnSelectAllFinancialtReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUnSelectAllFinancialtReports.Click
        SelectUnSelectFinancialReports(False)
    End Sub

    Private Sub BtnSelectAllAssetReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelectAllAssetReports.Click
        SelectUnSelectAssetReports(True)
    End Sub

    Private Sub BtnUnSelectAllAssetReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUnSelectAllAssetReports.Click
        SelectUnSelectAssetReports(False)
    End Sub

    ''' <summary>
    ''' Writes the defaults group's control settings as a single line, using ";" and "," as
    ''' separators.
    ''' </summary>
    Private Sub btnSaveDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDefaults.Click
        DlgSaveSettings.Filter = "Batch Report Settings File (*.set) | *.set"
        DlgSaveSettings.FilterIndex = 0
        If DlgSaveSettings.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim Writer As New StreamWriter(DlgSaveSettings.FileName)
            Writer.WriteLine(ControlNamesSettingGatherer.Gather(GrpDefaults, ";", ",", False).ToString)
            Writer.Flush()
            Writer.Close()
        End If

    End Sub

    Private Sub btnLoadDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadDefaults.Click
        DlgOpenSettings.Filter = "Batch Report Settings File (*.set) | *.set"
        DlgOpenSettings.FilterIndex = 0
        If DlgOpenSettings.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Must use the same group and separators as the save, or the stored settings will not
            ' line up with the controls.
            ReinstateControlSettings.Reinstate(GrpDefaults, ";", ",", DlgOpenSettings.FileName, False)
        End If
    End Sub

    Private Sub BtnInvestorSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnInvestorSelect.Click
        SelectUnSelectInvestorReports(True)
    End Sub

    Private Sub BtnInvestorUnselect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnInvestorUnselect.Click
        SelectUnSelectInvestorReports(False)
    End Sub

    ''' <summary>
    ''' Only turns sorting on; clearing the box leaves the list sorted.
    ''' </summary>
    Private Sub chkKeepAvailableSorted_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkKeepAvailableSorted.CheckedChanged
        If chkKeepAvailableSorted.Checked = True Then
            lstAvailable.Sorted = True
        End If

    End Sub

    Private Sub chkKeepIncludedSorted_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkKeepIncludedSorted.CheckedChanged
        If chkKeepIncludedSorted.Checked = True Then
            lstIncluded.Sorted = True
        End If
    End Sub
End Class
