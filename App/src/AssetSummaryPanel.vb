' Collects Asset Summary options (asset type, asset class, as-at date, cash and notes flags),
' validates them, and turns them into Crystal Reports datasets and parameter fields. For an
' interactive run, GenerateReport walks the entities listed by the hosting report tool, makes each
' one GlobalValues.CurrentEntity, and runs ExecuteThreadedReport on a background thread while the
' UI thread pumps messages. The worker passes the finished report back to the UI thread through
' ReportDelegateComplete, which opens a viewer. For batch use, a caller reads the options through
' GetDataObject and passes them to GetReportObject, which builds the dataset synchronously with
' sub-report parameters. ObjReportOptions and ReportCrashed are shared between the UI thread and
' the worker, so the options must be stored before the thread starts.
Imports CrystalDecisions.CrystalReports.Engine

Public Class AssetSummaryPanel
    Inherits System.Windows.Forms.UserControl
    Implements ValidateAndReturnDataSet

    ''' <summary>
    ''' Raised only by ReportComplete. Because it is Private, only handlers inside this class can
    ''' subscribe to it.
    ''' </summary>
    Private Event ReportShow(ByVal Sender As Object, ByVal e As ProcessReportEventArgs)

    ''' <summary>
    ''' Progress window used by both the UI thread and the worker. Its Aborted event is the only
    ''' path that stops a running worker thread.
    ''' </summary>
    Private WithEvents FrmPrg As FrmReportProgress
    ''' <summary>
    ''' Hosting form, assigned in the Load handler through FindForm. It supplies the Included entity
    ''' list and raises the single and multiple entity events handled below.
    ''' </summary>
    Private WithEvents FrmToolReport As FrmReportTool

    ''' <summary>
    ''' Worker for the current entity. The click handler checks IsAlive so a second run cannot start
    ''' while one is still going.
    ''' </summary>
    Private ObjReportTh As System.Threading.Thread
    ''' <summary>
    ''' Options in a fixed order: asset type code, asset class code, include cash, as-at date,
    ''' include notes. GetDataObject writes this array, and ExecuteThreadedReport and
    ''' GetReportObject read it by index, so all three must keep the same layout.
    ''' </summary>
    Private ObjReportOptions() As Object

    ''' <summary>
    ''' Snapshot of the tool's included entity definitions, taken when the generate button is
    ''' clicked.
    ''' </summary>
    Private ArrIncluded As ArrayList

    Private FrmViewer As FrmReportView
    Private StrReportName As String = SubReportNames.AssetSummaryPanel
    ''' <summary>
    ''' The worker sets this True when it finds no data, hits an error or is aborted. GenerateReport
    ''' checks it before each entity, so one failure skips every remaining entity.
    ''' </summary>
    Private BlnReportCrashed As Boolean

#Region "Properties"
    Public Property ReportCrashed() As Boolean
        Get
            Return BlnReportCrashed
        End Get
        Set(deCrash As Boolean)
            BlnReportCrashed = deCrash
        End Set
    End Property

    Public Property ReportName() As String
        Get
            Return StrReportName
        End Get
        Set(ByVal Value As String)
            StrReportName = Value
        End Set
    End Property

#End Region

#Region "Report Delegates"
    Private Delegate Sub ReportCompleteHandler(ByVal obj As Object())
    ''' <summary>
    ''' Called on the worker thread. The first call re-enters itself through Invoke, so the viewer
    ''' form is created and shown on the UI thread. Invoke is synchronous, so the worker waits until
    ''' the viewer is shown.
    ''' </summary>
    Private Sub ReportDelegateComplete(ByVal obj As Object())
        If Me.InvokeRequired Then
            Dim handler As New ReportCompleteHandler(AddressOf ReportDelegateComplete)
            Dim objTest As Object = obj
            ' The array is wrapped in a new one-element array because Invoke spreads an Object()
            ' into separate arguments. Passing obj directly would call the handler with two
            ' arguments instead of one array.
            Me.Invoke(handler, New Object() {objTest})
        Else
            FrmViewer = New FrmReportView

            ' Index 1 must be ParameterFields and index 0 a ReportClass, matching the array built
            ' at the end of ExecuteThreadedReport. Any other shape makes DirectCast throw.
            FrmViewer.crvViewer.ParameterFieldInfo = DirectCast(obj(1), CrystalDecisions.Shared.ParameterFields)
            FrmViewer.crvViewer.ReportSource = DirectCast(obj(0), CrystalDecisions.CrystalReports.Engine.ReportClass)
            FrmViewer.Show()
        End If
    End Sub
#End Region

#Region "Single Multiple Entity events"

    ''' <summary>
    ''' Asset type index 1 maps to the code ALL in GetDataObject, so with several entities every
    ''' asset type is reported. Setting SelectedIndex also fires the change handler, which rebuilds
    ''' the class list from the current entity.
    ''' </summary>
    Private Sub SetMultipleEntityEvent() Handles FrmToolReport.MultipleEntity
        cmbAssetsToInclude.SelectedIndex = 1
        cmbAssetsToInclude.Enabled = False
        LblInfo.Text = "Some of the report options has been disabled." & ControlChars.NewLine & _
        "To enable these options please include only " & GlobalValues.CurrentEntity.Name & " from the first page."
    End Sub

    Private Sub SetSingleEntityEvent() Handles FrmToolReport.SingleEntity
        ' Returns the asset type combo to its placeholder at index 0, which ValidateUserInterface
        ' rejects, so the user has to choose again.
        LoadDefaults()
        cmbAssetsToInclude.Enabled = True

    End Sub
#End Region

#Region "Report complete and launch events"
    Private Sub ReportComplete(ByVal RptReport As ReportClass, ByVal Fields As CrystalDecisions.Shared.ParameterFields)
        ' Packs the finished report and its parameters into the event arguments for ReportShow
        ' handlers.
        Dim objReport As New ProcessReportEventArgs(RptReport, Fields)
        RaiseEvent ReportShow(Me, objReport)
    End Sub

    Private Sub btnGenerateAssetSummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerateAssetSummary.Click
        If ObjReportTh IsNot Nothing AndAlso ObjReportTh.IsAlive Then Exit Sub
        ' Read again on every click, so changes to the tool's entity selection since the last run
        ' are picked up.
        ArrIncluded = FrmToolReport.Included
        GenerateReport()
    End Sub

    Private Sub StartProgress()
        FrmPrg = New FrmReportProgress("Generating Asset Summary Report")
        FrmPrg.Show()
    End Sub

    ''' <summary>
    ''' Thread.Abort raises ThreadAbortException inside ExecuteThreadedReport, which sets
    ''' ReportCrashed. GenerateReport's wait loop then ends and its remaining entities are skipped.
    ''' </summary>
    Private Sub ReportAborted() Handles FrmPrg.Aborted
        SetDefaultCursor()
        If Not ObjReportTh Is Nothing AndAlso ObjReportTh.IsAlive Then
            ObjReportTh.Abort()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Batch callers use this to decide whether this panel's report goes into a batch.
    ''' </summary>
    Public Function CheckReportToInclude() As Boolean Implements ValidateAndReturnDataSet.CheckReportToInclude
        Return chkAssetSummary.Checked
    End Function

    Public Sub SetIncludeInBatchReport(ByVal ArgBlnInclude As Boolean) Implements ValidateAndReturnDataSet.SetIncludeInBatchReport
        chkAssetSummary.Checked = ArgBlnInclude
    End Sub

    Public Function GetReportName() As String Implements ValidateAndReturnDataSet.GetReportName
        Return ReportName
    End Function

    ''' <summary>
    ''' Only the as-at date and the include-cash flag are read here. A date equal to Nothing leaves
    ''' the control unchanged. A blank cash string leaves the checkbox alone, and any other value
    ''' must be text that CBool accepts, such as "True".
    ''' </summary>
    Public Sub SetDefaultOptions(ByVal ArgDateFrom As Date, ByVal ArgDateTo As Date, ByVal ArgDateAsAt As Date, Optional ByVal ArgBlnHideAccountNumber As String = "", Optional ByVal ArgBlnIncludeCash As String = "", Optional ByVal ArgBlnIncludeNotes As String = "") Implements ValidateAndReturnDataSet.SetDefaultOptions
        If Not ArgDateAsAt = Nothing Then
            dclDateAsAt.DateValue = ArgDateAsAt
        End If
        If Not ArgBlnIncludeCash.Trim.Length = 0 Then
            ChkIncludeCashSummary.Checked = CBool(ArgBlnIncludeCash)
        End If
    End Sub

    ''' <summary>
    ''' Batch path: builds the dataset for ArgEntity on the caller's thread and reports progress
    ''' through ArgFrmPrg. ArgObject must follow GetDataObject's layout. It returns Nothing after a
    ''' dataset error, which is also displayed, or after any other exception, which is not.
    ''' </summary>
    Public Function GetReportObject(ByVal ArgEntity As Entity, ByVal ArgObject() As Object, ByRef ArgFrmPrg As FrmReportProgress, ByVal ArrEntity As ArrayList) As SubReportDataSetFields Implements ValidateAndReturnDataSet.GetReportObject
        Try
            Dim StrAssetsToInclude, StrAssetClass As String
            Dim BlnIncludeCash As Boolean
            Dim BlnNotesIncluded As Boolean
            Dim DateReport As Date
            Dim AsdAssetSummary As AssetSummarySet
            Dim PrmField As CrystalDecisions.Shared.ParameterField
            Dim PrmDiscrete As CrystalDecisions.Shared.ParameterDiscreteValue
            Dim PrmFields As CrystalDecisions.Shared.ParameterFields

            StrAssetsToInclude = ArgObject(0).ToString
            StrAssetClass = ArgObject(1).ToString
            BlnIncludeCash = CBool(ArgObject(2))
            DateReport = CDate(ArgObject(3))
            BlnNotesIncluded = CBool(ArgObject(4))

            ArgFrmPrg.UpdateSetProgress("Generating dataset...")
            Try
                AsdAssetSummary = AssetSummaryInfo.CreateDataSet(StrAssetsToInclude, StrAssetClass, BlnIncludeCash, DateReport, BlnNotesIncluded, ArgFrmPrg, ArgEntity)
            Catch ex As Exception
                My.MyApplication.DisplayError(ex.ToString & Environment.NewLine & ex.StackTrace)
                Return Nothing
            End Try
            ' A Nothing result is replaced with an empty set, so a caller that gets a result
            ' always gets a dataset to bind.
            If AsdAssetSummary Is Nothing Then
                AsdAssetSummary = New AssetSummarySet
            End If
            ArgFrmPrg.UpdateSetProgress("Finishing...")

            PrmFields = New CrystalDecisions.Shared.ParameterFields

            PrmField = New CrystalDecisions.Shared.ParameterField
            PrmField.ParameterFieldName = "Header"
            PrmDiscrete = New CrystalDecisions.Shared.ParameterDiscreteValue
            ' The header takes the name of GlobalValues.CurrentEntity.
            PrmDiscrete.Value = GlobalValues.CurrentEntity.Name
            PrmField.CurrentValues.Add(PrmDiscrete)
            PrmFields.Add(PrmField)

            PrmField = New CrystalDecisions.Shared.ParameterField
            PrmField.ParameterFieldName = "SubHeader"
            PrmDiscrete = New CrystalDecisions.Shared.ParameterDiscreteValue
            ' The subheader formats the date from the panel's own date control.
            PrmDiscrete.Value = "Asset Summary as at: " & Utilities.FormatDateAsString(dclDateAsAt.DateValue)
            PrmField.CurrentValues.Add(PrmDiscrete)
            PrmFields.Add(PrmField)

            PrmField = New CrystalDecisions.Shared.ParameterField
            PrmField.ParameterFieldName = "BlnSubReport"
            PrmDiscrete = New CrystalDecisions.Shared.ParameterDiscreteValue
            ' True marks these parameters for a report embedded in a batch. The stand-alone run in
            ' ExecuteThreadedReport sends False.
            PrmDiscrete.Value = True
            PrmField.CurrentValues.Add(PrmDiscrete)
            PrmFields.Add(PrmField)

            PrmField = New CrystalDecisions.Shared.ParameterField
            PrmField.ParameterFieldName = "BlnNotesIncluded"
            PrmDiscrete = New CrystalDecisions.Shared.ParameterDiscreteValue
            ' On this path the notes parameter is always False, whatever the options array holds.
            PrmDiscrete.Value = False
            PrmField.CurrentValues.Add(PrmDiscrete)
            PrmFields.Add(PrmField)

            Return New SubReportDataSetFields(AsdAssetSummary, PrmFields)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Checks run in order: asset type, asset class, then date. The first failure shows a message,
    ''' focuses that control and returns False. Index 0 in both combos is the placeholder entry.
    ''' #12:00:00 AM# equals the default Date, so an unset date is rejected.
    ''' </summary>
    Public Function ValidateUserInterface() As Boolean Implements ValidateAndReturnDataSet.ValidateUserInterface
        If cmbAssetsToInclude.SelectedIndex = 0 Then
            MessageBox.Show("Please Select an Asset Type for: " & ReportName, "Error: Asset Type Not Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cmbAssetsToInclude.Focus()
            Return False
        Else
            If CmbAssetClassSummary.SelectedIndex = 0 Then
                MessageBox.Show("Please Select an Asset Class for: " & ReportName, "Error: Asset Class Not Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
                CmbAssetClassSummary.Focus()
                Return False
            Else
                If dclDateAsAt.DateValue = #12:00:00 AM# Then
                    MessageBox.Show("Please enter a valid date to report on for: " & ReportName, "Error: Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dclDateAsAt.Focus()
                    Return False
                End If
            End If

        End If
        Return True
    End Function

    Public Function GetDataObject() As Object() Implements ValidateAndReturnDataSet.GetDataObject
        Dim StrAssetsToInclude As String
        Dim StrAssetClasses As String
        StrAssetsToInclude = String.Empty
        StrAssetClasses = String.Empty

        ' Subtracting 1 skips the placeholder: index 1 gives ALL, 2 gives PHY and 3 gives FIN.
        ' Index 0 gives -1, which leaves the string empty.
        Select Case cmbAssetsToInclude.SelectedIndex - 1
            Case 0
                StrAssetsToInclude = "ALL"
            Case 1
                StrAssetsToInclude = "PHY"
            Case 2
                StrAssetsToInclude = "FIN"
        End Select

        ' Index 1 is the "All ..." entry, which the change handler always adds second. Any other
        ' choice takes the first three characters of "Number - Name", so the item "101 - Land"
        ' gives the code "101".
        Select Case CmbAssetClassSummary.SelectedIndex
            Case 1
                StrAssetClasses = "ALL"
            Case Else
                StrAssetClasses = CmbAssetClassSummary.SelectedItem.ToString.Substring(0, 3)
        End Select
        ' Stored in the field as well as returned, because the worker thread reads
        ' ObjReportOptions rather than a parameter.
        ObjReportOptions = New Object() {StrAssetsToInclude, StrAssetClasses, ChkIncludeCashSummary.Checked, dclDateAsAt.DateValue, chkIncludeNotes.Checked}
        Return ObjReportOptions
    End Function

    ''' <summary>
    ''' Runs one report per included entity, strictly one at a time, then makes the entity that was
    ''' current before the run current again.
    ''' </summary>
    Private Sub GenerateReport()
        Dim EntEntity, EntNewEntity As Entity
        Dim EedEntity As EntityDefinition
        If Not ValidateUserInterface() Then
            Exit Sub
        End If

        ReportCrashed = False
        Me.Cursor = Cursors.WaitCursor

        ' An empty inclusion list shows an error instead of starting any work.
        If ArrIncluded.Count >= 1 Then
            EntEntity = GlobalValues.CurrentEntity

            FrmPrg = New FrmReportProgress("Generating Asset Summary Report")
            ' Cancel stays hidden while an entity loads. It is shown only once the worker is
            ' running, so an abort always targets a live thread.
            FrmPrg.HideCancel()
            FrmPrg.Show()
            FrmPrg.UpdateSetProgress("Starting...")

            For Each EedEntity In ArrIncluded
                If Not ReportCrashed Then
                    FrmPrg.HideCancel()
                    EntNewEntity = DataController.LoadEntity(EedEntity, False)
                    FrmPrg.UpdateSetProgress("Asset Summary Report For: " & EntNewEntity.Name)
                    ' The worker's Header parameter reads GlobalValues.CurrentEntity.Name, so this
                    ' swap makes each report's header name its own entity.
                    GlobalValues.CurrentEntity = EntNewEntity
                    ObjReportTh = New System.Threading.Thread(AddressOf ExecuteThreadedReport)
                    ' Read again for each entity after the swap and before Start, so the worker
                    ' never sees an unfilled array.
                    ObjReportOptions = GetDataObject()
                    ObjReportTh.IsBackground = True
                    ' The entity is passed through the parameterized Start. The option values go
                    ' through ObjReportOptions instead.
                    ObjReportTh.Start(EntNewEntity)
                    FrmPrg.ShowCancel()
                    ' This method waits for the worker, but DoEvents keeps processing messages.
                    ' The worker's Invoke calls, such as ReportDelegateComplete and
                    ' SetDefaultCursor, need the UI thread, so this loop lets them run instead of
                    ' blocking.
                    While ObjReportTh.IsAlive
                        Application.DoEvents() 'Allow the interface to be responsive.
                    End While
                End If
            Next EedEntity

            SetDefaultCursor()
            FrmPrg.UpdateSetComplete()

            ' Runs whether or not a report crashed, so the entity that was current before the run
            ' is always current again afterwards.
            GlobalValues.CurrentEntity = EntEntity

        Else

            SetDefaultCursor()
            MessageBox.Show("No entity has been selected to report on." & ControlChars.NewLine & "Please select an entity and try again.", "Entity Not Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Shared delegate that lets both cursor methods pass themselves back to the UI thread.
    ''' </summary>
    Private Delegate Sub SetCursor()
    Private Sub SetWaitCursor()
        If Me.InvokeRequired Then
            Dim handler As New SetCursor(AddressOf SetWaitCursor)
            Me.Invoke(handler)
        Else
            Me.Cursor = Cursors.WaitCursor
        End If
    End Sub

    ''' <summary>
    ''' Called from both threads; from the worker it is run on the UI thread through Invoke.
    ''' </summary>
    Private Sub SetDefaultCursor()
        If Me.InvokeRequired Then
            Dim handler As New SetCursor(AddressOf SetDefaultCursor)
            Me.Invoke(handler)
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Worker body. The entity arrives through Thread.Start, and the options come from
    ''' ObjReportOptions. A Nothing dataset or one with zero asset rows shows a message and sets
    ''' ReportCrashed instead of opening a viewer.
    ''' </summary>
    Private Sub ExecuteThreadedReport(ByVal ArgObject As Object)
        Try
            Dim StrAssetsToInclude As String
            Dim StrAssetClass As String
            Dim BlnIncludeCash As Boolean
            Dim BlnNotesIncluded As Boolean
            Dim DateReport As Date
            Dim entEntity As Entity
            Dim AsdAssetSummary As AssetSummarySet
            Dim NtsSet As NotesToAccountsSet
            Dim PrmField As CrystalDecisions.Shared.ParameterField
            Dim PrmDiscrete As CrystalDecisions.Shared.ParameterDiscreteValue
            Dim PrmFields As CrystalDecisions.Shared.ParameterFields
            Dim RsrReport As AssetSummaryReport

            StrAssetsToInclude = ObjReportOptions(0).ToString
            StrAssetClass = ObjReportOptions(1).ToString
            BlnIncludeCash = CBool(ObjReportOptions(2))
            DateReport = CDate(ObjReportOptions(3))
            BlnNotesIncluded = CBool(ObjReportOptions(4))

            entEntity = CType(ArgObject, Entity)

            AsdAssetSummary = AssetSummaryInfo.CreateDataSet(StrAssetsToInclude, StrAssetClass, BlnIncludeCash, DateReport, BlnNotesIncluded, FrmPrg, entEntity)

            If AsdAssetSummary Is Nothing Then
                FrmPrg.UpdateSetComplete()
                SetDefaultCursor()
                MessageBox.Show("There are no Assets matching the defined criteria.", "No Assets Match.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ReportCrashed = True
                Exit Sub
            End If

            If AsdAssetSummary.AssetTable.Rows.Count = 0 Then
                FrmPrg.UpdateSetComplete()
                SetDefaultCursor()
                MessageBox.Show("There are no Assets matching the defined criteria.", "No Assets Match.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ReportCrashed = True
                Exit Sub
            End If

            RsrReport = New AssetSummaryReport
            NtsSet = New NotesToAccountsSet
            ' The Notes subreport gets a data source only when notes are requested.
            If BlnNotesIncluded Then
                NtsSet = NotesInfo.CreateDataset(entEntity, "Account Notes For: " + entEntity.Name, "", True)
                RsrReport.OpenSubreport("Notes").SetDataSource(NtsSet)
            End If
            RsrReport.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
            FrmPrg.UpdateSetProgress("Finishing...")

            ' The main data source is set after the subreport's.
            RsrReport.SetDataSource(AsdAssetSummary)

            PrmFields = New CrystalDecisions.Shared.ParameterFields

            PrmField = New CrystalDecisions.Shared.ParameterField
            PrmField.ParameterFieldName = "Header"
            PrmDiscrete = New CrystalDecisions.Shared.ParameterDiscreteValue
            PrmDiscrete.Value = GlobalValues.CurrentEntity.Name
            PrmField.CurrentValues.Add(PrmDiscrete)
            PrmFields.Add(PrmField)

            PrmField = New CrystalDecisions.Shared.ParameterField
            PrmField.ParameterFieldName = "SubHeader"
            PrmDiscrete = New CrystalDecisions.Shared.ParameterDiscreteValue
            PrmDiscrete.Value = "Asset Summary as at: " & Utilities.FormatDateAsString(dclDateAsAt.DateValue)
            PrmField.CurrentValues.Add(PrmDiscrete)
            PrmFields.Add(PrmField)

            PrmField = New CrystalDecisions.Shared.ParameterField
            PrmField.ParameterFieldName = "BlnSubReport"
            PrmDiscrete = New CrystalDecisions.Shared.ParameterDiscreteValue
            ' False marks a stand-alone report, as opposed to the True sent by GetReportObject and
            ' GetEmptyReportParaFields.
            PrmDiscrete.Value = False
            PrmField.CurrentValues.Add(PrmDiscrete)
            PrmFields.Add(PrmField)

            PrmField = New CrystalDecisions.Shared.ParameterField
            PrmField.ParameterFieldName = "BlnNotesIncluded"
            PrmDiscrete = New CrystalDecisions.Shared.ParameterDiscreteValue
            PrmDiscrete.Value = BlnNotesIncluded
            PrmField.CurrentValues.Add(PrmDiscrete)
            PrmFields.Add(PrmField)

            ' Returns only after the viewer has been shown on the UI thread.
            ReportDelegateComplete(New Object() {RsrReport, PrmFields})

            FrmPrg.UpdateSetProgress("Done...")

        Catch exTh As Threading.ThreadAbortException
            ReportCrashed = True
            FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
        Catch exIo As InvalidOperationException
            ReportCrashed = True
            FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
            My.MyApplication.DisplayError(exIo.ToString & Environment.NewLine & exIo.StackTrace)
        Catch ex As Exception
            ReportCrashed = True
            FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
            My.MyApplication.DisplayError(ex.ToString & Environment.NewLine & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the same four parameters as the batch path, with blank headers, BlnSubReport True
    ''' and notes False.
    ''' </summary>
    Public Function GetEmptyReportParaFields() As CrystalDecisions.Shared.ParameterFields Implements ValidateAndReturnDataSet.GetEmptyReportParaFields
        Dim PrmField As CrystalDecisions.Shared.ParameterField
        Dim PrmDiscrete As CrystalDecisions.Shared.ParameterDiscreteValue
        Dim PrmFields As CrystalDecisions.Shared.ParameterFields

        PrmFields = New CrystalDecisions.Shared.ParameterFields

        PrmField = New CrystalDecisions.Shared.ParameterField
        PrmField.ParameterFieldName = "Header"
        PrmDiscrete = New CrystalDecisions.Shared.ParameterDiscreteValue
        PrmDiscrete.Value = ""
        PrmField.CurrentValues.Add(PrmDiscrete)
        PrmFields.Add(PrmField)

        PrmField = New CrystalDecisions.Shared.ParameterField
        PrmField.ParameterFieldName = "SubHeader"
        PrmDiscrete = New CrystalDecisions.Shared.ParameterDiscreteValue
        PrmDiscrete.Value = ""
        PrmField.CurrentValues.Add(PrmDiscrete)
        PrmFields.Add(PrmField)

        PrmField = New CrystalDecisions.Shared.ParameterField
        PrmField.ParameterFieldName = "BlnSubReport"
        PrmDiscrete = New CrystalDecisions.Shared.ParameterDiscreteValue
        PrmDiscrete.Value = True
        PrmField.CurrentValues.Add(PrmDiscrete)
        PrmFields.Add(PrmField)

        PrmField = New CrystalDecisions.Shared.ParameterField
        PrmField.ParameterFieldName = "BlnNotesIncluded"
        PrmDiscrete = New CrystalDecisions.Shared.ParameterDiscreteValue
        PrmDiscrete.Value = False
        PrmField.CurrentValues.Add(PrmDiscrete)
        PrmFields.Add(PrmField)

        Return PrmFields
    End Function

    Private Sub AssetSummaryPanel_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "AssetSummary.htm")

        ' LoadDefaults runs before FrmToolReport is assigned, so the tool's entity events can only
        ' be handled after this point.
        LoadDefaults()
        ' CType assumes the panel sits on a FrmReportTool; any other host form type makes it
        ' throw.
        FrmToolReport = CType(Me.FindForm, FrmReportTool)
    End Sub

    Private Sub LoadDefaults()
        dclDateAsAt.DateValue = Today.Date

        cmbAssetsToInclude.SelectedIndex = 0

        LblInfo.Text = ""
    End Sub

    ''' <summary>
    ''' Rebuilds the class list from GlobalValues.CurrentEntity. Index 0 is always "-- Select --"
    ''' and index 1 the "All ..." entry, matching GetDataObject's mapping. The item text is matched
    ''' literally, and the placeholder falls to Case Else, which leaves only "-- Select --".
    ''' </summary>
    Private Sub cmbAssetsToInclude_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbAssetsToInclude.SelectedIndexChanged
        Dim AsdAssetClass As AssetClass

        ChkIncludeCashSummary.Checked = False
        CmbAssetClassSummary.Items.Clear()
        CmbAssetClassSummary.Items.Add("-- Select --")

        Select Case cmbAssetsToInclude.SelectedItem.ToString
            Case "All Assets"
                CmbAssetClassSummary.Enabled = False
                CmbAssetClassSummary.Items.Add("All Assets")
                ' "All Assets" lists every class, including undefined ones, but the combo is
                ' locked on the "All Assets" entry.
                For Each AsdAssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
                    CmbAssetClassSummary.Items.Add(AsdAssetClass.Number & " - " & AsdAssetClass.Name)
                Next
                CmbAssetClassSummary.SelectedIndex = 1
                CmbAssetClassSummary.Enabled = False
                ChkIncludeCashSummary.Enabled = True
                ChkIncludeCashSummary.Checked = True
            Case "Physical Assets Only"
                CmbAssetClassSummary.Enabled = True
                CmbAssetClassSummary.Items.Add("All Physical Assets")
                For Each AsdAssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
                    ' Physical classes only, skipping undefined classes. The cash summary is
                    ' disabled and unchecked for this choice.
                    If AsdAssetClass.AssetClassType = AssetClassType.Physical And Not AsdAssetClass.Undefined Then
                        CmbAssetClassSummary.Items.Add(AsdAssetClass.Number & " - " & AsdAssetClass.Name)
                    End If
                Next
                CmbAssetClassSummary.SelectedIndex = 0
                CmbAssetClassSummary.Enabled = True
                ChkIncludeCashSummary.Enabled = False
                ChkIncludeCashSummary.Checked = False
            Case "Financial Assets Only"
                CmbAssetClassSummary.Enabled = True
                CmbAssetClassSummary.Items.Add("All Financial Assets")
                For Each AsdAssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
                    ' Both derivative and standard financial classes qualify, again skipping
                    ' undefined classes. Cash is enabled and checked, as it is for "All Assets".
                    If (AsdAssetClass.AssetClassType = AssetClassType.DerivativeFinancial Or AsdAssetClass.AssetClassType = AssetClassType.StandardFinancial) And Not AsdAssetClass.Undefined Then
                        CmbAssetClassSummary.Items.Add(AsdAssetClass.Number & " - " & AsdAssetClass.Name)
                    End If
                Next
                CmbAssetClassSummary.SelectedIndex = 0
                CmbAssetClassSummary.Enabled = True
                ChkIncludeCashSummary.Enabled = True
                ChkIncludeCashSummary.Checked = True
            Case Else
        End Select
    End Sub


End Class
