' Collects a reporting period, an optional comparison period and display options, checks them, and
' produces a Crystal cash flow report for each selected entity. When the panel's button is
' clicked, the selected entities are taken from the hosting report tool form. GenerateReport then
' runs ExecuteThreadedReport on a background thread for one entity at a time and pumps messages
' until that thread ends. The worker builds the dataset and parameter fields and marshals the
' finished report back to the UI thread, which shows it in a new viewer. A batch caller instead
' uses the ValidateAndReturnDataSet members: it checks inclusion, validates, takes the option
' array from GetDataObject and passes it to GetReportObject to get a dataset and parameters for
' use as a subreport. ObjReportOptions carries the options to the worker, and ReportCrashed tells
' the loop to skip the remaining entities after a failure.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CashFlowInfo
Imports System.Threading
Imports Utilities

Public Class CashFlowPanel
    Implements ValidateAndReturnDataSet

    ''' <summary>
    ''' Its signature matches ReportDelegateComplete, so that method can wrap itself in this
    ''' delegate and re-run on the UI thread through Invoke.
    ''' </summary>
    Private Delegate Sub ReportCompleteHandler(ByVal obj() As Object)
    Private Delegate Sub ReportShowEventHandler(ByVal Sender As Object, ByVal e As ProcessReportEventArgs)
    ''' <summary>
    ''' Raised by ReportComplete with the report and its parameters wrapped in a
    ''' ProcessReportEventArgs.
    ''' </summary>
    Private Event ReportShow As ReportShowEventHandler
    ''' <summary>
    ''' Used by both cursor helpers to re-invoke themselves on the UI thread.
    ''' </summary>
    Private Delegate Sub SetCursor()
    ''' <summary>
    ''' The progress form is shared by the generate loop and the worker thread, and its Aborted
    ''' event is handled by ReportAborted.
    ''' </summary>
    Private WithEvents FrmPrg As FrmReportProgress
    ''' <summary>
    ''' This is the form that hosts the panel, cached on Load, and its Included list supplies the
    ''' entities to report on.
    ''' </summary>
    Private WithEvents FrmToolReport As FrmReportTool
    ''' <summary>
    ''' Holds the worker that is running now, and the button handler refuses a second run while it
    ''' is alive.
    ''' </summary>
    Private ObjReportTh As Thread
    ''' <summary>
    ''' Holds seven values in this order: start, end, comparison start, comparison end, include
    ''' notes, show consolidated and show transaction IDs. GetDataObject fills it, and the worker
    ''' reads it by those indexes.
    ''' </summary>
    Private ObjReportOptions() As Object
    ''' <summary>
    ''' Entity definitions captured when the button is clicked, later loaded by GetEntityArrays.
    ''' </summary>
    Private ArrIncluded As ArrayList
    Private FrmViewer As FrmReportView
    ''' <summary>
    ''' The entities loaded for the current run, also passed to GetCashFlowDataSet as the entity
    ''' list.
    ''' </summary>
    Private ArrEntity As ArrayList
    Private StrReportName As String = SubReportNames.CashFlowPanel
    ''' <summary>
    ''' Reset before each run and set by every catch block of the worker. Once it is true, the loop
    ''' skips all remaining entities.
    ''' </summary>
    Private BlnReportCrashed As Boolean

    Property ReportCrashed() As Boolean
        Get
            Return BlnReportCrashed
        End Get
        Set(ByVal value As Boolean)
            BlnReportCrashed = value
        End Set
    End Property

    Property ReportName() As String
        Get
            Return StrReportName
        End Get
        Set(ByVal value As String)
            StrReportName = value
        End Set
    End Property

    ''' <summary>
    ''' Expects obj(0) to be the ReportClass and obj(1) the ParameterFields, as packed by the
    ''' worker. Invoke blocks the worker until the viewer has been shown.
    ''' </summary>
    Private Sub ReportDelegateComplete(ByVal obj() As Object)

        If InvokeRequired Then

            Dim ObjDeleg As New ReportCompleteHandler(AddressOf ReportDelegateComplete)
            ' Holding the array in an Object variable makes the next line build a one-element
            ' argument array, so Invoke passes the whole array as the single obj parameter rather
            ' than spreading its elements as separate arguments.
            Dim ObjArrayData As Object = obj

            Invoke(ObjDeleg, New Object() {ObjArrayData})
            Exit Sub
        End If

        ' A new viewer is created on each call, so every entity's report opens in its own window.
        FrmViewer = New FrmReportView
        FrmViewer.crvViewer.ParameterFieldInfo = CType(obj(1), ParameterFields)
        FrmViewer.crvViewer.ReportSource = CType(obj(0), ReportClass)
        FrmViewer.Show()
    End Sub

    Private Sub SetMultipleEntityEvent() Handles FrmToolReport.MultipleEntity

    End Sub

    Private Sub SetSingleEntityEvent() Handles FrmToolReport.SingleEntity

    End Sub

    ''' <summary>
    ''' Wraps the finished report and its parameters into event args and raises ReportShow to the
    ''' event's handlers.
    ''' </summary>
    Private Sub ReportComplete(ByVal RptReport As CrystalDecisions.CrystalReports.Engine.ReportClass, _
                               ByVal Fields As CrystalDecisions.Shared.ParameterFields)

        Dim ObjEvent As New ProcessReportEventArgs(RptReport, Fields)
        RaiseEvent ReportShow(Me, ObjEvent)
    End Sub

    ''' <summary>
    ''' Restores the cursor first, then aborts the worker only if it is still running. The abort
    ''' surfaces in the worker as a ThreadAbortException, which marks the run as crashed so the loop
    ''' stops.
    ''' </summary>
    Private Sub ReportAborted() Handles FrmPrg.Aborted
        SetDefaultCursor()

        If ObjReportTh IsNot Nothing AndAlso ObjReportTh.IsAlive Then
            ObjReportTh.Abort()
        End If
    End Sub
    ''' <summary>
    ''' If called from the worker, it re-runs itself on the UI thread through a synchronous Invoke,
    ''' because Cursor may only be set on the thread that owns the control.
    ''' </summary>
    Private Sub SetWaitCursor()

        If InvokeRequired Then
            Dim ObjDeleg As New SetCursor(AddressOf SetWaitCursor)

            Invoke(ObjDeleg)
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor
    End Sub
    ''' <summary>
    ''' Uses the same re-invoke pattern as SetWaitCursor, so the worker's catch blocks can call it
    ''' directly.
    ''' </summary>
    Private Sub SetDefaultCursor()

        If InvokeRequired Then
            Dim ObjDeleg As New SetCursor(AddressOf SetDefaultCursor)

            Invoke(ObjDeleg)
            Exit Sub
        End If

        Cursor = Cursors.Default
    End Sub

    Public Function CheckReportToInclude() As Boolean Implements ValidateAndReturnDataSet.CheckReportToInclude
        Return chkCashFlowReport.Checked
    End Function

    Public Sub SetIncludeInBatchReport(ByVal ArgBlnInclude As Boolean) Implements ValidateAndReturnDataSet.SetIncludeInBatchReport
        chkCashFlowReport.Checked = ArgBlnInclude
    End Sub

    Public Function GetReportName() As String Implements ValidateAndReturnDataSet.GetReportName
        Return ReportName
    End Function

    ''' <summary>
    ''' Only the from and to dates are applied to the controls.
    ''' </summary>
    Public Sub SetDefaultOptions(ByVal ArgDateFrom As Date, ByVal ArgDateTo As Date, ByVal ArgDateAsAt As Date, Optional ByVal ArgBlnHideAccountNumber As String = "", Optional ByVal ArgBlnIncludeCash As String = "", Optional ByVal ArgBlnIncludeNotes As String = "") Implements ValidateAndReturnDataSet.SetDefaultOptions

        ' Comparing a Date with Nothing compares it with the default date, so an unset argument
        ' leaves the control's current value in place.
        If ArgDateFrom <> Nothing Then
            dclStartDate.DateValue = ArgDateFrom
        End If
        If ArgDateTo <> Nothing Then
            dclEndDate.DateValue = ArgDateTo
        End If
    End Sub

    ''' <summary>
    ''' Runs the checks in order and stops at the first failure, showing a message and focusing the
    ''' control at fault. For example, a start of 1 July with an end of 30 June fails the range
    ''' check, while equal dates pass because the test is a strict less-than.
    ''' </summary>
    Public Function ValidateUserInterface() As Boolean Implements ValidateAndReturnDataSet.ValidateUserInterface

        'Check if the start date has been set
        If dclStartDate.DateValue = Nothing Then

            MessageBox.Show("Please enter a valid date to report on for: " & ReportName, "Error: Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dclStartDate.Focus()
            Return False
        End If

        'Check if the end date has been set
        If dclEndDate.DateValue = Nothing Then
            MessageBox.Show("Please enter a valid date to report on for: " & ReportName, "Error: Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dclEndDate.Focus()
            Return False
        End If

        'Check if the end date is larger than the start date
        If dclEndDate.DateValue < dclStartDate.DateValue Then
            MessageBox.Show("Report end date can not be less than start date." & vbCrLf & "Please enter a valid date to report on for: " & ReportName, "Error: Invalid Date Range", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dclEndDate.Focus()
            Return False
        End If

        'check comparision start date 
        If dclComparisonStart.DateValue <> Nothing Then
            If dclComparisonEnd.DateValue = Nothing Then
                MessageBox.Show("Please enter a valid comparision date to report on for: " & ReportName, "Error: Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
                dclComparisonEnd.Focus()
                Return False
            End If
        End If

        If dclComparisonEnd.DateValue <> Nothing Then
            If dclComparisonStart.DateValue = Nothing Then
                MessageBox.Show("Please enter a valid comparision date to report on for: " & ReportName, "Error: Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
                dclComparisonStart.Focus()
                Return False
            End If
        End If

        ' The order check runs only when both comparison dates are set.
        If dclComparisonStart.DateValue <> Nothing AndAlso dclComparisonEnd.DateValue <> Nothing Then
            If dclComparisonEnd.DateValue < dclComparisonStart.DateValue Then
                MessageBox.Show("Comparision end date can not be less than start date." & vbCrLf & "Please enter a valid Comparision date to report on for: " & ReportName, "Error: Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
                dclComparisonEnd.Focus()
                Return False
            End If
        End If

        Return True

    End Function

    Public Function GetDataObject() As Object() Implements ValidateAndReturnDataSet.GetDataObject
        ' The index order here is the contract that GetReportObject and ExecuteThreadedReport rely
        ' on. Comparison dates left unset arrive as the default date.
        ObjReportOptions = New Object() {dclStartDate.DateValue, dclEndDate.DateValue, dclComparisonStart.DateValue, dclComparisonEnd.DateValue, chkIncludeNotes.Checked, chkShowConsolidatedAmount.Checked, ChkShowTransactionIDs.Checked}
        Return ObjReportOptions
    End Function

    ''' <summary>
    ''' Runs on the UI thread: it validates, loads the entities, then generates one report per
    ''' entity in sequence, waiting on each worker before starting the next.
    ''' </summary>
    Private Sub GenerateReport()

        If Not ValidateUserInterface() Then
            Return
        End If

        ReportCrashed = False

        ' Set directly because this code is already on the UI thread.
        Cursor = Cursors.WaitCursor
        ArrEntity = New ArrayList()

        'Get the array for this Entity
        ArrEntity = GetEntityArrays()

        'Pass to the create report function so that only loading occurs in thread and nothing else
        'Check if one or more entities are included
        If ArrEntity.Count >= 1 Then
            FrmPrg = New FrmReportProgress("Generating Cash Flow Report.")
            FrmPrg.HideCancel()
            FrmPrg.Show()
            FrmPrg.UpdateSetProgress("Starting...")

            ' Only one worker exists at a time, because each iteration waits until its thread has
            ' finished.
            For Each ObjEntity As Entity In ArrEntity
                ' After a failure the loop still runs to the end, but it starts no further
                ' workers.
                If Not ReportCrashed Then
                    FrmPrg.HideCancel()
                    FrmPrg.UpdateSetMaxValue(7)
                    FrmPrg.UpdateSetProgress("Cash Flow Report For: " & ObjEntity.Name)
                    ObjReportTh = New Thread(AddressOf Me.ExecuteThreadedReport)
                    ' Settings are captured from the controls on the UI thread before the start.
                    ' The worker reads them from ObjReportOptions; its argument carries only the entity.
                    ObjReportOptions = GetDataObject()
                    ObjReportTh.IsBackground = True

                    ObjReportTh.Start(ObjEntity)
                    ' Cancel is offered only while a worker is actually running.
                    FrmPrg.ShowCancel()
                    ' This busy loop pumps Windows messages, so the progress form and the Aborted
                    ' event stay responsive during the wait.
                    While ObjReportTh.IsAlive
                        Application.DoEvents()
                    End While
                End If
            Next
            FrmPrg.UpdateSetComplete()

            SetDefaultCursor()
        Else
            SetDefaultCursor()
            MessageBox.Show("No entity has been selected to report on." & vbCrLf & "Please select an entity and try again.", "Entity Not Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' Builds the batch version of the report. It unpacks ArgObject by the same indexes as
    ''' GetDataObject, builds the dataset and returns it with eight parameters. Unlike the
    ''' standalone run, BlnSubReport is True, BlnNotesIncluded is False and the period headings
    ''' carry no currency symbol. Any exception makes it return Nothing, so callers must check the
    ''' result.
    ''' </summary>
    Public Function GetReportObject(ByVal ArgEntity As Entity, ByVal ArgObject() As Object, ByRef ArgFrmPrg As FrmReportProgress, ByVal ArgEntityList As ArrayList) As SubReportDataSetFields Implements ValidateAndReturnDataSet.GetReportObject
        Try
            Dim ObjCashFlowDataSet As CashFlowSet

            Dim DtmPeriodFrom As Date = CDate(ArgObject(0))
            Dim DtmPeriodTo As Date = CDate(ArgObject(1))

            Dim DtmPastPeriodFrom As Date = CDate(ArgObject(2))
            Dim DtmPastPeriodTo As Date = CDate(ArgObject(3))

            Dim BlnIncludeNotes As Boolean = CBool(ArgObject(4))
            Dim BlnShowConsolidated As Boolean = CBool(ArgObject(5))
            Dim BlnIncludeTransactionIDs As Boolean = CBool(ArgObject(6))

            Dim ObjEntity As Entity = ArgEntity

            ' The caller's entity list and progress form are passed through in place of this
            ' panel's own fields.
            ObjCashFlowDataSet = GetCashFlowDataSet(ArgEntityList, ObjEntity, ArgFrmPrg, DtmPeriodFrom, DtmPeriodTo, DtmPastPeriodFrom, DtmPastPeriodTo, BlnShowConsolidated, BlnIncludeTransactionIDs)

            ArgFrmPrg.UpdateSetProgress("Setting Datasource...")

            Dim Fields As New ParameterFields


            Dim PdvRange As ParameterDiscreteValue
            Dim FldRange As ParameterField

            'Set the Header
            FldRange = New ParameterField()
            FldRange.ParameterFieldName = "Header"
            PdvRange = New ParameterDiscreteValue()
            PdvRange.Value = ObjEntity.Name
            FldRange.CurrentValues.Add(PdvRange)
            Fields.Add(FldRange)

            'Set the SubHeader
            FldRange = New ParameterField()
            FldRange.ParameterFieldName = "SubHeader"
            PdvRange = New ParameterDiscreteValue()
            ' Takes its dates from the panel's controls, not from ArgObject.
            PdvRange.Value = "Cash Flow Comparision from: " & FormatDateAsString(dclStartDate.DateValue) & " to " & FormatDateAsString(dclEndDate.DateValue)
            ArgFrmPrg.UpdateSetProgress("Setting parameters...")
            FldRange.CurrentValues.Add(PdvRange)
            Fields.Add(FldRange)

            'Set the EntityName
            FldRange = New ParameterField()
            FldRange.ParameterFieldName = "EntityName"
            PdvRange = New ParameterDiscreteValue()
            PdvRange.Value = ObjEntity.Name
            FldRange.CurrentValues.Add(PdvRange)
            Fields.Add(FldRange)

            'Set the BlnSubReport
            FldRange = New ParameterField()
            FldRange.ParameterFieldName = "BlnSubReport"
            PdvRange = New ParameterDiscreteValue()
            PdvRange.Value = True
            FldRange.CurrentValues.Add(PdvRange)
            Fields.Add(FldRange)


            'Set the ConsolidatedHeader
            FldRange = New ParameterField()
            FldRange.ParameterFieldName = "ConsolidatedHeader"
            PdvRange = New ParameterDiscreteValue()
            ' The three consolidated parameters get text only when the consolidated option is on.
            If BlnShowConsolidated Then
                PdvRange.Value = "Consolidated"
            Else
                PdvRange.Value = ""
            End If
            FldRange.CurrentValues.Add(PdvRange)
            Fields.Add(FldRange)


            'Set the ConsolidatedCurrPeriod
            FldRange = New ParameterField()
            FldRange.ParameterFieldName = "ConsolidatedCurrPeriod"
            PdvRange = New ParameterDiscreteValue()
            If BlnShowConsolidated Then
                PdvRange.Value = FormatDateAsString(DtmPeriodFrom) & vbNewLine & " to " & vbNewLine & FormatDateAsString(DtmPeriodTo)
            Else
                PdvRange.Value = ""
            End If
            FldRange.CurrentValues.Add(PdvRange)
            Fields.Add(FldRange)


            'Set the ConsolidatedPastPeriodTo
            FldRange = New ParameterField()
            FldRange.ParameterFieldName = "ConsolidatedPastPeriod"
            PdvRange = New ParameterDiscreteValue()
            If BlnShowConsolidated Then
                ' For example, with the comparison dates left empty both equal the default date,
                ' so this heading stays blank even when consolidated amounts are on.
                If DtmPastPeriodFrom <> Nothing AndAlso DtmPastPeriodTo <> Nothing Then
                    PdvRange.Value = FormatDateAsString(DtmPastPeriodFrom) & vbNewLine & " to " & vbNewLine & FormatDateAsString(DtmPastPeriodTo)
                Else
                    PdvRange.Value = ""
                End If
            Else
                PdvRange.Value = ""
            End If
            FldRange.CurrentValues.Add(PdvRange)
            Fields.Add(FldRange)

            'Set the BlnNotesIncluded
            FldRange = New ParameterField()
            FldRange.ParameterFieldName = "BlnNotesIncluded"
            PdvRange = New ParameterDiscreteValue()
            PdvRange.Value = False
            FldRange.CurrentValues.Add(PdvRange)
            Fields.Add(FldRange)

            ArgFrmPrg.UpdateSetProgress("Finishing...")
            Return New SubReportDataSetFields(ObjCashFlowDataSet, Fields)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the same eight parameter names, in the same order as GetReportObject, with blank or
    ''' fixed values. The exception is SubHeader, which still shows the period from the controls.
    ''' </summary>
    Public Function GetEmptyReportParaFields() As ParameterFields Implements ValidateAndReturnDataSet.GetEmptyReportParaFields

        Dim Fields As New ParameterFields

        Dim PdvRange As ParameterDiscreteValue
        Dim FldRange As ParameterField

        'Set the Header
        FldRange = New ParameterField()
        FldRange.ParameterFieldName = "Header"
        PdvRange = New ParameterDiscreteValue()
        PdvRange.Value = ""
        FldRange.CurrentValues.Add(PdvRange)
        Fields.Add(FldRange)

        'Set the SubHeader
        FldRange = New ParameterField()
        FldRange.ParameterFieldName = "SubHeader"
        PdvRange = New ParameterDiscreteValue()
        PdvRange.Value = "Cash Flow Comparision from: " & FormatDateAsString(dclStartDate.DateValue) & " to " & FormatDateAsString(dclEndDate.DateValue)
        FldRange.CurrentValues.Add(PdvRange)
        Fields.Add(FldRange)

        'Set the EntityName
        FldRange = New ParameterField()
        FldRange.ParameterFieldName = "EntityName"
        PdvRange = New ParameterDiscreteValue()
        PdvRange.Value = ""
        FldRange.CurrentValues.Add(PdvRange)
        Fields.Add(FldRange)

        'Set the BlnSubReport
        FldRange = New ParameterField()
        FldRange.ParameterFieldName = "BlnSubReport"
        PdvRange = New ParameterDiscreteValue()
        PdvRange.Value = True
        FldRange.CurrentValues.Add(PdvRange)
        Fields.Add(FldRange)


        'Set the ConsolidatedHeader
        FldRange = New ParameterField()
        FldRange.ParameterFieldName = "ConsolidatedHeader"
        PdvRange = New ParameterDiscreteValue()
        PdvRange.Value = ""
        FldRange.CurrentValues.Add(PdvRange)
        Fields.Add(FldRange)


        'Set the ConsolidatedCurrPeriod
        FldRange = New ParameterField()
        FldRange.ParameterFieldName = "ConsolidatedCurrPeriod"
        PdvRange = New ParameterDiscreteValue()
        PdvRange.Value = ""
        FldRange.CurrentValues.Add(PdvRange)
        Fields.Add(FldRange)


        'Set the ConsolidatedPastPeriodTo
        FldRange = New ParameterField()
        FldRange.ParameterFieldName = "ConsolidatedPastPeriod"
        PdvRange = New ParameterDiscreteValue()
        PdvRange.Value = ""
        FldRange.CurrentValues.Add(PdvRange)
        Fields.Add(FldRange)


        'Set the BlnNotesIncluded
        FldRange = New ParameterField()
        FldRange.ParameterFieldName = "BlnNotesIncluded"
        PdvRange = New ParameterDiscreteValue()
        PdvRange.Value = False
        FldRange.CurrentValues.Add(PdvRange)
        Fields.Add(FldRange)

        Return Fields
    End Function

    ''' <summary>
    ''' Runs on the worker thread. The options come from the shared ObjReportOptions array and the
    ''' argument carries only the entity. It builds the dataset and the optional Notes subreport,
    ''' sets the parameters and hands the document back through ReportDelegateComplete.
    ''' </summary>
    Private Sub ExecuteThreadedReport(ByVal ArgObject As Object)
        Try

            Dim DtmPeriodFrom As Date = CDate(ObjReportOptions(0))
            Dim DtmPeriodTo As Date = CDate(ObjReportOptions(1))

            Dim DtmPastPeriodFrom As Date = CDate(ObjReportOptions(2))
            Dim DtmPastPeriodTo As Date = CDate(ObjReportOptions(3))

            Dim BlnIncludeNotes As Boolean = CBool(ObjReportOptions(4))
            Dim BlnShowConsolidated As Boolean = CBool(ObjReportOptions(5))
            Dim BlnIncludeTransactionIDs As Boolean = CBool(ObjReportOptions(6))

            Dim ObjEntity As Entity = CType(ArgObject, Entity)
            ' Uses the panel's ArrEntity and FrmPrg fields, unlike the batch path, which receives
            ' them as arguments.
            Dim ObjCashFlowDataSet As CashFlowSet = GetCashFlowDataSet(ArrEntity, ObjEntity, FrmPrg, DtmPeriodFrom, DtmPeriodTo, DtmPastPeriodFrom, DtmPastPeriodTo, BlnShowConsolidated, BlnIncludeTransactionIDs)
            Dim CashFlowReportDocument As New CashFlowReport
            Dim ObjNotesToAccountsDataSet As New NotesToAccountsSet

            ' The Notes subreport gets data only when notes are requested, and the
            ' BlnNotesIncluded parameter below carries the same flag.
            If BlnIncludeNotes Then
                ObjNotesToAccountsDataSet = NotesInfo.CreateDataset(ObjEntity, "Account Notes For: " & ObjEntity.Name, "", True)
                CashFlowReportDocument.OpenSubreport("Notes").SetDataSource(ObjNotesToAccountsDataSet)
            End If

            FrmPrg.UpdateSetProgress("Setting Datasource...")
            CashFlowReportDocument.SetDataSource(ObjCashFlowDataSet)

            Dim Fields As New ParameterFields


            Dim PdvRange As ParameterDiscreteValue
            Dim FldRange As ParameterField

            'Set the Header
            FldRange = New ParameterField()
            FldRange.ParameterFieldName = "Header"
            PdvRange = New ParameterDiscreteValue()
            PdvRange.Value = ObjEntity.Name
            FldRange.CurrentValues.Add(PdvRange)
            Fields.Add(FldRange)

            'Set the SubHeader
            FldRange = New ParameterField()
            FldRange.ParameterFieldName = "SubHeader"
            PdvRange = New ParameterDiscreteValue()
            PdvRange.Value = "Cash Flow Comparision from: " & FormatDateAsString(dclStartDate.DateValue) & " to " & FormatDateAsString(dclEndDate.DateValue)
            FldRange.CurrentValues.Add(PdvRange)
            Fields.Add(FldRange)
            FrmPrg.UpdateSetProgress("Setting parameters...")

            'Set the EntityName
            FldRange = New ParameterField()
            FldRange.ParameterFieldName = "EntityName"
            PdvRange = New ParameterDiscreteValue()
            PdvRange.Value = ObjEntity.Name
            FldRange.CurrentValues.Add(PdvRange)
            Fields.Add(FldRange)

            'Set the BlnSubReport
            FldRange = New ParameterField()
            FldRange.ParameterFieldName = "BlnSubReport"
            PdvRange = New ParameterDiscreteValue()
            ' False marks this as the standalone report, whereas the batch path sends True.
            PdvRange.Value = False
            FldRange.CurrentValues.Add(PdvRange)
            Fields.Add(FldRange)


            'Set the ConsolidatedHeader
            FldRange = New ParameterField()
            FldRange.ParameterFieldName = "ConsolidatedHeader"
            PdvRange = New ParameterDiscreteValue()
            If BlnShowConsolidated Then
                PdvRange.Value = "Consolidated"
            Else
                PdvRange.Value = ""
            End If
            FldRange.CurrentValues.Add(PdvRange)
            Fields.Add(FldRange)


            'Set the ConsolidatedCurrPeriod
            FldRange = New ParameterField()
            FldRange.ParameterFieldName = "ConsolidatedCurrPeriod"
            PdvRange = New ParameterDiscreteValue()
            If BlnShowConsolidated Then
                ' Adds a blank line and the entity's currency symbol after the period. With a
                ' culture whose symbol is "$", the heading ends with two line breaks followed by
                ' "$".
                PdvRange.Value = FormatDateAsString(DtmPeriodFrom) & vbNewLine & " to " & vbNewLine & FormatDateAsString(DtmPeriodTo) & vbNewLine & vbNewLine & ObjEntity.CultureInfo.NumberFormat.CurrencySymbol
            Else
                PdvRange.Value = ""
            End If
            FldRange.CurrentValues.Add(PdvRange)
            Fields.Add(FldRange)


            'Set the ConsolidatedPastPeriodTo
            FldRange = New ParameterField()
            FldRange.ParameterFieldName = "ConsolidatedPastPeriod"
            PdvRange = New ParameterDiscreteValue()
            If BlnShowConsolidated Then
                If DtmPastPeriodFrom <> Nothing AndAlso DtmPastPeriodTo <> Nothing Then
                    PdvRange.Value = FormatDateAsString(DtmPastPeriodFrom) & vbNewLine & " to " & vbNewLine & FormatDateAsString(DtmPastPeriodTo) & vbNewLine & vbNewLine & ObjEntity.CultureInfo.NumberFormat.CurrencySymbol
                Else
                    PdvRange.Value = ""
                End If
            Else
                PdvRange.Value = ""
            End If
            FldRange.CurrentValues.Add(PdvRange)
            Fields.Add(FldRange)

            'Set the BlnNotesIncluded
            FldRange = New ParameterField()
            FldRange.ParameterFieldName = "BlnNotesIncluded"
            PdvRange = New ParameterDiscreteValue()
            PdvRange.Value = BlnIncludeNotes
            FldRange.CurrentValues.Add(PdvRange)
            Fields.Add(FldRange)

            FrmPrg.UpdateSetProgress("Finishing...")
            ' The order must stay document first and fields second, matching the indexes
            ' ReportDelegateComplete reads.
            ReportDelegateComplete(New Object() {CashFlowReportDocument, Fields})
        Catch ex As ThreadAbortException
            ReportCrashed = True

            FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
        Catch ex1 As InvalidOperationException
            ReportCrashed = True

            FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
            My.MyApplication.DisplayError(ex1.ToString & Environment.NewLine & ex1.StackTrace)
        Catch ex2 As Exception
            ReportCrashed = True

            FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
            My.MyApplication.DisplayError(ex2.ToString & Environment.NewLine & ex2.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Ignores the click while a worker is running. Otherwise it snapshots the host form's selected
    ''' entities before generating.
    ''' </summary>
    Private Sub btnGenerateCashFlow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerateCashFlow.Click
        If ObjReportTh IsNot Nothing AndAlso ObjReportTh.IsAlive Then Exit Sub
        ArrIncluded = FrmToolReport.Included
        GenerateReport()
    End Sub

    ''' <summary>
    ''' Registers the help topic and caches the host form. CType throws if the panel sits on a form
    ''' that is not a FrmReportTool.
    ''' </summary>
    Private Sub CashFlowPanel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CascadeHelp(Me, "CashFlow.htm")
        FrmToolReport = CType(FindForm(), FrmReportTool)
    End Sub

    ''' <summary>
    ''' Loads one Entity for each included definition, keeping their order, and returns an empty
    ''' list when none are included.
    ''' </summary>
    Private Function GetEntityArrays() As ArrayList
        Dim ObjEntityArr As New ArrayList

        For Each ObjEntityDef As EntityDefinition In ArrIncluded
            Dim ObjEntity As Entity = DataController.LoadEntity(ObjEntityDef, False)
            ObjEntityArr.Add(ObjEntity)
        Next
        Return ObjEntityArr
    End Function


End Class
