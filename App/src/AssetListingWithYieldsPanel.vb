''' <summary>
''' Collects the options for an asset listing with yields report, checks them, and produces the
''' report either interactively or as one section of a batch. For an interactive run, the generate
''' button takes the included entities from the hosting report tool form. GenerateReport then loops
''' over them, packing the options into a shared array through GetDataObject and starting one
''' background thread per entity, while the UI thread pumps messages until that thread ends. The
''' worker builds the dataset and parameters and hands the finished report to
''' ReportDelegateComplete, which marshals to the UI thread to open a viewer. The batch path goes
''' through the ValidateAndReturnDataSet members instead, with GetReportObject building the dataset
''' synchronously from an options array. The ReportCrashed flag, the options array and the progress
''' form are shared between the UI thread and the worker.
''' </summary>
Public Class AssetListingWithYieldsPanel
    Implements ValidateAndReturnDataSet

    ''' <summary>
    ''' Signature used to send ReportDelegateComplete back onto the UI thread through Invoke.
    ''' </summary>
    Private Delegate Sub ReportCompleteHandler(ByVal obj() As Object)
    Private Event ReportShow(ByVal Sender As Object, ByVal e As ProcessReportEventArgs)
    ''' <summary>
    ''' Parameterless signature that lets the cursor helpers re-invoke themselves on the UI thread.
    ''' </summary>
    Private Delegate Sub SetCursor()
    ''' <summary>
    ''' Progress form for the interactive run, declared WithEvents so its Aborted event reaches
    ''' ReportAborted. Both the UI loop and the worker thread call into it.
    ''' </summary>
    Private WithEvents FrmPrg As FrmReportProgress
    ''' <summary>
    ''' Hosting form captured at load. Declaring it WithEvents means its MultipleEntity and
    ''' SingleEntity events switch this panel's options, and its Included list supplies the entities
    ''' to report on.
    ''' </summary>
    Private WithEvents FrmToolReport As FrmReportTool

    ''' <summary>
    ''' Worker for the entity currently being reported. Its IsAlive state blocks overlapping runs
    ''' and decides whether a cancel has a thread to abort.
    ''' </summary>
    Private ObjReportTh As Threading.Thread
    ''' <summary>
    ''' Written by GetDataObject on the UI thread and read by ExecuteThreadedReport. Its six slots
    ''' are: assets code, asset class code, start date, end date, include cash, include notes.
    ''' </summary>
    Private ObjReportOptions() As Object
    ''' <summary>
    ''' Snapshot of the host's included entity definitions, taken on each button click before
    ''' GenerateReport iterates it.
    ''' </summary>
    Private ArrIncluded As ArrayList
    Private FrmViewer As FrmReportView
    Private StrReportName As String = SubReportNames.AssetListingWithYieldsPanel
    ''' <summary>
    ''' Set True by the worker on an empty result or on any caught exception. GenerateReport checks
    ''' it before each entity, so one failure skips every remaining entity in that run.
    ''' </summary>
    Private BlnReportCrashed As Boolean

    Public Property ReportCrashed() As Boolean
        Get
            Return BlnReportCrashed
        End Get
        Set(ByVal value As Boolean)
            BlnReportCrashed = value
        End Set
    End Property

    Public Property ReportName() As String
        Get
            Return StrReportName
        End Get
        Set(ByVal value As String)
            StrReportName = value
        End Set
    End Property

    ''' <summary>
    ''' First called on the worker thread, where InvokeRequired sends the same call to the UI
    ''' thread; Invoke blocks the worker until the viewer is shown. The array is wrapped as a single
    ''' object so Invoke passes it as one argument rather than spreading its elements. obj(0) holds
    ''' the report and obj(1) its parameter fields.
    ''' </summary>
    Private Sub ReportDelegateComplete(ByVal obj() As Object)
        If InvokeRequired Then
            Dim D As ReportCompleteHandler = AddressOf ReportDelegateComplete
            Dim ArgObj As Object = obj
            Invoke(D, New Object() {ArgObj})
        Else
            FrmViewer = New FrmReportView
            FrmViewer.crvViewer.ParameterFieldInfo = CType(obj(1), CrystalDecisions.Shared.ParameterFields)
            FrmViewer.crvViewer.ReportSource = CType(obj(0), CrystalDecisions.CrystalReports.Engine.ReportClass)
            FrmViewer.Show()
        End If
    End Sub

    ''' <summary>
    ''' With more than one entity included, this forces asset type index 1, which GetDataObject maps
    ''' to "ALL", and locks the combo so every entity is reported with the same selection.
    ''' </summary>
    Private Sub SetMultipleEntityEvent() Handles FrmToolReport.MultipleEntity
        cmbAssetsToInclude.SelectedIndex = 1
        cmbAssetsToInclude.Enabled = False
        LblInfo.Text = "Some of the report options has been disabled." & vbNewLine & "To enable these options please include only " & GlobalValues.CurrentEntity.Name & " from the first page."
    End Sub

    ''' <summary>
    ''' On returning to a single entity, the asset type goes back to its placeholder and is
    ''' unlocked, so the user must pick again before validation passes.
    ''' </summary>
    Private Sub SetSingleEntityEvent() Handles FrmToolReport.SingleEntity
        LoadDefaults()
        cmbAssetsToInclude.Enabled = True
        LblInfo.Text = ""
    End Sub

    Private Sub ReportComplete(ByVal RptReport As CrystalDecisions.CrystalReports.Engine.ReportClass, ByVal Fields As CrystalDecisions.Shared.ParameterFields)
        Dim E As New ProcessReportEventArgs(RptReport, Fields)
        RaiseEvent ReportShow(Me, E)
    End Sub

    ''' <summary>
    ''' Raised by the progress form's cancel. Thread.Abort raises ThreadAbortException inside
    ''' ExecuteThreadedReport, whose handler sets ReportCrashed so GenerateReport stops after this
    ''' entity.
    ''' </summary>
    Private Sub ReportAborted() Handles FrmPrg.Aborted
        SetDefaultCursor()
        If ObjReportTh IsNot Nothing AndAlso ObjReportTh.IsAlive Then ObjReportTh.Abort()
    End Sub

    ''' <summary>
    ''' Both cursor helpers may be called from the worker, so each re-invokes itself on the UI
    ''' thread when InvokeRequired is true.
    ''' </summary>
    Private Sub SetWaitCursor()
        If InvokeRequired Then
            Dim x As New SetCursor(AddressOf SetWaitCursor)
            Invoke(x)
        Else
            Cursor = Cursors.WaitCursor
        End If
    End Sub

    Private Sub SetDefaultCursor()
        If InvokeRequired Then
            Dim x As New SetCursor(AddressOf SetDefaultCursor)
            Invoke(x)
        Else
            Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Index 0 is the placeholder that ValidateUserInterface rejects.
    ''' </summary>
    Private Sub LoadDefaults()
        cmbAssetsToInclude.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Only the dates and the cash flag are applied; a Nothing date or a blank string leaves its
    ''' control unchanged. A non-blank cash string goes through CBool, so "True" or "False" work and
    ''' other text throws InvalidCastException. Changing the asset type resets the cash box, so this
    ''' must be called after the asset type is set for its cash value to survive.
    ''' </summary>
    Public Sub SetDefaultOptions(ByVal ArgDateFrom As Date, ByVal ArgDateTo As Date, ByVal ArgDateAsAt As Date, Optional ByVal ArgBlnHideAccountNumber As String = "", Optional ByVal ArgBlnIncludeCash As String = "", Optional ByVal ArgBlnIncludeNotes As String = "") Implements ValidateAndReturnDataSet.SetDefaultOptions
        If ArgDateFrom <> Nothing Then DclStart.DateValue = ArgDateFrom
        If ArgDateTo <> Nothing Then DclEnd.DateValue = ArgDateTo
        If ArgBlnIncludeCash.Trim.Length <> 0 Then ChkIncludeCashSummary.Checked = CBool(ArgBlnIncludeCash)
    End Sub

    ''' <summary>
    ''' Rebuilds the asset class list for the chosen asset type. Index 0 is always the "-- Select
    ''' --" placeholder and index 1 the "all" entry, which is why GetDataObject treats index 1 as
    ''' "ALL" and anything higher as a specific class.
    ''' </summary>
    Private Sub cmbAssetsToInclude_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAssetsToInclude.SelectedIndexChanged
        ChkIncludeCashSummary.Checked = False
        CmbAssetClassSummary.Items.Clear()
        CmbAssetClassSummary.Items.Add("-- Select --")
        Select Case cmbAssetsToInclude.SelectedItem.ToString
            Case "All Assets"
                ' For all assets, index 1 is preselected and the class list stays disabled, so no
                ' single class can be chosen; cash is on by default.
                CmbAssetClassSummary.Enabled = False
                CmbAssetClassSummary.Items.Add("All Assets")
                For Each ObjItem As AssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
                    CmbAssetClassSummary.Items.Add(ObjItem.Number & " - " & ObjItem.Name)
                Next
                CmbAssetClassSummary.SelectedIndex = 1
                CmbAssetClassSummary.Enabled = False
                ChkIncludeCashSummary.Enabled = True
                ChkIncludeCashSummary.Checked = True
            Case "Physical Assets Only"
                CmbAssetClassSummary.Enabled = True
                CmbAssetClassSummary.Items.Add("All Physical Assets")
                For Each ObjItem As AssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
                    ' Only classes of Physical type that are not marked Undefined are listed. Cash
                    ' is cleared and disabled for this type.
                    If ObjItem.AssetClassType = AssetClassType.Physical And ObjItem.Undefined = False Then CmbAssetClassSummary.Items.Add(ObjItem.Number & " - " & ObjItem.Name)
                Next
                CmbAssetClassSummary.SelectedIndex = 0
                CmbAssetClassSummary.Enabled = True
                ChkIncludeCashSummary.Enabled = False
                ChkIncludeCashSummary.Checked = False
            Case "Financial Assets Only"
                CmbAssetClassSummary.Enabled = True
                CmbAssetClassSummary.Items.Add("All Financial Assets")
                For Each ObjItem As AssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
                    ' Both derivative and standard financial classes qualify, again skipping those
                    ' marked Undefined.
                    If (ObjItem.AssetClassType = AssetClassType.DerivativeFinancial Or ObjItem.AssetClassType = AssetClassType.StandardFinancial) And ObjItem.Undefined = False Then CmbAssetClassSummary.Items.Add(ObjItem.Number & " - " & ObjItem.Name)
                Next
                CmbAssetClassSummary.SelectedIndex = 0
                CmbAssetClassSummary.Enabled = True
                ChkIncludeCashSummary.Enabled = True
                ChkIncludeCashSummary.Checked = True
            ' Any other item, such as the placeholder, leaves the class list holding only "--
            ' Select --", with cash unchecked.
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Assigning the host form to the WithEvents field is what connects its MultipleEntity and
    ''' SingleEntity events to this panel's handlers.
    ''' </summary>
    Private Sub AssetListingWithYieldsPanel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "AssetYield.htm")
        LoadDefaults()
        FrmToolReport = CType(FindForm(), FrmReportTool)
    End Sub

    Private Sub btnGenerateAssetMovementReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerateAssetMovementReport.Click
        ' GenerateReport pumps messages with DoEvents, so this button can be clicked again
        ' mid-run; the alive check ignores such clicks.
        If ObjReportTh IsNot Nothing AndAlso ObjReportTh.IsAlive Then Exit Sub
        ArrIncluded = FrmToolReport.Included
        GenerateReport()
    End Sub

    ''' <summary>
    ''' Lets the batch host ask whether this report is ticked for inclusion.
    ''' </summary>
    Public Function CheckReportToInclude() As Boolean Implements ValidateAndReturnDataSet.CheckReportToInclude
        Return chkAssetListingWithYields.Checked
    End Function

    Public Sub SetIncludeInBatchReport(ByVal ArgBlnInclude As Boolean) Implements ValidateAndReturnDataSet.SetIncludeInBatchReport
        chkAssetListingWithYields.Checked = ArgBlnInclude
    End Sub
    Public Function GetReportName() As String Implements ValidateAndReturnDataSet.GetReportName
        Return ReportName
    End Function

    ''' <summary>
    ''' Checks run in order and stop at the first failure, showing a message and focusing the
    ''' offending control. An unset date equals Nothing, the default Date. Equal start and end dates
    ''' pass: start and end both 30 June is accepted, while start 30 June with end 29 June fails.
    ''' </summary>
    Public Function ValidateUserInterface() As Boolean Implements ValidateAndReturnDataSet.ValidateUserInterface
        If cmbAssetsToInclude.SelectedIndex = 0 Then
            MessageBox.Show("Please Select an Asset Type for: " & ReportName, "Error: Asset Type Not Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cmbAssetsToInclude.Focus()
            Return False
        End If
        If CmbAssetClassSummary.SelectedIndex = 0 Then
            MessageBox.Show("Please Select an Asset Class for: " & ReportName, "Error: Asset Class Not Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CmbAssetClassSummary.Focus()
            Return False
        End If
        If DclStart.DateValue = Nothing Then
            MessageBox.Show("Please enter a valid date to report on for: " & ReportName, "Error: Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
            DclStart.Focus()
            Return False
        End If

        If DclEnd.DateValue = Nothing Then
            MessageBox.Show("Please enter a valid date to report on for: " & ReportName, "Error: Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
            DclEnd.Focus()
            Return False
        End If

        If DclEnd.DateValue < DclStart.DateValue Then
            MessageBox.Show("Report end date can not be less than start date." & vbNewLine & "Please enter a valid date to report on for: " & ReportName, "Error: Invalid Date Range", MessageBoxButtons.OK, MessageBoxIcon.Error)
            DclEnd.Focus()
            Return False
        End If
        Return True
    End Function

    Public Function GetDataObject() As Object() Implements ValidateAndReturnDataSet.GetDataObject
        Dim StrAssetClass As String = String.Empty
        Dim StrAssets As String = String.Empty

        ' Subtracting one skips the placeholder. Asset type index 1 gives case 0 ("ALL"), index 2
        ' gives "PHY" and index 3 gives "FIN"; index 0 matches no case and leaves an empty string.
        Select Case cmbAssetsToInclude.SelectedIndex - 1
            Case 0
                StrAssets = "ALL"
            Case 1
                StrAssets = "PHY"
            Case 2
                StrAssets = "FIN"
        End Select

        ' Index 1 is the "all" entry. Higher indexes hold "Number - Name" text, and the first
        ' three characters are taken, so "120 - Plant" yields "120".
        Select Case CmbAssetClassSummary.SelectedIndex
            Case 1
                StrAssetClass = "ALL"
            Case Else
                StrAssetClass = CmbAssetClassSummary.SelectedItem.ToString.Substring(0, 3)
        End Select

        ' The array is also kept in the field, where the worker thread reads it.
        ObjReportOptions = New Object() {StrAssets, StrAssetClass, DclStart.DateValue, DclEnd.DateValue, ChkIncludeCashSummary.Checked, chkIncludeNotes.Checked}

        Return ObjReportOptions
    End Function

    ''' <summary>
    ''' Handles an interactive run. Each included entity is loaded, made the current entity and
    ''' reported on its own worker thread, one at a time. The original current entity is restored
    ''' after the loop.
    ''' </summary>
    Private Sub GenerateReport()

        If ValidateUserInterface() = False Then Exit Sub
        ReportCrashed = False
        Cursor = Cursors.WaitCursor

        ' An empty inclusion list shows a message instead of running.
        If ArrIncluded.Count >= 1 Then
            Dim ObjEntityOrig As Entity = GlobalValues.CurrentEntity
            FrmPrg = New FrmReportProgress("Generating Asset Listing with Yields.")
            ' Cancel stays hidden while each entity loads and is shown only once a worker exists
            ' for ReportAborted to abort.
            FrmPrg.HideCancel()
            FrmPrg.Show()
            FrmPrg.UpdateSetProgress("Starting...")
            For Each ObjEntityD As EntityDefinition In ArrIncluded
                ' ReportCrashed is reset only once per run, so after a failure the remaining
                ' entities are skipped. The loop still finishes, closes the progress form and
                ' restores the entity.
                If Not ReportCrashed Then
                    FrmPrg.HideCancel()
                    Dim ObjEntity As Entity = DataController.LoadEntity(ObjEntityD, False)
                    FrmPrg.UpdateSetProgress("Asset Yield Report For: " & ObjEntity.Name)
                    ' Until the loop restores the original, any code that reads the current entity
                    ' sees the one being reported.
                    GlobalValues.CurrentEntity = ObjEntity
                    ObjReportTh = New Threading.Thread(AddressOf ExecuteThreadedReport)
                    ' ObjReportOptions is read by the worker, so it must be set before Start.
                    ObjReportOptions = GetDataObject()
                    ObjReportTh.IsBackground = True
                    ObjReportTh.Start(ObjEntity)
                    FrmPrg.ShowCancel()
                    ' Busy-waits while pumping messages, so the progress form, the cancel button
                    ' and the worker's Invoke calls to ReportDelegateComplete and the cursor
                    ' helpers can run. Without DoEvents, those Invoke calls could not complete
                    ' while the UI thread sits in this loop.
                    Do While ObjReportTh.IsAlive
                        Application.DoEvents()
                    Loop
                End If
            Next
            SetDefaultCursor()
            FrmPrg.UpdateSetComplete()
            GlobalValues.CurrentEntity = ObjEntityOrig
        Else
            SetDefaultCursor()
            MessageBox.Show("No entity has been selected to report on." & vbNewLine & "Please select an entity and try again.", "Entity Not Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Supplies batch placeholder parameters with the same four names that GetReportObject fills.
    ''' The headers are blank, BlnSubReport is True and notes are off.
    ''' </summary>
    Public Function GetEmptyReportParaFields() As CrystalDecisions.Shared.ParameterFields Implements ValidateAndReturnDataSet.GetEmptyReportParaFields
        Dim Fields As New CrystalDecisions.Shared.ParameterFields
        Dim Field As CrystalDecisions.Shared.ParameterField
        Dim DiscreteValue As CrystalDecisions.Shared.ParameterDiscreteValue

        Field = New CrystalDecisions.Shared.ParameterField
        Field.ParameterFieldName = "Header"
        DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
        DiscreteValue.Value = ""
        Field.CurrentValues.Add(DiscreteValue)
        Fields.Add(Field)
        Field = New CrystalDecisions.Shared.ParameterField
        Field.ParameterFieldName = "SubHeader"
        DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
        DiscreteValue.Value = ""
        Field.CurrentValues.Add(DiscreteValue)
        Fields.Add(Field)

        Field = New CrystalDecisions.Shared.ParameterField
        Field.ParameterFieldName = "BlnSubReport"
        DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
        DiscreteValue.Value = True
        Field.CurrentValues.Add(DiscreteValue)
        Fields.Add(Field)

        Field = New CrystalDecisions.Shared.ParameterField
        Field.ParameterFieldName = "BlnNotesIncluded"
        DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
        DiscreteValue.Value = False
        Field.CurrentValues.Add(DiscreteValue)
        Fields.Add(Field)

        Return Fields
    End Function

    ''' <summary>
    ''' Batch path that runs synchronously on the caller's thread with the caller's progress form.
    ''' It expects options in the order GetDataObject produces, and it reports on ArgEntity rather
    ''' than the current entity.
    ''' </summary>
    Public Function GetReportObject(ByVal ArgEntity As Entity, ByVal ArgObject() As Object, ByRef ArgFrmPrg As FrmReportProgress, ByVal ArrEntity As ArrayList) As SubReportDataSetFields Implements ValidateAndReturnDataSet.GetReportObject
        Try
            Dim StrAssets As String = ArgObject(0).ToString
            Dim StrAssetClass As String = ArgObject(1).ToString
            Dim BlnIncludeCash As Boolean
            Dim ObjAssetYieldSet As AssetYieldSet = Nothing
            Dim DateEnd As Date
            Dim DateStart As Date
            Dim ObjEntity As Entity
            Dim BlnIncludeNotes As Boolean
            Dim DiscreteValue As CrystalDecisions.Shared.ParameterDiscreteValue
            Dim Field As CrystalDecisions.Shared.ParameterField
            Dim Fields As CrystalDecisions.Shared.ParameterFields

            DateStart = CDate(ArgObject(2))
            DateEnd = CDate(ArgObject(3))
            BlnIncludeCash = CBool(ArgObject(4))
            BlnIncludeNotes = CBool(ArgObject(5))
            ObjEntity = ArgEntity
            Try
                ' A failure while building the dataset is shown and yields Nothing. Any later
                ' exception, caught by the outer Try, yields Nothing without a message.
                ObjAssetYieldSet = AssetYieldInfo.CreateDataSet(StrAssets, StrAssetClass, BlnIncludeCash, DateStart, DateEnd, ArgFrmPrg, BlnIncludeNotes, ObjEntity)
            Catch ex As Exception
                My.MyApplication.DisplayError(ex.ToString & Environment.NewLine & ex.StackTrace)
                Return Nothing
            End Try

            ' Unlike the interactive path, a Nothing result does not stop the batch; an empty set
            ' is substituted and returned with the parameters.
            If ObjAssetYieldSet Is Nothing Then
                ObjAssetYieldSet = New AssetYieldSet
            End If

            Fields = New CrystalDecisions.Shared.ParameterFields

            Field = New CrystalDecisions.Shared.ParameterField
            Field.ParameterFieldName = "Header"
            DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
            DiscreteValue.Value = ObjEntity.Name
            Field.CurrentValues.Add(DiscreteValue)
            Fields.Add(Field)

            Field = New CrystalDecisions.Shared.ParameterField
            Field.ParameterFieldName = "SubHeader"
            DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
            DiscreteValue.Value = "Asset Listing with Yields from: " & Utilities.FormatDateAsString(DateStart) & " to " & Utilities.FormatDateAsString(DateEnd)
            Field.CurrentValues.Add(DiscreteValue)
            Fields.Add(Field)

            Field = New CrystalDecisions.Shared.ParameterField
            Field.ParameterFieldName = "BlnSubReport"
            DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
            DiscreteValue.Value = True
            Field.CurrentValues.Add(DiscreteValue)
            Fields.Add(Field)

            Field = New CrystalDecisions.Shared.ParameterField
            Field.ParameterFieldName = "BlnNotesIncluded"
            DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
            ' In batch output the notes flag is fixed at False, whatever BlnIncludeNotes was
            ' passed to CreateDataSet.
            DiscreteValue.Value = False
            Field.CurrentValues.Add(DiscreteValue)
            Fields.Add(Field)
            ArgFrmPrg.UpdateSetProgress("Finishing...")
            Return New SubReportDataSetFields(ObjAssetYieldSet, Fields)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Worker thread body. The options come from the shared ObjReportOptions and the entity from the Start
    ''' argument.
    ''' </summary>
    Private Sub ExecuteThreadedReport(ByVal ArgObject As Object)
        Try
            Dim ObjAssetYieldSet As AssetYieldSet = Nothing
            Dim StrAssets As String = ObjReportOptions(0).ToString
            Dim StrAssetClass As String = ObjReportOptions(1).ToString
            Dim DateStart As Date = CDate(ObjReportOptions(2))
            Dim DateEnd As Date = CDate(ObjReportOptions(3))
            Dim BlnIncludeCash As Boolean = CBool(ObjReportOptions(4))
            Dim BlnIncludeNotes As Boolean = CBool(ObjReportOptions(5))
            Dim ObjEntity As Entity = CType(ArgObject, Entity)
            ' The dataset is built on this worker, with progress reported through the shared
            ' FrmPrg.
            ObjAssetYieldSet = AssetYieldInfo.CreateDataSet(StrAssets, StrAssetClass, BlnIncludeCash, DateStart, DateEnd, FrmPrg, BlnIncludeNotes, ObjEntity)
            ' A Nothing result and a zero-row table are handled alike: progress is closed, the
            ' cursor reset, a message shown and ReportCrashed set, which makes GenerateReport skip
            ' the remaining entities.
            If ObjAssetYieldSet Is Nothing Then
                FrmPrg.UpdateSetComplete()
                SetDefaultCursor()
                MessageBox.Show("There are no Assets matching the defined criteria.", "No Assets Match.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ReportCrashed = True
                Exit Sub
            End If

            If ObjAssetYieldSet.AssetTable.Rows.Count = 0 Then
                FrmPrg.UpdateSetComplete()
                SetDefaultCursor()
                MessageBox.Show("There are no Assets matching the defined criteria.", "No Assets Match.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ReportCrashed = True
                Exit Sub
            End If
            Dim ObjReport As New AssetYieldReport
            ' An empty notes set is created up front; it is replaced and bound to the "Notes"
            ' subreport only when notes are requested.
            Dim ObjSubMovement As NotesToAccountsSet = New NotesToAccountsSet

            If BlnIncludeNotes = True Then
                ObjSubMovement = NotesInfo.CreateDataset(ObjEntity, "Account Notes For: " & ObjEntity.Name, "", True)
                ObjReport.OpenSubreport("Notes").SetDataSource(ObjSubMovement)
            End If
            ObjReport.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4

            ObjReport.SetDataSource(ObjAssetYieldSet)
            Dim Field As CrystalDecisions.Shared.ParameterField
            Dim DiscreteValue As CrystalDecisions.Shared.ParameterDiscreteValue
            Dim Fields As CrystalDecisions.Shared.ParameterFields = New CrystalDecisions.Shared.ParameterFields

            Field = New CrystalDecisions.Shared.ParameterField
            Field.ParameterFieldName = "Header"
            DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
            DiscreteValue.Value = ObjEntity.Name
            Field.CurrentValues.Add(DiscreteValue)
            Fields.Add(Field)

            Field = New CrystalDecisions.Shared.ParameterField
            Field.ParameterFieldName = "SubHeader"
            DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
            DiscreteValue.Value = "Asset Listing with Yields from: " & Utilities.FormatDateAsString(DateStart) & " to " & Utilities.FormatDateAsString(DateEnd)
            Field.CurrentValues.Add(DiscreteValue)
            Fields.Add(Field)

            Field = New CrystalDecisions.Shared.ParameterField
            Field.ParameterFieldName = "BlnSubReport"
            DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
            ' False here marks a standalone report, whereas the batch path sends True.
            DiscreteValue.Value = False
            Field.CurrentValues.Add(DiscreteValue)
            Fields.Add(Field)

            Field = New CrystalDecisions.Shared.ParameterField
            Field.ParameterFieldName = "BlnNotesIncluded"
            DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
            DiscreteValue.Value = BlnIncludeNotes
            Field.CurrentValues.Add(DiscreteValue)
            Fields.Add(Field)
            FrmPrg.UpdateSetProgress("Finishing...")
            ' Blocks until the UI thread has opened the viewer; only then is "Done..." reported.
            Me.ReportDelegateComplete(New Object() {ObjReport, Fields})
            FrmPrg.UpdateSetProgress("Done...")
        Catch ex As Threading.ThreadAbortException
            ReportCrashed = True
            FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
        Catch ex As InvalidOperationException
            ' Handled like an abort, and the error is shown.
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

End Class
