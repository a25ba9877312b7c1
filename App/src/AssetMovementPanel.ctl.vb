' A user control that sets the options for an asset movement report and shows it in a viewer,
' rendering each selected entity one at a time on a worker thread. The generate button validates
' the options and loads each included entity. It packs the options into ObjReportOptions and
' starts ExecuteThreadedreport, which builds the dataset, binds the report and hands it back to
' the UI thread to open a viewer. The UI loop and the worker share ObjReportOptions, FrmPrg and
' ReportCrashed. The loop pumps messages until each worker ends before starting the next. The
' ValidateAndReturnDataSet members expose the same options and data to a host that builds reports
' without the viewer.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class AssetMovementPanel
    Inherits System.Windows.Forms.UserControl
    Implements ValidateAndReturnDataSet

    Private Event ReportShow(ByVal Sender As Object, ByVal e As ProcessReportEventArgs)
    ''' <summary>
    ''' Progress window for the current run, created fresh in GenerateReport; its Aborted event
    ''' stops the worker, and the worker posts progress text to it.
    ''' </summary>
    Private WithEvents FrmPrg As FrmReportProgress
    ''' <summary>
    ''' Host form, taken from FindForm at Load; its entity-selection events enable or lock the asset
    ''' type options, and its Included list drives GenerateReport.
    ''' </summary>
    Private WithEvents FrmToolReport As FrmReportTool
    ''' <summary>
    ''' The single worker thread for the entity now being rendered; it is replaced for each entity,
    ''' and the click guard tests it to stop overlapping runs.
    ''' </summary>
    Private ObjReportTh As Threading.Thread
    ''' <summary>
    ''' Six options in fixed order: type code, class code, from date, to date, include cash, include
    ''' notes. GetDataObject writes it, and ExecuteThreadedreport reads it by position.
    ''' </summary>
    Private ObjReportOptions() As Object
    Private ArrIncluded As ArrayList
    Private FrmViewer As FrmReportView
    Private StrReportName As String = SubReportNames.AssetMovementPanel
    ''' <summary>
    ''' Set to True by the worker on no data, abort or error, and reset at the start of each run;
    ''' GenerateReport checks it before each entity, so one failure skips the entities that follow.
    ''' </summary>
    Private BlnReportCrashed As Boolean

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region

    Public Property ReportCrashed() As Boolean
        Get
            Return BlnReportCrashed
        End Get
        Set(ByVal Value As Boolean)
            BlnReportCrashed = Value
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
    ''' <summary>
    ''' Runs on the UI thread whether it is called from the worker or not. The array is wrapped as
    ''' one Object so Invoke passes it as a single argument, with the report at index 0 and its
    ''' parameters at index 1. Invoke is synchronous, so the worker waits until the viewer is shown.
    ''' </summary>
    Private Sub ReportDelegateComplete(ByVal obj() As Object)
        If Me.InvokeRequired Then
            Dim del As New ReportCompleteHandler(AddressOf ReportDelegateComplete)
            Dim objs As Object = obj
            Me.Invoke(del, New Object() {objs})
        Else
            FrmViewer = New FrmReportView
            ' Parameters are assigned before the report source so the viewer has the values when
            ' the report binds.
            FrmViewer.crvViewer.ParameterFieldInfo = CType(obj(1), CrystalDecisions.Shared.ParameterFields)
            FrmViewer.crvViewer.ReportSource = CType(obj(0), ReportClass)
            FrmViewer.Show()
        End If
    End Sub
    ''' <summary>
    ''' When the host has more than one entity included, the asset type is forced to index 1 and
    ''' locked. Setting SelectedIndex raises SelectedIndexChanged, which rebuilds the asset class
    ''' list for that choice.
    ''' </summary>
    Private Sub SetMultipleEntityEvent() Handles FrmToolReport.MultipleEntity
        cmbAssetsToInclude.SelectedIndex = 1
        cmbAssetsToInclude.Enabled = False
        LblInfo.Text = "Some of the report options has been disabled." & _
                         vbNewLine & "To enable these options please include only " & _
                         GlobalValues.CurrentEntity.Name & " from the first page."
    End Sub
    ''' <summary>
    ''' Returning to one entity restores index 0 through LoadDefaults, which clears the class list
    ''' back to its placeholder, and unlocks the asset type list.
    ''' </summary>
    Private Sub SetSingleEntityEvent() Handles FrmToolReport.SingleEntity
        LoadDefaults()
        cmbAssetsToInclude.Enabled = True
        LblInfo.Text = ""
    End Sub
    Private Sub ReportComplete(ByVal RptReport As ReportClass, ByVal Fields As ParameterFields)
        Dim e As New ProcessReportEventArgs(RptReport, Fields)
        RaiseEvent ReportShow(Me, e)
    End Sub
    ''' <summary>
    ''' Aborting the worker makes it throw ThreadAbortException, and its handler sets ReportCrashed,
    ''' so GenerateReport's loop skips any remaining entities.
    ''' </summary>
    Private Sub ReportAborted() Handles FrmPrg.Aborted
        SetDefaultCursor()
        If Not ObjReportTh Is Nothing AndAlso ObjReportTh.IsAlive Then
            ObjReportTh.Abort()
        End If
    End Sub
    Private Delegate Sub SetCursor()
    ''' <summary>
    ''' Both cursor helpers can be called from the worker or the UI thread; on the worker they
    ''' re-enter themselves through Invoke.
    ''' </summary>
    Private Sub SetWaitCursor()
        If Me.InvokeRequired Then
            Dim del As New SetCursor(AddressOf SetWaitCursor)
            Me.Invoke(del)
        Else
            Cursor = Cursors.WaitCursor
        End If
    End Sub
    Private Sub SetDefaultCursor()
        If Me.InvokeRequired Then
            Dim del As New SetCursor(AddressOf SetDefaultCursor)
            Me.Invoke(del)
        Else
            Cursor = Cursors.Default
        End If
    End Sub
    Private Sub LoadDefaults()
        cmbAssetsToInclude.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Only the from and to dates and the cash flag are applied. A date equal to Nothing (the
    ''' default Date value) leaves its picker unchanged. An empty or blank cash string leaves the
    ''' checkbox alone; any other value must convert with CBool, for example "True".
    ''' </summary>
    Public Sub SetDefaultOptions(ByVal ArgDateFrom As Date, ByVal ArgDateTo As Date, ByVal ArgDateAsAt As Date, Optional ByVal ArgBlnHideAccountNumber As String = "", Optional ByVal ArgBlnIncludeCash As String = "", Optional ByVal ArgBlnIncludeNotes As String = "") Implements ValidateAndReturnDataSet.SetDefaultOptions
        If ArgDateFrom <> Nothing Then
            DclStart.DateValue = ArgDateFrom
        End If
        If ArgDateTo <> Nothing Then
            DclEnd.DateValue = ArgDateTo
        End If
        If Not ArgBlnIncludeCash.Trim.Length = 0 Then
            ChkIncludeCashSummary.Checked = CBool(ArgBlnIncludeCash)
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the asset class list from the current entity's asset classes whenever the asset
    ''' type changes. Index 0 is always "-- Select --" and index 1 is an "all" entry, so
    ''' GetDataObject can read index 1 as "ALL". Physical and financial lists skip undefined
    ''' classes. Any other selection, such as the placeholder chosen by LoadDefaults, leaves only
    ''' "-- Select --" and the cash box unchecked.
    ''' </summary>
    Private Sub cmbAssetsToInclude_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAssetsToInclude.SelectedIndexChanged
        ChkIncludeCashSummary.Checked = False
        CmbAssetClassSummary.Items.Clear()
        CmbAssetClassSummary.Items.Add("-- Select --")
        Select Case cmbAssetsToInclude.SelectedItem.ToString
            Case "All Assets"
                CmbAssetClassSummary.Enabled = False
                CmbAssetClassSummary.Items.Add("All Assets")
                For Each AcLoop As AssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
                    CmbAssetClassSummary.Items.Add(AcLoop.Number & " - " & AcLoop.Name)
                Next
                ' All Assets always reports every class, so the "All Assets" entry is selected and
                ' the list locked; the user cannot narrow it.
                CmbAssetClassSummary.SelectedIndex = 1
                CmbAssetClassSummary.Enabled = False
                ChkIncludeCashSummary.Enabled = True
                ChkIncludeCashSummary.Checked = True
            Case "Physical Assets Only"
                CmbAssetClassSummary.Enabled = True
                CmbAssetClassSummary.Items.Add("All Physical Assets")
                For Each AcLoop As AssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
                    If (AcLoop.AssetClassType = AssetClassType.Physical) And Not AcLoop.Undefined Then
                        CmbAssetClassSummary.Items.Add(AcLoop.Number & " - " & AcLoop.Name)
                    End If
                Next
                CmbAssetClassSummary.SelectedIndex = 0
                CmbAssetClassSummary.Enabled = True
                ChkIncludeCashSummary.Enabled = False
                ChkIncludeCashSummary.Checked = False
            Case "Financial Assets Only"
                CmbAssetClassSummary.Enabled = True
                CmbAssetClassSummary.Items.Add("All Financial Assets")
                For Each AcLoop As AssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
                    If (AcLoop.AssetClassType = AssetClassType.DerivativeFinancial Or _
                     AcLoop.AssetClassType = AssetClassType.StandardFinancial) And _
                     Not AcLoop.Undefined Then
                        CmbAssetClassSummary.Items.Add(AcLoop.Number & " - " & AcLoop.Name)
                    End If
                Next
                CmbAssetClassSummary.SelectedIndex = 0
                CmbAssetClassSummary.Enabled = True
                ChkIncludeCashSummary.Enabled = True
                ChkIncludeCashSummary.Checked = True
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' The host must be an FrmReportTool, because the click handler reads its Included list.
    ''' LoadDefaults runs here so the class list starts with only its placeholder.
    ''' </summary>
    Private Sub AssetMovementPanel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "AssetMovement.htm")
        LoadDefaults()
        FrmToolReport = CType(FindForm, FrmReportTool)
    End Sub
    Private Sub btnGenerateAssetMovementReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerateAssetMovementReport.Click
        ' GenerateReport pumps messages while a worker runs, so this button can be clicked again
        ' mid-run; this guard stops a second run from starting.
        If ObjReportTh IsNot Nothing AndAlso ObjReportTh.IsAlive Then Exit Sub
        ' Takes the host's entity list at click time; GenerateReport walks this list.
        ArrIncluded = FrmToolReport.Included
        GenerateReport()
    End Sub
#Region "ValidateAndReturnDataSet Implementation"
    Public Function CheckReportToInclude() As Boolean Implements ValidateAndReturnDataSet.CheckReportToInclude
        Return chkAssetMovement.Checked
    End Function
    Public Sub SetIncludeInBatchReport(ByVal ArgBlnInclude As Boolean) Implements ValidateAndReturnDataSet.SetIncludeInBatchReport
        chkAssetMovement.Checked = ArgBlnInclude
    End Sub
    Public Function GetReportName() As String Implements ValidateAndReturnDataSet.GetReportName
        Return ReportName
    End Function
    ''' <summary>
    ''' Checks run in order and stop at the first failure, focusing the control at fault. Equal
    ''' start and end dates pass; only an end strictly before the start fails. For example, a start
    ''' of the 10th and an end of the 9th is rejected.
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
            MessageBox.Show("Report end date can not be less than start date." & vbNewLine & "Please enter a valid date to report on for: " & ReportName, "Error: Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
            DclEnd.Focus()
            Return False
        Else
            Return True
        End If

    End Function
    ''' <summary>
    ''' The type code comes from SelectedIndex minus 1, so indexes 1, 2 and 3 give ALL, PHY and FIN.
    ''' Index 1 of the class list gives "ALL". Any other index takes the first three characters of
    ''' the item text, so "101 - Buildings" gives "101". Validation has already rejected index 0 in
    ''' both lists when GenerateReport calls this.
    ''' </summary>
    Public Function GetDataObject() As Object() Implements ValidateAndReturnDataSet.GetDataObject
        Dim ArgStrType As String = String.Empty
        Dim ArgStrClass As String = String.Empty
        Select Case cmbAssetsToInclude.SelectedIndex - 1
            Case 0
                ArgStrType = "ALL"
            Case 1
                ArgStrType = "PHY"
            Case 2
                ArgStrType = "FIN"
        End Select
        Select Case CmbAssetClassSummary.SelectedIndex
            Case 1
                ArgStrClass = "ALL"
            Case Else
                ArgStrClass = CmbAssetClassSummary.SelectedItem.ToString.Substring(0, 3)
        End Select
        Me.ObjReportOptions = New Object() {ArgStrType, ArgStrClass, DclStart.DateValue, DclEnd.DateValue, ChkIncludeCashSummary.Checked, chkIncludeNotes.Checked}
        Return ObjReportOptions
    End Function
#End Region

    ''' <summary>
    ''' For each included entity it loads the entity and makes it current. It rebuilds the options,
    ''' then starts a background worker and spins on DoEvents until that worker ends. Only one
    ''' worker exists at a time, so the shared ObjReportOptions field and FrmPrg are never written
    ''' by two runs at once. The entity that was current before the run is restored after the loop.
    ''' </summary>
    Private Sub GenerateReport()
        If Not ValidateUserInterface() Then
            Exit Sub
        Else
            Me.Cursor = Cursors.WaitCursor
            ReportCrashed = False
            ' An empty Included list shows a message instead of a progress window.
            If Me.ArrIncluded.Count >= 1 Then
                Dim SelectedEntity As Entity = GlobalValues.CurrentEntity
                Me.FrmPrg = New FrmReportProgress("Generating Asset Movement Report.")
                ' Cancel stays hidden while an entity is loading, and is shown only once a worker
                ' exists for Aborted to stop.
                Me.FrmPrg.HideCancel()
                Me.FrmPrg.Show()
                Me.FrmPrg.UpdateSetProgress("Starting...")
                For Each EntDef As EntityDefinition In Me.ArrIncluded
                    If Not Me.ReportCrashed Then
                        Me.FrmPrg.HideCancel()
                        Dim PrintEntity As Entity = DataController.LoadEntity(EntDef, False)
                        Me.FrmPrg.UpdateSetProgress("Asset Movement Report For: " & PrintEntity.Name)
                        ' The loaded entity becomes the global current entity while its report is
                        ' built; the original is put back after the loop.
                        GlobalValues.CurrentEntity = PrintEntity
                        ObjReportTh = New Threading.Thread(New Threading.ParameterizedThreadStart(AddressOf ExecuteThreadedreport))
                        ' ObjReportOptions is the field the worker thread reads, so it must be filled
                        ' before Start. It is rebuilt for each entity.
                        ObjReportOptions = GetDataObject()
                        ObjReportTh.IsBackground = True
                        ObjReportTh.Start(PrintEntity)
                        Me.FrmPrg.ShowCancel()
                        ' DoEvents keeps the progress window and its cancel button responsive
                        ' while this UI thread waits.
                        While ObjReportTh.IsAlive ' Can't quit before thread done
                            Application.DoEvents()
                        End While
                    End If
                Next
                SetDefaultCursor()
                Me.FrmPrg.UpdateSetComplete()
                GlobalValues.CurrentEntity = SelectedEntity
            Else
                SetDefaultCursor()
                MessageBox.Show("No entity has been selected to report on." & vbNewLine & "Please select an entity and try again.", "Entity Not Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns the same four parameter names the report builders fill, with blank headers,
    ''' BlnSubReport True and notes off. A caller then has a complete parameter set without building
    ''' any data.
    ''' </summary>
    Public Function GetEmptyReportParaFields() As ParameterFields Implements ValidateAndReturnDataSet.GetEmptyReportParaFields
        Dim Fields As New ParameterFields
        Dim Field As New ParameterField

        Field.ParameterFieldName = "Header"
        Dim Value As New ParameterDiscreteValue
        Value.Value = ""
        Field.CurrentValues.Add(Value)
        Fields.Add(Field)

        Field = New ParameterField
        Field.ParameterFieldName = "SubHeader"
        Value = New ParameterDiscreteValue
        Value.Value = ""
        Field.CurrentValues.Add(Value)
        Fields.Add(Field)

        Field = New ParameterField
        Field.ParameterFieldName = "BlnSubReport"
        Value = New ParameterDiscreteValue
        Value.Value = True
        Field.CurrentValues.Add(Value)
        Fields.Add(Field)

        Field = New ParameterField
        Field.ParameterFieldName = "BlnNotesIncluded"
        Value = New ParameterDiscreteValue
        Value.Value = False
        Field.CurrentValues.Add(Value)
        Fields.Add(Field)

        Return Fields
    End Function
    ''' <summary>
    ''' Builds the dataset and parameter set for one entity without starting a thread or opening a
    ''' viewer. It reads options from ArgObject in the same six-element order GetDataObject
    ''' produces. A failure in CreateDataSet shows the error and returns Nothing, and any other
    ''' failure also returns Nothing. A Nothing dataset is replaced by an empty AssetMovementSet, so
    ''' the caller gets an object to bind even when nothing matched.
    ''' </summary>
    Public Function GetReportObject(ByVal ArgEntity As Entity, ByVal ArgObject() As Object, ByRef ArgFrmPrg As FrmReportProgress, ByVal ArrEntity As ArrayList) As SubReportDataSetFields Implements ValidateAndReturnDataSet.GetReportObject
        Try
            'Copy data from ArgObject
            Dim StrCode As String = ArgObject(0).ToString
            Dim StrDesc As String = ArgObject(1).ToString
            Dim DatFrom As Date = CDate(ArgObject(2))
            Dim DatTo As Date = CDate(ArgObject(3))
            Dim BlnIncludeCash As Boolean = CBool(ArgObject(4))
            Dim BlnIncludeNotes As Boolean = CBool(ArgObject(5))
            'Obtain Dataset    
            Dim AssetMovementDataSet As AssetMovementSet = Nothing
            Dim ArgEntityTemp As Entity = ArgEntity
            Try
                AssetMovementDataSet = AssetMovementInfo.CreateDataSet(StrCode, StrDesc, BlnIncludeCash, DatFrom, DatTo, ArgFrmPrg, BlnIncludeNotes, ArgEntityTemp)
            Catch ex As Exception
                My.MyApplication.DisplayError(ex.ToString & Environment.NewLine & ex.StackTrace)
                Return Nothing
            End Try
            If AssetMovementDataSet Is Nothing Then AssetMovementDataSet = New AssetMovementSet
            'Initialise crystal report document and subreports
            Dim ReportParaFields As ParameterFields
            Dim Field As ParameterField
            Dim Value As ParameterDiscreteValue
            ReportParaFields = New ParameterFields
            Field = New ParameterField
            Field.ParameterFieldName = "Header"
            Value = New ParameterDiscreteValue
            Value.Value = ArgEntityTemp.Name
            Field.CurrentValues.Add(Value)
            ReportParaFields.Add(Field)

            Field = New ParameterField
            Field.ParameterFieldName = "SubHeader"
            Value = New ParameterDiscreteValue
            Dim StrHeader As String = "Asset Movement Report, from: " & Utilities.FormatDateAsString(DatFrom) & " to: " & Utilities.FormatDateAsString(DatTo)
            Value.Value = StrHeader
            Field.CurrentValues.Add(Value)
            ReportParaFields.Add(Field)

            Field = New ParameterField
            Field.ParameterFieldName = "BlnSubReport"
            Value = New ParameterDiscreteValue
            ' BlnSubReport is True here, unlike the False set by ExecuteThreadedreport for a
            ' report shown on its own.
            Value.Value = True
            Field.CurrentValues.Add(Value)
            ReportParaFields.Add(Field)

            Field = New ParameterField
            Field.ParameterFieldName = "BlnNotesIncluded"
            Value = New ParameterDiscreteValue
            Value.Value = False
            Field.CurrentValues.Add(Value)
            ReportParaFields.Add(Field)

            ArgFrmPrg.UpdateSetProgress("Finishing...")
            Return New SubReportDataSetFields(AssetMovementDataSet, ReportParaFields)
        Catch : Return Nothing : End Try
    End Function
    Private Delegate Sub ReportCompleteHandler(ByVal obj() As Object)
    ''' <summary>
    ''' Runs on the worker thread with the entity as its argument, while the options come from the
    ''' shared ObjReportOptions field, which GenerateReport fills before Start. A Nothing dataset or
    ''' one with no asset rows ends the run as crashed. On success it binds the data, builds the
    ''' parameters and calls ReportDelegateComplete, which shows the viewer on the UI thread.
    ''' </summary>
    Private Sub ExecuteThreadedreport(ByVal ArgObject As Object)
        Try

            'Copy data from ArgObject
            Dim AssetMovementDataSet As AssetMovementSet = Nothing
            Dim StrCode As String = ObjReportOptions(0).ToString
            Dim StrDesc As String = ObjReportOptions(1).ToString
            Dim DatFrom As Date = CDate(ObjReportOptions(2))
            Dim DatTo As Date = CDate(ObjReportOptions(3))
            Dim BlnIncludeCash As Boolean = CBool(ObjReportOptions(4))
            Dim BlnIncludeNotes As Boolean = CBool(ObjReportOptions(5))
            Dim PrintEntity As Entity = CType(ArgObject, Entity)
            'Obtain Dataset    
            AssetMovementDataSet = AssetMovementInfo.CreateDataSet(StrCode, StrDesc, BlnIncludeCash, DatFrom, DatTo, FrmPrg, BlnIncludeNotes, PrintEntity)
            If AssetMovementDataSet Is Nothing Then
                FrmPrg.UpdateSetComplete()
                SetDefaultCursor()
                MessageBox.Show("There are no Assets matching the defined criteria.", "No Assets Match.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Marking the run as crashed stops GenerateReport from rendering the remaining
                ' entities.
                ReportCrashed = True
                Exit Sub
            End If        'Ensure Dataset    
            If AssetMovementDataSet.AssetTable.Rows.Count = 0 Then
                FrmPrg.UpdateSetComplete()
                SetDefaultCursor()
                MessageBox.Show("There are no Assets matching the defined criteria.", "No Assets Match.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ReportCrashed = True
                Exit Sub
            End If
            'Initialise crystal report document and subreports
            Dim Report As New AssetMovementReport
            Dim NotesDataSet As New NotesToAccountsSet
            ' The Notes subreport gets data only when notes are requested; the BlnNotesIncluded
            ' parameter below carries the same flag to the report.
            If BlnIncludeNotes Then
                NotesDataSet = NotesInfo.CreateDataset(PrintEntity, "Account Notes For: " & PrintEntity.Name, "", True)
                Report.OpenSubreport("Notes").SetDataSource(NotesDataSet)
            End If


            Report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
            ' The main data source is set after the subreport so both are bound before the report
            ' goes to the viewer.
            Report.SetDataSource(AssetMovementDataSet)
            Dim ReportParaFields As ParameterFields
            Dim Field As ParameterField
            Dim Value As ParameterDiscreteValue

            ReportParaFields = New ParameterFields
            Field = New ParameterField
            Field.ParameterFieldName = "Header"
            Value = New ParameterDiscreteValue
            Value.Value = PrintEntity.Name
            Field.CurrentValues.Add(Value)
            ReportParaFields.Add(Field)

            Field = New ParameterField
            Field.ParameterFieldName = "SubHeader"

            Value = New ParameterDiscreteValue
            Dim StrHeader As String = "Asset Movement Report, from: " & Utilities.FormatDateAsString(DatFrom) & " to: " & Utilities.FormatDateAsString(DatTo)
            Value.Value = StrHeader
            Field.CurrentValues.Add(Value)
            ReportParaFields.Add(Field)

            Field = New ParameterField
            Field.ParameterFieldName = "BlnSubReport"
            Value = New ParameterDiscreteValue
            Value.Value = False
            Field.CurrentValues.Add(Value)
            ReportParaFields.Add(Field)

            Field = New ParameterField
            Field.ParameterFieldName = "BlnNotesIncluded"
            Value = New ParameterDiscreteValue
            Value.Value = BlnIncludeNotes
            Field.CurrentValues.Add(Value)
            ReportParaFields.Add(Field)

            FrmPrg.UpdateSetProgress("Finishing...")
            Me.ReportDelegateComplete(New Object() {Report, ReportParaFields})

            FrmPrg.UpdateSetProgress("Done...")
            Exit Sub
        Catch ex As Threading.ThreadAbortException
            ReportCrashed = True
            FrmPrg.UpdateSetComplete()

            SetDefaultCursor()
            Exit Sub
        Catch ex As InvalidOperationException
            ReportCrashed = True
            FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
            My.MyApplication.DisplayError(ex.ToString & Environment.NewLine & ex.StackTrace)
            Exit Sub
        Catch ex As Exception
            ReportCrashed = True
            FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
            My.MyApplication.DisplayError(ex.ToString & Environment.NewLine & ex.StackTrace)
            Exit Sub
        End Try

    End Sub
End Class
