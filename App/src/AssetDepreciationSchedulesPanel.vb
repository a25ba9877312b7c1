' Lets the user run the depreciation schedule report for each selected entity, one entity at a
' time on a background thread, and also gives a batch caller the same report's data and parameters
' through ValidateAndReturnDataSet. On click, GenerateReport walks the included entity
' definitions. For each one it makes that entity the global current entity, refreshes the options
' array and starts ExecuteThreadedReport, then pumps messages until the thread ends. The worker
' builds the data set and report, then hands them to ReportDelegateComplete, which moves back to
' the UI thread to open a viewer. ReportCrashed is shared by both threads and stops the loop after
' the first empty, aborted or failed run.
Option Explicit On


Imports System.Threading

Public Class AssetDepreciationSchedulesPanel
    Inherits System.Windows.Forms.UserControl
    Implements ValidateAndReturnDataSet

#Region "Variables"
    ''' <summary>
    ''' Signatures used to call ReportDelegateComplete and the cursor setters again on the UI thread
    ''' when the worker thread calls them.
    ''' </summary>
    Private Delegate Sub ReportCompleteHandler(ByVal obj As Object())
    Private Delegate Sub SetCursor()
    ''' <summary>
    ''' Raised by ReportComplete, with the report and its parameter fields wrapped in a
    ''' ProcessReportEventArgs.
    ''' </summary>
    Private Event ReportShow(ByVal Sender As Object, ByVal e As ProcessReportEventArgs)

    ''' <summary>
    ''' Progress form for the current run; WithEvents lets ReportAborted handle its Aborted event.
    ''' </summary>
    Private WithEvents FrmPrg As FrmReportProgress

    'Form reference
    Private WithEvents FrmToolReport As FrmReportTool

    'Threading
    Private ObjReportTh As Thread
#End Region

    ''' <summary>
    ''' Filled by GetDataObject; index 0 holds the chkIncludeNonDep state, which the worker reads as
    ''' BlnRestricted.
    ''' </summary>
    Private ObjReportOptions() As Object
    Private ArrIncluded As ArrayList
    Private FrmViewer As FrmReportView
    Private StrReportName As String = SubReportNames.AssetDepreciationSchedulesPanel
    ''' <summary>
    ''' Cleared at the start of GenerateReport and set by the worker on empty data, abort or error.
    ''' The entity loop checks it before each entity, so one failure skips every later entity in
    ''' that run.
    ''' </summary>
    Private BlnReportCrashed As Boolean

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
    ''' Takes a two-element array: index 0 is the report and index 1 is its parameter fields. When
    ''' the worker calls it, it calls itself again on the UI thread. The array is first stored in an
    ''' Object and then wrapped in a new one-element array, because Invoke treats an Object()
    ''' argument as the argument list. Passing obj directly would give two arguments to a
    ''' one-parameter delegate.
    ''' </summary>
    Private Sub ReportDelegateComplete(ByVal obj As Object())

        If InvokeRequired Then
            Dim ArgObj As Object = obj
            Dim d As New ReportCompleteHandler(AddressOf ReportDelegateComplete)
            Me.Invoke(d, New Object() {ArgObj})
        Else
            ' A new viewer form is made for each report, so each entity in a run opens its own
            ' window.
            FrmViewer = New FrmReportView()
            FrmViewer.crvViewer.ParameterFieldInfo = CType(obj(1), CrystalDecisions.Shared.ParameterFields)
            FrmViewer.crvViewer.ReportSource = CType(obj(0), CrystalDecisions.CrystalReports.Engine.ReportClass)
            FrmViewer.Show()
        End If

    End Sub

    Private Sub ReportComplete(ByVal RptReport As CrystalDecisions.CrystalReports.Engine.ReportClass, ByVal Fields As CrystalDecisions.Shared.ParameterFields)

        Dim ReportEventArg As ProcessReportEventArgs = New ProcessReportEventArgs(RptReport, Fields)
        RaiseEvent ReportShow(Me, ReportEventArg)

    End Sub
    ''' <summary>
    ''' Runs when the progress form reports an abort. Aborting the worker raises
    ''' ThreadAbortException inside ExecuteThreadedReport, and its handler sets ReportCrashed so the
    ''' loop in GenerateReport skips the remaining entities.
    ''' </summary>
    Private Sub ReportAborted() Handles FrmPrg.Aborted
        SetDefaultCursor()
        If ObjReportTh IsNot Nothing AndAlso ObjReportTh.IsAlive Then ObjReportTh.Abort()
    End Sub

    ''' <summary>
    ''' Both cursor setters can be called from the worker thread. They call themselves again through
    ''' Invoke so that Cursor is set only on the UI thread.
    ''' </summary>
    Private Sub SetWaitCursor()

        If InvokeRequired Then
            Dim d As New SetCursor(AddressOf SetWaitCursor)
            Invoke(d)
        Else
            Cursor = Cursors.WaitCursor
        End If

    End Sub
    Private Sub SetDefaultCursor()

        If InvokeRequired Then
            Dim d As New SetCursor(AddressOf SetDefaultCursor)
            Invoke(d)
        Else
            Cursor = Cursors.Default
        End If

    End Sub

    Private Sub btnGenerateAssetSummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerateAssetSummary.Click
        ' A run already in progress keeps its selection and progress form.
        If ObjReportTh IsNot Nothing AndAlso ObjReportTh.IsAlive Then Exit Sub
        ' Takes the entity definitions chosen on the host tool form; GenerateReport loops over
        ' this list.
        ArrIncluded = FrmToolReport.Included
        GenerateReport()
    End Sub
    Private Sub AssetDepreciationSchedulesPanel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "DepreciationSchedules.htm")
        ' The panel relies on being hosted on a FrmReportTool, because the click handler reads
        ' that form's Included list.
        FrmToolReport = CType(Me.FindForm, FrmReportTool)
    End Sub

    Public Sub SetDefaultOptions(ByVal ArgDateFrom As Date, ByVal ArgDateTo As Date, ByVal ArgDateAsAt As Date, Optional ByVal ArgBlnHideAccountNumber As String = "", Optional ByVal ArgBlnIncludeCash As String = "", Optional ByVal ArgBlnIncludeNotes As String = "") Implements ValidateAndReturnDataSet.SetDefaultOptions

    End Sub
    Public Function CheckReportToInclude() As Boolean Implements ValidateAndReturnDataSet.CheckReportToInclude
        Return chkDepreciationSchedule.Checked
    End Function
    Public Sub SetIncludeInBatchReport(ByVal ArgBlnInclude As Boolean) Implements ValidateAndReturnDataSet.SetIncludeInBatchReport
        chkDepreciationSchedule.Checked = ArgBlnInclude
    End Sub
    Public Function GetReportName() As String Implements ValidateAndReturnDataSet.GetReportName
        Return ReportName
    End Function

    Public Function ValidateUserInterface() As Boolean Implements ValidateAndReturnDataSet.ValidateUserInterface
        Return True
    End Function

    ''' <summary>
    ''' Builds a new one-element array on each call and stores it in ObjReportOptions as well as
    ''' returning it. GenerateReport calls it before starting each worker, so the thread reads the
    ''' checkbox state as it is at that moment.
    ''' </summary>
    Public Function GetDataObject() As Object() Implements ValidateAndReturnDataSet.GetDataObject
        ObjReportOptions = New Object(0) {}

        ObjReportOptions(0) = chkIncludeNonDep.Checked

        Return ObjReportOptions
    End Function

    ''' <summary>
    ''' Runs on the UI thread and returns only after every selected entity has been handled or a run
    ''' has set ReportCrashed.
    ''' </summary>
    Private Sub GenerateReport()

        Dim objEntityActive As Entity
        Dim objEntityReview As Entity

        Dim ArgEntityDef As EntityDefinition

        ReportCrashed = False
        Me.Cursor = Cursors.WaitCursor

        ' With no entities selected, the user is told so and nothing runs.
        If ArrIncluded.Count >= 1 Then

            'Save current entity
            objEntityActive = GlobalValues.CurrentEntity

            'Create Progress Form
            FrmPrg = New FrmReportProgress("Generating Depreciation Schedule Report.")
            FrmPrg.HideCancel()
            FrmPrg.Show()
            FrmPrg.UpdateSetProgress("Starting...")

            For Each ArgEntityDef In ArrIncluded

                If ReportCrashed = False Then
                    ' Cancel stays hidden while the entity loads and is shown only once a worker
                    ' exists that can be aborted.
                    FrmPrg.HideCancel()
                    ' Each entity is loaded and made GlobalValues.CurrentEntity before its worker
                    ' starts; the entity that was active before the run is put back after the
                    ' loop.
                    objEntityReview = DataController.LoadEntity(ArgEntityDef, False)
                    FrmPrg.UpdateSetProgress("Depreciation Report For: " & objEntityReview.Name)

                    'Change current entity to iterate through each entity
                    GlobalValues.CurrentEntity = objEntityReview

                    ObjReportTh = New Thread(AddressOf ExecuteThreadedReport)

                    'Set Object's Value
                    GetDataObject()

                    ObjReportTh.IsBackground = True
                    ObjReportTh.Start(objEntityReview)

                    FrmPrg.ShowCancel()

                    ' Spins with DoEvents instead of blocking so the UI thread keeps handling
                    ' messages. The worker's Invoke calls for the cursor and the viewer need this,
                    ' and a blocking wait here would leave them waiting on this thread with no
                    ' end.
                    While ObjReportTh.IsAlive
                        Application.DoEvents()
                    End While
                End If

            Next

            'Save active entity
            SetDefaultCursor()
            FrmPrg.UpdateSetComplete()
            GlobalValues.CurrentEntity = objEntityActive

        Else

            SetDefaultCursor()

            MessageBox.Show("No entity has been selected to report on." & vbCrLf & "Please select an entity and try again.", "Entity Not Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub
    ''' <summary>
    ''' Builds the same three parameters the report expects, with blank headers and BlnSubReport set
    ''' to True, for callers that need the parameter set without data.
    ''' </summary>
    Public Function GetEmptyReportParaFields() As CrystalDecisions.Shared.ParameterFields Implements ValidateAndReturnDataSet.GetEmptyReportParaFields
        Dim FieldsParas As CrystalDecisions.Shared.ParameterFields
        Dim FieldPara As CrystalDecisions.Shared.ParameterField
        Dim Field As CrystalDecisions.Shared.ParameterDiscreteValue

        FieldsParas = New CrystalDecisions.Shared.ParameterFields
        FieldPara = New CrystalDecisions.Shared.ParameterField
        FieldPara.ParameterFieldName = "Header"
        Field = New CrystalDecisions.Shared.ParameterDiscreteValue
        Field.Value = ""
        FieldPara.CurrentValues.Add(Field)
        FieldsParas.Add(FieldPara)

        FieldPara = New CrystalDecisions.Shared.ParameterField
        FieldPara.ParameterFieldName = "SubHeader"
        Field = New CrystalDecisions.Shared.ParameterDiscreteValue
        Field.Value = ""
        FieldPara.CurrentValues.Add(Field)
        FieldsParas.Add(FieldPara)

        FieldPara = New CrystalDecisions.Shared.ParameterField
        FieldPara.ParameterFieldName = "BlnSubReport"
        Field = New CrystalDecisions.Shared.ParameterDiscreteValue
        Field.Value = True
        FieldPara.CurrentValues.Add(Field)
        FieldsParas.Add(FieldPara)

        Return FieldsParas
    End Function
    ''' <summary>
    ''' Batch path: builds the data set for ArgEntity on the calling thread and pairs it with
    ''' parameters whose BlnSubReport is True. Unlike ExecuteThreadedReport, a missing data set
    ''' becomes an empty DepreciationScheduleSet instead of a message. Any failure returns Nothing,
    ''' and an error is shown only when CreateReportSet itself throws.
    ''' </summary>
    Public Function GetReportObject(ByVal ArgEntity As Entity, ByVal ArgObject As Object(), ByRef ArgFrmPrg As FrmReportProgress, ByVal ArrEntity As ArrayList) As SubReportDataSetFields Implements ValidateAndReturnDataSet.GetReportObject
        Try

            Dim BlnRestricted As Boolean = CType(ArgObject(0), Boolean)

            'Get Report Data Set
            Dim objMySet As DepreciationScheduleSet
            Dim ArgEntityDefinition As Entity = ArgEntity
            Try
                objMySet = AssetDepreciationInfo.CreateReportSet(ArgFrmPrg, ArgEntityDefinition, BlnRestricted)
            Catch ex As Exception
                My.MyApplication.DisplayError(ex.ToString & Environment.NewLine & ex.StackTrace)
                Return Nothing
            End Try

            If objMySet Is Nothing Then objMySet = New DepreciationScheduleSet

            'START: Progress Section
            ArgFrmPrg.UpdateSetProgress("Preparing data for report...")
            ArgFrmPrg.UpdateSetProgress("Reading depreciation schedules..")

            Dim FieldsParas As CrystalDecisions.Shared.ParameterFields
            Dim FieldPara As CrystalDecisions.Shared.ParameterField
            Dim Field As CrystalDecisions.Shared.ParameterDiscreteValue

            FieldsParas = New CrystalDecisions.Shared.ParameterFields
            FieldPara = New CrystalDecisions.Shared.ParameterField
            FieldPara.ParameterFieldName = "Header"
            Field = New CrystalDecisions.Shared.ParameterDiscreteValue
            Field.Value = ArgEntityDefinition.Name
            FieldPara.CurrentValues.Add(Field)
            FieldsParas.Add(FieldPara)

            FieldPara = New CrystalDecisions.Shared.ParameterField
            FieldPara.ParameterFieldName = "SubHeader"
            Field = New CrystalDecisions.Shared.ParameterDiscreteValue
            Field.Value = "Depreciation Schedules as at: " & Utilities.FormatDateAsString(Today)
            FieldPara.CurrentValues.Add(Field)
            FieldsParas.Add(FieldPara)

            FieldPara = New CrystalDecisions.Shared.ParameterField
            FieldPara.ParameterFieldName = "BlnSubReport"
            Field = New CrystalDecisions.Shared.ParameterDiscreteValue
            Field.Value = True
            FieldPara.CurrentValues.Add(Field)
            FieldsParas.Add(FieldPara)

            ArgFrmPrg.UpdateSetProgress("Finishing...")

            Return New SubReportDataSetFields(objMySet, FieldsParas)
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Worker body started by GenerateReport with the entity as its argument. It reads
    ''' ObjReportOptions, so GetDataObject must run first. Every path other than success completes
    ''' the progress form and resets the cursor.
    ''' </summary>
    Private Sub ExecuteThreadedReport(ByVal ArgObject As Object)
        Try
            Dim BlnRestricted As Boolean = CType(ObjReportOptions(0), Boolean)

            'Get Report Data Set
            Dim objMySet As DepreciationScheduleSet

            Dim ArgEntity As Entity = CType(ArgObject, Entity)
            objMySet = AssetDepreciationInfo.CreateReportSet(FrmPrg, ArgEntity, BlnRestricted)

            'As the name suggests this checks that the physical asset table contains at least one
            'query, ie if it doesn't the report containing no information will not be displayed.
            'This needs to happen as the AssetDepreciationInfo.CreateReportSet creates the report
            'on physical assets.

            If objMySet Is Nothing Then
                FrmPrg.UpdateSetComplete()
                SetDefaultCursor()
                MessageBox.Show("There are no depreciation records to display.", "No Records Match.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' The null case and the zero-row case both stop here and set ReportCrashed, which
                ' also ends the run for the entities still to come.
                ReportCrashed = True
                Exit Sub
            ElseIf objMySet.PhysicalAsset.Rows.Count = 0 Then
                FrmPrg.UpdateSetComplete()
                SetDefaultCursor()
                MessageBox.Show("There are no depreciation records to display.", "No Records Match.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ReportCrashed = True
                Exit Sub
            End If

            Dim RptReport As New DepreciationReport

            'START: Progress Section
            FrmPrg.UpdateSetProgress("Preparing data for report...")
            RptReport.PrintOptions.PaperSize = CrystalDecisions.[Shared].PaperSize.PaperA4
            RptReport.SetDataSource(objMySet)

            FrmPrg.UpdateSetProgress("Reading depreciation schedules..")

            Dim FieldsParas As CrystalDecisions.Shared.ParameterFields
            Dim FieldPara As CrystalDecisions.Shared.ParameterField
            Dim Field As CrystalDecisions.Shared.ParameterDiscreteValue

            FieldsParas = New CrystalDecisions.Shared.ParameterFields
            FieldPara = New CrystalDecisions.Shared.ParameterField
            FieldPara.ParameterFieldName = "Header"
            Field = New CrystalDecisions.Shared.ParameterDiscreteValue
            Field.Value = ArgEntity.Name
            FieldPara.CurrentValues.Add(Field)
            FieldsParas.Add(FieldPara)

            FieldPara = New CrystalDecisions.Shared.ParameterField
            FieldPara.ParameterFieldName = "SubHeader"
            Field = New CrystalDecisions.Shared.ParameterDiscreteValue
            Field.Value = "Depreciation Schedules as at: " & Utilities.FormatDateAsString(Today)
            FieldPara.CurrentValues.Add(Field)
            FieldsParas.Add(FieldPara)

            FieldPara = New CrystalDecisions.Shared.ParameterField
            FieldPara.ParameterFieldName = "BlnSubReport"
            Field = New CrystalDecisions.Shared.ParameterDiscreteValue
            ' False here, whereas GetReportObject and GetEmptyReportParaFields pass True.
            Field.Value = False
            FieldPara.CurrentValues.Add(Field)
            FieldsParas.Add(FieldPara)

            FrmPrg.UpdateSetProgress("Finishing...")
            'END: Progress Section

            Me.ReportDelegateComplete(New Object() {RptReport, FieldsParas})
            FrmPrg.UpdateSetProgress("Done...")

        Catch ex As ThreadAbortException

            ' Raised when ReportAborted aborts this thread; no error is shown, only the progress
            ' form and cursor are reset.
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
            My.MyApplication.DisplayError(ex.ToString() & Environment.NewLine & ex.StackTrace)

        End Try

    End Sub
End Class
