' Provides the notes-to-the-accounts panel of the report tool. It either hands a notes dataset to
' a batch run or builds and shows a notes report for each selected entity. A click reads the
' selected entities from the host tool form. GenerateReport then loops over them on the UI thread,
' swapping GlobalValues.CurrentEntity for each and running ExecuteThreadedReport on a background
' thread while pumping messages until it ends. The worker fills the dataset, binds it to a
' NotesReport and marshals the finished report back to the UI thread to open a viewer.
' ReportCrashed is set on empty data, abort or error, and makes the loop skip every remaining
' entity.
Imports CrystalDecisions.CrystalReports.Engine

Public Class NotesPanel
    Implements ValidateAndReturnDataSet

#Region "Local Variables"
    Private Event ReportShow(ByVal Sender As Object, ByVal e As ProcessReportEventArgs)
    ''' <summary>
    ''' Progress dialog shared by the UI loop and the worker thread; its Aborted event runs
    ''' ReportAborted.
    ''' </summary>
    Private WithEvents FrmPrg As FrmReportProgress
    ''' <summary>
    ''' Host form, taken in NotesPanel_Load; its Included list supplies the entities to report on.
    ''' </summary>
    Private WithEvents FrmToolReport As FrmReportTool
    ''' <summary>
    ''' Current worker thread; the button handler also checks it so a second run cannot start while
    ''' one is alive.
    ''' </summary>
    Private ObjReportTh As Threading.Thread
    Private ObjReportOptions() As Object
    Private ArrIncluded As ArrayList
    Private FrmViewer As FrmReportView
    Private StrReportName As String = SubReportNames.NotesPanel
    ''' <summary>
    ''' Written by the worker on failure and read by the UI loop in GenerateReport to stop
    ''' processing further entities.
    ''' </summary>
    Private BlnReportCrashed As Boolean
#End Region

#Region "ReportProperties"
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
        Set(ByVal Value As String)
            StrReportName = Value
        End Set
    End Property
#End Region

#Region "Report Handling"
#Region "Delegates"
    Private Delegate Sub ReportCompleteHandler(ByVal obj() As Object)
    Private Delegate Sub SetCursor()
#End Region
#Region "Report Handling"
    ''' <summary>
    ''' When called from the worker, this re-enters itself through Invoke. The array is wrapped as
    ''' the single element of a new Object array because Invoke takes a parameter array and would
    ''' otherwise spread obj's elements as separate arguments. Element 0 must be a ReportClass, and
    ''' each call opens its own viewer window, so a run over three entities opens three viewers.
    ''' </summary>
    Private Sub ReportDelegateComplete(ByVal obj() As Object)
        If Me.InvokeRequired Then
            Dim dReportComplete As New ReportCompleteHandler(AddressOf ReportDelegateComplete)
            Dim _obj As Object
            _obj = obj
            Me.Invoke(dReportComplete, New Object() {_obj})
        Else
            FrmViewer = New FrmReportView
            FrmViewer.crvViewer.ReportSource = CType(obj(0), CrystalDecisions.CrystalReports.Engine.ReportClass)
            FrmViewer.Show()
        End If
    End Sub
    ''' <summary>
    ''' Packs the report and its parameter fields into ProcessReportEventArgs and raises ReportShow
    ''' with them.
    ''' </summary>
    Private Sub ReportComplete(ByVal RptReport As CrystalDecisions.CrystalReports.Engine.ReportClass, ByVal Fields As CrystalDecisions.Shared.ParameterFields)
        Dim Report As New ProcessReportEventArgs(RptReport, Fields)
        RaiseEvent ReportShow(Me, Report)
    End Sub
    ''' <summary>
    ''' Aborting the worker raises ThreadAbortException inside ExecuteThreadedReport, which sets
    ''' ReportCrashed so GenerateReport skips the remaining entities.
    ''' </summary>
    Private Sub ReportAborted() Handles FrmPrg.Aborted
        SetDefaultCursor()
        If (ObjReportTh Is Nothing) = False AndAlso (ObjReportTh.IsAlive) = True Then ObjReportTh.Abort()
    End Sub
    ''' <summary>
    ''' Both cursor helpers re-invoke themselves on the UI thread when the worker calls them.
    ''' </summary>
    Private Sub SetWaitCursor()
        If Me.InvokeRequired Then
            Dim dCursor As New SetCursor(AddressOf SetWaitCursor)
            Me.Invoke(dCursor)
        Else
            Me.Cursor = Cursors.WaitCursor
        End If
    End Sub
    Private Sub SetDefaultCursor()
        If Me.InvokeRequired Then
            Dim dCursor As New SetCursor(AddressOf SetDefaultCursor)
            Me.Invoke(dCursor)
        Else
            Cursor = Cursors.Default
        End If
    End Sub
#End Region
#End Region

    ''' <summary>
    ''' The panel expects to sit on a FrmReportTool; the cast throws for any other form type.
    ''' </summary>
    Private Sub NotesPanel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Utilities.CascadeHelp(Me, "NotesReport.htm")
        FrmToolReport = CType(Me.FindForm, FrmReportTool)
    End Sub
    ''' <summary>
    ''' Only ArgBlnIncludeNotes is read, and a blank value leaves the check box and label untouched.
    ''' A value CBool accepts, such as "True", checks and locks the box with an explanatory label,
    ''' so the user cannot drop the report from the batch here. "False" unchecks and unlocks the box
    ''' and clears the label.
    ''' </summary>
    Public Sub SetDefaultOptions(ByVal ArgDateFrom As Date, ByVal ArgDateTo As Date, ByVal ArgDateAsAt As Date, Optional ByVal ArgBlnHideAccountNumber As String = "", Optional ByVal ArgBlnIncludeCash As String = "", Optional ByVal ArgBlnIncludeNotes As String = "") Implements ValidateAndReturnDataSet.SetDefaultOptions
        Dim BlnIncludeNotes As Boolean = False

        If ArgBlnIncludeNotes.Trim.Length <> 0 Then
            BlnIncludeNotes = CBool(ArgBlnIncludeNotes)
            chkNotesReport.Checked = BlnIncludeNotes
            If BlnIncludeNotes = True Then
                chkNotesReport.Enabled = False
                LblInfo.Text = "This report will be included in the batch report." & Microsoft.VisualBasic.ControlChars.NewLine & "To exclude it, please make sure that the 'Include Notes to the Accounts' check box is not selected in default options."
            Else
                chkNotesReport.Enabled = True
                LblInfo.Text = ""
            End If
        End If
    End Sub
    Public Function CheckReportToInclude() As Boolean Implements ValidateAndReturnDataSet.CheckReportToInclude
        Return chkNotesReport.Checked
    End Function
    ''' <summary>
    ''' Has no effect while SetDefaultOptions has locked the box, so an inclusion from default
    ''' options cannot be overridden.
    ''' </summary>
    Public Sub SetIncludeInBatchReport(ByVal ArgBlnInclude As Boolean) Implements ValidateAndReturnDataSet.SetIncludeInBatchReport
        If chkNotesReport.Enabled = True Then chkNotesReport.Checked = ArgBlnInclude
    End Sub
    Public Function GetReportName() As String Implements ValidateAndReturnDataSet.GetReportName
        Return ReportName
    End Function
    Public Function ValidateUserInterface() As Boolean Implements ValidateAndReturnDataSet.ValidateUserInterface

        Return True

    End Function

    Public Function GetDataObject() As Object() Implements ValidateAndReturnDataSet.GetDataObject
        Return Nothing
    End Function
    Public Function GetEmptyReportParaFields() As CrystalDecisions.[Shared].ParameterFields Implements ValidateAndReturnDataSet.GetEmptyReportParaFields
        Return Nothing
    End Function
    ''' <summary>
    ''' Runs on the UI thread. For each entity, the cancel button stays hidden until a worker exists
    ''' to abort, and the loaded entity becomes the global current entity while its worker runs. The
    ''' previous global entity is put back after the loop.
    ''' </summary>
    Private Sub GenerateReport()

        ReportCrashed = False

        Cursor = Cursors.WaitCursor

        If ArrIncluded.Count >= 1 Then

            Dim Prev_CurrentEntity As Entity = GlobalValues.CurrentEntity

            'Show the progress of the report generation.
            FrmPrg = New FrmReportProgress("Generating Notes Report.")
            FrmPrg.HideCancel()
            FrmPrg.Show()
            FrmPrg.UpdateSetMaxValue(100)
            FrmPrg.UpdateSetMessageValue("Starting...", 10)

            'Loop through the arraylist to get all request entities
            For Each entityDefintion As EntityDefinition In ArrIncluded
                ' Once a worker has set the flag, later entities are passed over without being
                ' loaded.
                If Me.ReportCrashed = False Then

                    'Show the progress dialog box
                    FrmPrg.HideCancel()

                    'Get the entity
                    Dim CurrentEntity As Entity = DataController.LoadEntity(entityDefintion, False)

                    'Show progress
                    FrmPrg.UpdateSetMessageValue("Notes Report For: " & CurrentEntity.Name, 30)

                    'Set the global setting to the entity for this report
                    GlobalValues.CurrentEntity = CurrentEntity

                    ObjReportTh = New Threading.Thread(AddressOf ExecuteThreadedReport)

                    Me.GetDataObject()

                    ObjReportTh.IsBackground = True

                    ObjReportTh.Start(CurrentEntity)

                    FrmPrg.ShowCancel()

                    ' Pumping messages keeps the progress dialog responsive and services the
                    ' worker's Invoke calls; a plain wait would leave those calls blocked and
                    ' IsAlive true forever.
                    While ObjReportTh.IsAlive = True
                        Application.DoEvents()
                    End While
                End If
            Next

            SetDefaultCursor()
            FrmPrg.UpdateSetComplete()

            GlobalValues.CurrentEntity = Prev_CurrentEntity
        Else

            SetDefaultCursor()
            MessageBox.Show("No entity has been selected to report on." & vbNewLine & "Please select an entity and try again.", "Entity Not Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If

    End Sub


    ''' <summary>
    ''' This is the batch path. It builds the dataset with the sub-report flag at its default of
    ''' True and reports progress on the caller's dialog. Any exception is swallowed and Nothing is
    ''' returned, so callers must handle a Nothing result.
    ''' </summary>
    Public Function GetReportObject(ByVal ArgEntity As Entity, ByVal ArgObject() As Object, ByRef ArgFrmPrg As FrmReportProgress, ByVal ArrEntity As ArrayList) As SubReportDataSetFields Implements ValidateAndReturnDataSet.GetReportObject

        Try

            Dim NewTransactionsSet As NotesToAccountsSet
            Dim Entity As Entity
            Entity = ArgEntity
            ArgFrmPrg.UpdateSetProgress("Preparing data for report...")
            NewTransactionsSet = NotesInfo.CreateDataset(Entity, "Account Notes For: " & Entity.Name, "")
            ArgFrmPrg.UpdateSetProgress("Reading notes..")
            ArgFrmPrg.UpdateSetProgress("Finishing...")
            Return New SubReportDataSetFields(NewTransactionsSet, Nothing)
        Catch ex As Exception

            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Worker body, started with the Entity as its argument. A Nothing dataset or zero note rows
    ''' counts as a failure: progress is closed out, a message is shown and ReportCrashed is set,
    ''' which also halts the outer loop. Unlike the batch path, it passes False for the sub-report
    ''' flag.
    ''' </summary>
    Private Sub ExecuteThreadedReport(ByVal ArgObject As Object)

        Try

            Dim Entity As Entity = CType(ArgObject, Entity)

            FrmPrg.UpdateSetMessageValue("Preparing data for Notes report...", 40)

            Dim NewInfoSet As NotesToAccountsSet = NotesInfo.CreateDataset(Entity, "Account Notes For: " & Entity.Name, "", False)
            If NewInfoSet Is Nothing = True Then
                FrmPrg.UpdateSetComplete()
                SetDefaultCursor()
                MessageBox.Show("There are no notes to display.", "No Notes Available.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ReportCrashed = True
                Exit Sub
            End If
            If NewInfoSet.NotesToAccounts.Rows.Count = 0 Then
                FrmPrg.UpdateSetComplete()
                SetDefaultCursor()
                MessageBox.Show("There are no notes to display.", "No Notes Available.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ReportCrashed = True
                Exit Sub
            End If

            Dim NotesInformationReport As New NotesReport

            FrmPrg.UpdateSetMessageValue("Reading notes..", 70)

            'Set the page size.
            NotesInformationReport.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4

            NotesInformationReport.SetDataSource(NewInfoSet)

            FrmPrg.UpdateSetMessageValue("Finishing...", 95)

            ReportDelegateComplete(New Object() {NotesInformationReport, Nothing})
            FrmPrg.UpdateSetMessageValue("Done...", 100)

        Catch ex As System.Threading.ThreadAbortException
            'Do Nothing as this is desired.
            ReportCrashed = True
            FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
        Catch ex As System.InvalidOperationException
            ' The error is shown and the report generation ends.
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

    Private Sub btnGenerateNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerateNotes.Click
        ' Ignores clicks while a worker is still running.
        If ObjReportTh IsNot Nothing AndAlso ObjReportTh.IsAlive Then Exit Sub
        ArrIncluded = FrmToolReport.Included
        GenerateReport()
    End Sub

End Class
