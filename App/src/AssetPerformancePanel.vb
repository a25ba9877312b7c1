''' <summary>
''' Collects the options for an asset performance report, checks them, and builds the report either
''' in its own viewer or as data and parameters for an outside caller. A click on the button takes
''' the entity list from the host FrmReportTool and passes control to GenerateReport. GenerateReport
''' loads each entity in turn, makes it the global current entity, fills ObjReportOptions and starts
''' ExecuteThreadedReport on a background thread, then pumps messages until that thread ends. The
''' worker builds the data set and Crystal report, and ReportDelegateComplete moves them to the UI
''' thread to open a viewer. The worker and the loop share BlnReportCrashed: once it is set, the
''' remaining entities are skipped. The ValidateAndReturnDataSet members let other code read the
''' same options and build the data set and parameter fields without the viewer.
''' </summary>
Public Class AssetPerformancePanel
    Implements ValidateAndReturnDataSet 'For Enabling asset performance Reports on UI.
    Private Event ReportShow(ByVal Sender As Object, ByVal e As ProcessReportEventArgs)
#Region "Attributes Region"
    ''' <summary>
    ''' WithEvents lets ReportAborted handle the progress form's Aborted event. GenerateReport
    ''' assigns a new form on each run, which moves the handler to that form.
    ''' </summary>
    Private WithEvents FrmPrg As FrmReportProgress
    ''' <summary>
    ''' Set in the Load handler from the containing form. Its MultipleEntity and SingleEntity events
    ''' lock or unlock the asset choice, and its Included list supplies the entities to report on.
    ''' </summary>
    Private WithEvents FrmToolReport As FrmReportTool
    Private ObjReportTh As System.Threading.Thread 'The thread running the report processing.
    ''' <summary>
    ''' Holds seven values in a fixed order: assets code, asset class code, start date, end date,
    ''' include cash, include notes, include depreciation. ExecuteThreadedReport reads them by these
    ''' indexes, and GetReportObject expects the same order.
    ''' </summary>
    Private ObjReportOptions() As Object 'Object To Be Given To The Report.
    ''' <summary>
    ''' A copy of the host's Included list taken at click time. It holds EntityDefinition items for
    ''' the loop in GenerateReport.
    ''' </summary>
    Private ArrIncluded As ArrayList

    Private FrmViewer As FrmReportView
    Private StrReportName As String = SubReportNames.AssetPerformancePanel
    ''' <summary>
    ''' GenerateReport clears this flag at the start of each run. The worker sets it on an empty
    ''' result or any exception, and the loop then skips the remaining entities.
    ''' </summary>
    Private BlnReportCrashed As Boolean
#End Region
#Region "Delegates"
    ''' <summary>
    ''' These delegate types let the worker thread re-run a method on the UI thread through Invoke.
    ''' </summary>
    Private Delegate Sub ReportCompleteHandler(ByVal obj() As Object)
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
    Public Property ReportName() As String
        Get
            Return StrReportName
        End Get
        Set(ByVal value As String)
            StrReportName = value
        End Set
    End Property
#End Region
    ''' <summary>
    ''' The worker calls this method. Off the UI thread it calls itself again through Invoke and
    ''' waits until that call finishes. obj(0) must be the report and obj(1) its parameter fields,
    ''' matching the array built in ExecuteThreadedReport.
    ''' </summary>
    Private Sub ReportDelegateComplete(ByVal obj() As Object)
        If Me.InvokeRequired Then
            Dim Finish As New ReportCompleteHandler(AddressOf ReportDelegateComplete)
            ' The array is stored as a single Object so that New Object() {objects} has one
            ' element. Invoke then passes the whole array as obj instead of spreading its items as
            ' separate arguments.
            Dim objects As Object
            objects = obj
            Me.Invoke(Finish, New Object() {objects})
        Else
            ' A new viewer opens each time, so a run over three entities leaves three viewer
            ' windows open.
            FrmViewer = New FrmReportView
            FrmViewer.crvViewer.ParameterFieldInfo = CType(obj(1), CrystalDecisions.Shared.ParameterFields)
            FrmViewer.crvViewer.ReportSource = CType(obj(0), CrystalDecisions.CrystalReports.Engine.ReportClass)
            FrmViewer.Show()
        End If
    End Sub
    ''' <summary>
    ''' Setting SelectedIndex to 1 raises cmbAssetsToInclude_SelectedIndexChanged, which rebuilds
    ''' the class list. Locking the combo afterwards keeps that choice for every entity in the run.
    ''' </summary>
    Private Sub SetMultipleEntityEvent() Handles FrmToolReport.MultipleEntity
        Me.cmbAssetsToInclude.SelectedIndex = 1
        cmbAssetsToInclude.Enabled = False
        LblInfo.Text = "Some of the report options has been disabled." & vbNewLine & "To enable these options please include only " & GlobalValues.CurrentEntity.Name & " from the first page."
    End Sub
    ''' <summary>
    ''' LoadDefaults returns the asset combo to index 0, so the user must choose again before
    ''' ValidateUserInterface passes.
    ''' </summary>
    Private Sub SetSingleEntityEvent() Handles FrmToolReport.SingleEntity
        LoadDefaults()
        cmbAssetsToInclude.Enabled = True
        LblInfo.Text = ""
    End Sub
    ''' <summary>
    ''' Wraps the report and its fields in ProcessReportEventArgs. Because the event is Private,
    ''' only code inside this class can handle it.
    ''' </summary>
    Private Sub ReportComplete(ByVal RptReport As CrystalDecisions.CrystalReports.Engine.ReportClass, ByVal Fields As CrystalDecisions.Shared.ParameterFields)
        Dim Args As New ProcessReportEventArgs(RptReport, Fields)
        RaiseEvent ReportShow(Me, Args)
    End Sub
    ''' <summary>
    ''' Restores the cursor and aborts a running worker. The abort arrives in ExecuteThreadedReport
    ''' as a ThreadAbortException, which sets ReportCrashed, so GenerateReport skips the entities
    ''' that are left.
    ''' </summary>
    Private Sub ReportAborted() Handles FrmPrg.Aborted
        SetDefaultCursor()
        If ObjReportTh IsNot Nothing AndAlso ObjReportTh.IsAlive Then
            ObjReportTh.Abort()
        End If
    End Sub
    Private Sub SetWaitCursor()
        If Me.InvokeRequired = True Then
            Dim StartWaiting As New SetCursor(AddressOf SetWaitCursor)
            Me.Invoke(StartWaiting)
        Else
            Me.Cursor = Cursors.WaitCursor
        End If
    End Sub
    ''' <summary>
    ''' The worker can call this method, so a call from another thread is sent to the UI thread
    ''' through Invoke before the cursor changes.
    ''' </summary>
    Private Sub SetDefaultCursor()
        If Me.InvokeRequired = True Then
            Dim EndWaiting As New SetCursor(AddressOf SetDefaultCursor)
            Me.Invoke(EndWaiting)
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub LoadDefaults()
        ' ValidateUserInterface treats index 0 as no choice made.
        Me.cmbAssetsToInclude.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' A date argument equal to Nothing, which is Date.MinValue, leaves its control unchanged. The
    ''' cash text is converted to Boolean by VB rules, so "True" or "False" works, and other
    ''' non-blank text raises InvalidCastException.
    ''' </summary>
    Public Sub SetDefaultOptions(ByVal ArgDateFrom As Date, ByVal ArgDateTo As Date, ByVal ArgDateAsAt As Date, Optional ByVal ArgBlnHideAccountNumber As String = "", Optional ByVal ArgBlnIncludeCash As String = "", Optional ByVal ArgBlnIncludeNotes As String = "") Implements ValidateAndReturnDataSet.SetDefaultOptions
        If ArgDateFrom <> Nothing Then
            DclStart.DateValue = ArgDateFrom
        End If
        If ArgDateTo <> Nothing Then
            DclEnd.DateValue = ArgDateTo
        End If
        ' Blank or whitespace-only text leaves the checkbox as it is.
        If ArgBlnIncludeCash.Trim.Length <> 0 Then
            ChkIncludeCashSummary.Checked = ArgBlnIncludeCash
        End If
    End Sub
#Region "Manage Interface Events"
    ''' <summary>
    ''' Rebuilds the asset class list for the chosen group. Index 0 is always "-- Select --" and
    ''' index 1 is the group's "all" entry, followed by the classes as "Number - Name".
    ''' GetDataObject depends on this layout.
    ''' </summary>
    Private Sub cmbAssetsToInclude_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAssetsToInclude.SelectedIndexChanged
        Me.ChkIncludeCashSummary.Checked = False
        Me.CmbAssetClassSummary.Items.Clear()
        Me.CmbAssetClassSummary.Items.Add("-- Select --")
        ' The cases match the displayed item text, so a renamed item in the combo falls to Case
        ' Else and leaves only the placeholder in the class list.
        Select Case Me.cmbAssetsToInclude.SelectedItem.ToString
            Case "All Assets"
                Me.CmbAssetClassSummary.Enabled = False
                Me.CmbAssetClassSummary.Items.Add("All Assets")
                For Each ProductAssetClass As AssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
                    Me.CmbAssetClassSummary.Items.Add(ProductAssetClass.Number & " - " & ProductAssetClass.Name)
                Next
                ' For all assets, the class is fixed at the "All Assets" entry, and cash is
                ' offered and checked by default.
                Me.CmbAssetClassSummary.SelectedIndex = 1
                Me.CmbAssetClassSummary.Enabled = False
                Me.ChkIncludeCashSummary.Enabled = True
                Me.ChkIncludeCashSummary.Checked = True
            Case "Physical Assets Only"
                Me.CmbAssetClassSummary.Enabled = True
                Me.CmbAssetClassSummary.Items.Add("All Physical Assets")
                For Each ProductAssetClass As AssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
                    ' Physical classes marked Undefined are left out. Cash is then turned off and
                    ' unchecked, since it does not apply to this group.
                    If ProductAssetClass.AssetClassType = AssetClassType.Physical And ProductAssetClass.Undefined = False Then
                        Me.CmbAssetClassSummary.Items.Add(ProductAssetClass.Number & " - " & ProductAssetClass.Name)
                    End If
                Next
                Me.CmbAssetClassSummary.SelectedIndex = 0
                Me.CmbAssetClassSummary.Enabled = True
                Me.ChkIncludeCashSummary.Enabled = False
                Me.ChkIncludeCashSummary.Checked = False
            Case "Financial Assets Only"
                Me.CmbAssetClassSummary.Enabled = True
                Me.CmbAssetClassSummary.Items.Add("All Financial Assets")
                For Each ProductAssetClass As AssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
                    ' Accepts derivative and standard financial classes but leaves out Undefined
                    ' ones. Cash stays available and is checked again.
                    If (ProductAssetClass.AssetClassType = AssetClassType.DerivativeFinancial Or ProductAssetClass.AssetClassType = AssetClassType.StandardFinancial) And ProductAssetClass.Undefined = False Then
                        Me.CmbAssetClassSummary.Items.Add(ProductAssetClass.Number & " - " & ProductAssetClass.Name)
                    End If
                Next
                Me.CmbAssetClassSummary.SelectedIndex = 0
                Me.CmbAssetClassSummary.Enabled = True
                Me.ChkIncludeCashSummary.Enabled = True
                Me.ChkIncludeCashSummary.Checked = True
            Case Else
        End Select
    End Sub
    Private Sub btnAssetListingWithYields_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssetListingWithYields.Click
        ' Clicks are ignored while a worker thread is still running.
        If ObjReportTh IsNot Nothing AndAlso ObjReportTh.IsAlive Then Exit Sub
        Me.ArrIncluded = Me.FrmToolReport.Included
        GenerateReport()
    End Sub
#End Region
    Private Sub AssetPerformancePanel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "AssetPerformance.htm")
        LoadDefaults()
        ' The cast assumes the panel sits on a FrmReportTool. Assigning to the WithEvents field
        ' hooks that form's MultipleEntity and SingleEntity events.
        Me.FrmToolReport = CType(Me.FindForm, FrmReportTool)
    End Sub
#Region " Implement ValidateAndReturnDataSet Region."
    Public Function CheckReportToInclude() As Boolean Implements ValidateAndReturnDataSet.CheckReportToInclude
        ' The batch inclusion state lives only in this checkbox, which SetIncludeInBatchReport
        ' also sets.
        Return Me.chkAssetPerformance.Checked
    End Function
    Public Sub SetIncludeInBatchReport(ByVal ArgBlnInclude As Boolean) Implements ValidateAndReturnDataSet.SetIncludeInBatchReport
        chkAssetPerformance.Checked = ArgBlnInclude
    End Sub
    Public Function GetReportName() As String Implements ValidateAndReturnDataSet.GetReportName
        Return ReportName
    End Function
    ''' <summary>
    ''' Checks run in order, and the first failure shows a message, focuses its control and returns
    ''' False. The checks are: no asset group, no asset class, either date equal to Nothing, and an
    ''' end date before the start date.
    ''' </summary>
    Public Function ValidateUserInterface() As Boolean Implements ValidateAndReturnDataSet.ValidateUserInterface
        'Verify Asset Types Select Index.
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
        ' Only an end date strictly earlier than the start date fails, so a report covering a
        ' single day passes.
        If DclEnd.DateValue < DclStart.DateValue Then
            MessageBox.Show("Report end date can not be less than start date." & vbNewLine & "Please enter a valid date to report on for: " & ReportName, "Error: Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
            DclEnd.Focus()
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Maps the combo choices to codes and stores the result in ObjReportOptions as well as
    ''' returning it. Any call therefore replaces what the worker will read. For example, asset
    ''' index 2 with class index 3 showing "123 - Plant" gives {"PHY", "123", start, end, cash,
    ''' notes, depreciation}.
    ''' </summary>
    Public Function GetDataObject() As Object() Implements ValidateAndReturnDataSet.GetDataObject
        'Return the parameters needed to create the report.
        'OutPUt ALL MY PArameteres Here.
        Dim StrAssetsToInclude As String = String.Empty
        Dim StrAssetClass As String = String.Empty
        ' Indexes 1, 2 and 3 become ALL, PHY and FIN. Any other index leaves the code empty.
        Select Case cmbAssetsToInclude.SelectedIndex
            Case 1
                StrAssetsToInclude = "ALL"
            Case 2
                StrAssetsToInclude = "PHY"
            Case 3
                StrAssetsToInclude = "FIN"
            Case Else
        End Select
        Select Case CmbAssetClassSummary.SelectedIndex
            Case 1
                StrAssetClass = "ALL"
            Case Else
                ' Takes the first three characters of the "Number - Name" text as the class code.
                ' Substring needs the item text to be at least three characters long.
                StrAssetClass = CmbAssetClassSummary.SelectedItem.ToString.Substring(0, 3)
        End Select
        ObjReportOptions = New Object() {StrAssetsToInclude, StrAssetClass, DclStart.DateValue, DclEnd.DateValue, chkIncludeCashSummary.Checked, chkIncludeNotes.Checked, chkIncludeDepreciation.Checked}
        Return (ObjReportOptions)
    End Function
    ''' <summary>
    ''' Runs on the UI thread. It validates the options, then reports each included entity one at a
    ''' time on a worker thread.
    ''' </summary>
    Private Sub GenerateReport()
        'Now we generate all Validations.
        If Not ValidateUserInterface() Then Exit Sub
        ' Clearing the flag stops a failure in the previous run from skipping the entities in this
        ' one.
        ReportCrashed = False
        Me.Cursor = Cursors.WaitCursor
        If ArrIncluded.Count < 1 Then
            SetDefaultCursor()
            MessageBox.Show("No entity has been selected to report on." & vbNewLine & "Please select an entity and try again.", "Entity Not Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' The loop replaces GlobalValues.CurrentEntity with each loaded entity, so the original is
        ' kept here and put back after the loop.
        Dim EntCurrentEntity As Entity = GlobalValues.CurrentEntity
        FrmPrg = New FrmReportProgress("Generating Asset Performance Report.")
        ' Cancel stays hidden while an entity loads and is shown again once its worker has
        ' started.
        FrmPrg.HideCancel()
        FrmPrg.Show()
        FrmPrg.UpdateSetProgress("Starting...")

        For Each CurrentEntityDefinition As EntityDefinition In ArrIncluded
            ' After a failure or an abort, the loop runs to the end without reporting the
            ' remaining entities.
            If Not ReportCrashed Then
                FrmPrg.HideCancel()
                Dim EntReportEntity As Entity
                EntReportEntity = DataController.LoadEntity(CurrentEntityDefinition, False)
                FrmPrg.UpdateSetProgress("Asset Performance Report For: " & EntReportEntity.Name)
                ' Any code that reads the global entity during generation sees the entity being
                ' reported.
                GlobalValues.CurrentEntity = EntReportEntity
                'Prepare The Report.
                ObjReportTh = New System.Threading.Thread(AddressOf ExecuteThreadedReport)
                ' ExecuteThreadedReport reads the shared ObjReportOptions field, so it must be filled
                ' before Start; it is safe to refill per entity only because the loop waits for
                ' the previous thread to end.
                ObjReportOptions = GetDataObject()
                ObjReportTh.IsBackground = True
                ObjReportTh.Start(EntReportEntity)
                FrmPrg.ShowCancel()
                ' Waits by pumping messages instead of blocking. The worker's Invoke calls, such
                ' as ReportDelegateComplete and the cursor resets, need the UI thread to process
                ' messages. A blocking wait here would leave them stuck.
                Do While ObjReportTh.IsAlive
                    Application.DoEvents()
                Loop
            End If
        Next
        SetDefaultCursor()
      
        ' Runs even after a failure, so the progress form always reaches its completed state.
        FrmPrg.UpdateSetComplete()
        GlobalValues.CurrentEntity = EntCurrentEntity
    End Sub
    ''' <summary>
    ''' Returns the same four parameters that the filled report uses: blank Header and SubHeader,
    ''' BlnSubReport True and BlnNotesIncluded False. The names must match the report's parameter
    ''' definitions.
    ''' </summary>
    Public Function GetEmptyReportParaFields() As CrystalDecisions.Shared.ParameterFields Implements ValidateAndReturnDataSet.GetEmptyReportParaFields
        Dim RptParameterFields As New CrystalDecisions.Shared.ParameterFields()
        Dim RptParameterField As CrystalDecisions.Shared.ParameterField
        Dim SngRptParaDiscreteValStructure As CrystalDecisions.Shared.ParameterDiscreteValue

        RptParameterField = New CrystalDecisions.Shared.ParameterField
        RptParameterField.ParameterFieldName = "Header"
        SngRptParaDiscreteValStructure = New CrystalDecisions.Shared.ParameterDiscreteValue
        SngRptParaDiscreteValStructure.Value = ""
        RptParameterField.CurrentValues.Add(SngRptParaDiscreteValStructure)
        RptParameterFields.Add(RptParameterField)
        RptParameterField = New CrystalDecisions.Shared.ParameterField
        RptParameterField.ParameterFieldName = "SubHeader"
        SngRptParaDiscreteValStructure = New CrystalDecisions.Shared.ParameterDiscreteValue
        SngRptParaDiscreteValStructure.Value = ""
        RptParameterField.CurrentValues.Add(SngRptParaDiscreteValStructure)
        RptParameterFields.Add(RptParameterField)
        RptParameterField = New CrystalDecisions.Shared.ParameterField
        RptParameterField.ParameterFieldName = "BlnSubReport"
        SngRptParaDiscreteValStructure = New CrystalDecisions.Shared.ParameterDiscreteValue
        SngRptParaDiscreteValStructure.Value = True
        RptParameterField.CurrentValues.Add(SngRptParaDiscreteValStructure)
        RptParameterFields.Add(RptParameterField)
        RptParameterField = New CrystalDecisions.Shared.ParameterField
        RptParameterField.ParameterFieldName = "BlnNotesIncluded"
        SngRptParaDiscreteValStructure = New CrystalDecisions.Shared.ParameterDiscreteValue
        SngRptParaDiscreteValStructure.Value = False
        RptParameterField.CurrentValues.Add(SngRptParaDiscreteValStructure)
        RptParameterFields.Add(RptParameterField)
        Return RptParameterFields
    End Function
    ''' <summary>
    ''' Runs on the caller's thread and reads its options from ArgObject in the order GetDataObject
    ''' produces. If CreateDataSet fails, it shows the error and returns Nothing. Any other failure
    ''' returns Nothing without a message.
    ''' </summary>
    Public Function GetReportObject(ByVal ArgEntity As Entity, ByVal ArgObject() As Object, ByRef ArgFrmPrg As FrmReportProgress, ByVal ArrEntity As ArrayList) As SubReportDataSetFields Implements ValidateAndReturnDataSet.GetReportObject
        Try
            Dim StrAssetsToInclude As String = ArgObject(0).ToString
            Dim StrAssetClass As String = ArgObject(1).ToString
            ' Date and Boolean values are converted from Object implicitly. A value of the wrong
            ' type throws, the outer Catch handles it, and the result is Nothing.
            Dim DtmDateFrom As Date = ArgObject(2)
            Dim DtmDateTo As Date = ArgObject(3)
            Dim BlnIncludeCash As Boolean = ArgObject(4)
            Dim BlnIncludeNotes As Boolean = ArgObject(5)
            Dim BlnIncludeDepreciation As Boolean = ArgObject(6)
            Dim EntReportEntity As Entity = ArgEntity
            Dim ReportDataSet As AssetPerformanceSet = Nothing

            Try
                ReportDataSet = AssetPerformanceInfo.CreateDataSet(StrAssetsToInclude, StrAssetClass, BlnIncludeCash, DtmDateFrom, DtmDateTo, ArgFrmPrg, BlnIncludeNotes, BlnIncludeDepreciation, EntReportEntity)

            Catch ex As Exception
                My.MyApplication.DisplayError(ex.ToString & Environment.NewLine & ex.StackTrace)
                Return Nothing
            End Try
            ' A Nothing data set becomes an empty AssetPerformanceSet, so the caller still gets a
            ' result with parameter fields.
            If ReportDataSet Is Nothing Then ReportDataSet = New AssetPerformanceSet
            Dim ObjRptParameterFields As New CrystalDecisions.Shared.ParameterFields()
            Dim ObjRptParameterField As CrystalDecisions.Shared.ParameterField
            Dim SngRptParaDiscreteValStructure As CrystalDecisions.Shared.ParameterDiscreteValue

            'Parameter fields for report logic.
            ObjRptParameterField = New CrystalDecisions.Shared.ParameterField
            ObjRptParameterField.ParameterFieldName = "Header"
            SngRptParaDiscreteValStructure = New CrystalDecisions.Shared.ParameterDiscreteValue
            SngRptParaDiscreteValStructure.Value = EntReportEntity.Name
            ObjRptParameterField.CurrentValues.Add(SngRptParaDiscreteValStructure)
            ObjRptParameterFields.Add(ObjRptParameterField)
            ObjRptParameterField = New CrystalDecisions.Shared.ParameterField
            ObjRptParameterField.ParameterFieldName = "SubHeader"
            SngRptParaDiscreteValStructure = New CrystalDecisions.Shared.ParameterDiscreteValue
            SngRptParaDiscreteValStructure.Value = "Asset Performance Report, from: " & Utilities.FormatDateAsString(DtmDateFrom) & " to: " & Utilities.FormatDateAsString(DtmDateTo)
            ObjRptParameterField.CurrentValues.Add(SngRptParaDiscreteValStructure)
            ObjRptParameterFields.Add(ObjRptParameterField)
            ObjRptParameterField = New CrystalDecisions.Shared.ParameterField
            ObjRptParameterField.ParameterFieldName = "BlnSubReport"
            SngRptParaDiscreteValStructure = New CrystalDecisions.Shared.ParameterDiscreteValue
            ' BlnSubReport is True here and BlnNotesIncluded is always False.
            ' ExecuteThreadedReport instead passes False and the chosen notes option for the
            ' report shown in its own viewer.
            SngRptParaDiscreteValStructure.Value = True
            ObjRptParameterField.CurrentValues.Add(SngRptParaDiscreteValStructure)
            ObjRptParameterFields.Add(ObjRptParameterField)
            ObjRptParameterField = New CrystalDecisions.Shared.ParameterField
            ObjRptParameterField.ParameterFieldName = "BlnNotesIncluded"
            SngRptParaDiscreteValStructure = New CrystalDecisions.Shared.ParameterDiscreteValue
            SngRptParaDiscreteValStructure.Value = False
            ObjRptParameterField.CurrentValues.Add(SngRptParaDiscreteValStructure)
            ObjRptParameterFields.Add(ObjRptParameterField)

            ArgFrmPrg.UpdateSetProgress("Finishing...")
            Return New SubReportDataSetFields(ReportDataSet, ObjRptParameterFields)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Runs on the worker thread and receives the entity as the Start argument. It reads the shared
    ''' ObjReportOptions, which GenerateReport filled before starting the thread. An empty result
    ''' sets ReportCrashed and ends the run early. A finished report is handed to the UI thread
    ''' through ReportDelegateComplete.
    ''' </summary>
    Private Sub ExecuteThreadedReport(ByVal ArgObject As Object)
        Try
            Dim ReportDataSet As AssetPerformanceSet = Nothing
            Dim StrAssetsToInclude As String = ObjReportOptions(0).ToString
            Dim StrAssetClass As String = ObjReportOptions(1).ToString
            Dim DtmDateFrom As Date = ObjReportOptions(2)
            Dim DtmDateTo As Date = ObjReportOptions(3)
            Dim BlnIncludeCash As Boolean = ObjReportOptions(4)
            Dim BlnIncludeNotes As Boolean = ObjReportOptions(5)
            Dim BlnIncludeDepreciation As Boolean = ObjReportOptions(6)
            Dim EntReportEntity As Entity
            EntReportEntity = CType(ArgObject, Entity)
            ReportDataSet = AssetPerformanceInfo.CreateDataSet(StrAssetsToInclude, StrAssetClass, BlnIncludeCash, DtmDateFrom, DtmDateTo, FrmPrg, BlnIncludeNotes, BlnIncludeDepreciation, EntReportEntity)

            ' Nothing and an empty AssetTable get the same message. Each sets ReportCrashed, so no
            ' later entity is reported.
            If ReportDataSet Is Nothing Then
                FrmPrg.UpdateSetComplete()
                SetDefaultCursor()
                MessageBox.Show("There are no Assets matching the defined criteria.", "No Assets Match.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ReportCrashed = True
                Exit Sub
            End If

            If ReportDataSet.AssetTable.Rows.Count = 0 Then
                FrmPrg.UpdateSetComplete()
                SetDefaultCursor()
                MessageBox.Show("There are no Assets matching the defined criteria.", "No Assets Match.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ReportCrashed = True
                Exit Sub
            End If

            Dim RptReport As New AssetPerformanceReport
            Dim DsNote As New NotesToAccountsSet
            If BlnIncludeNotes Then
                ' The notes data goes into the "Notes" subreport only when notes are chosen. That
                ' subreport name must exist in AssetPerformanceReport.
                DsNote = NotesInfo.CreateDataset(EntReportEntity, "Account Notes For: " & EntReportEntity.Name, "", True)
                RptReport.OpenSubreport("Notes").SetDataSource(DsNote)
            End If
            RptReport.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
            FrmPrg.UpdateSetProgress("Finishing...")
            RptReport.SetDataSource(ReportDataSet)

            Dim ObjRptParameterFields As New CrystalDecisions.Shared.ParameterFields()
            Dim ObjRptParameterField As CrystalDecisions.Shared.ParameterField
            Dim SngRptParaDiscreteValStructure As CrystalDecisions.Shared.ParameterDiscreteValue

            'Parameter fields for report logic.
            ObjRptParameterField = New CrystalDecisions.Shared.ParameterField
            ObjRptParameterField.ParameterFieldName = "Header"
            SngRptParaDiscreteValStructure = New CrystalDecisions.Shared.ParameterDiscreteValue
            SngRptParaDiscreteValStructure.Value = EntReportEntity.Name
            ObjRptParameterField.CurrentValues.Add(SngRptParaDiscreteValStructure)
            ObjRptParameterFields.Add(ObjRptParameterField)
            ObjRptParameterField = New CrystalDecisions.Shared.ParameterField
            ObjRptParameterField.ParameterFieldName = "SubHeader"
            SngRptParaDiscreteValStructure = New CrystalDecisions.Shared.ParameterDiscreteValue
            SngRptParaDiscreteValStructure.Value = "Asset Performance Report, from: " & Utilities.FormatDateAsString(DtmDateFrom) & " to: " & Utilities.FormatDateAsString(DtmDateTo)
            ObjRptParameterField.CurrentValues.Add(SngRptParaDiscreteValStructure)
            ObjRptParameterFields.Add(ObjRptParameterField)
            ObjRptParameterField = New CrystalDecisions.Shared.ParameterField
            ObjRptParameterField.ParameterFieldName = "BlnSubReport"
            SngRptParaDiscreteValStructure = New CrystalDecisions.Shared.ParameterDiscreteValue
            SngRptParaDiscreteValStructure.Value = False
            ObjRptParameterField.CurrentValues.Add(SngRptParaDiscreteValStructure)
            ObjRptParameterFields.Add(ObjRptParameterField)
            ObjRptParameterField = New CrystalDecisions.Shared.ParameterField
            ObjRptParameterField.ParameterFieldName = "BlnNotesIncluded"
            SngRptParaDiscreteValStructure = New CrystalDecisions.Shared.ParameterDiscreteValue
            SngRptParaDiscreteValStructure.Value = BlnIncludeNotes
            ObjRptParameterField.CurrentValues.Add(SngRptParaDiscreteValStructure)
            ObjRptParameterFields.Add(ObjRptParameterField)

            FrmPrg.UpdateSetProgress("Finishing...")
            ' Blocks until the UI thread has opened the viewer. The DoEvents loop in
            ' GenerateReport lets that happen.
            ReportDelegateComplete(New Object() {RptReport, ObjRptParameterFields})
            FrmPrg.UpdateSetProgress("Done...")
        Catch ex2 As System.Threading.ThreadAbortException
            ReportCrashed = True
            FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
        Catch ex3 As System.InvalidOperationException
            ReportCrashed = True
            FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
            My.MyApplication.DisplayError(ex3.ToString & Environment.NewLine & ex3.StackTrace)
        Catch ex As Exception
            ReportCrashed = True
            FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
            My.MyApplication.DisplayError(ex.ToString & Environment.NewLine & ex.StackTrace)
        End Try
    End Sub

#End Region

End Class
