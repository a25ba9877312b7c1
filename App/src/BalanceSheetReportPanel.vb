' Collects the options for a balance sheet report and turns them into Crystal Reports output,
' either opened in a viewer for each selected entity or handed to a batch caller as a dataset plus
' parameter fields. The interactive path runs from the generate button to GenerateReport.
' GenerateReport loads each included entity and, one at a time, starts ExecuteThreadedReport on a
' background thread, pumping UI messages until that thread ends. The worker builds the dataset and
' report, then hands the report back through ReportDelegateComplete, which opens a viewer on the
' UI thread. ObjReportOptions carries the option snapshot into the worker, ArrEntity holds the
' loaded entities, ReportCrashed stops the loop after an abort or error, and
' GlobalValues.CurrentEntity is switched for each entity and restored at the end. The interface
' members let a batch process test inclusion, preset options, validate, take a snapshot with
' GetDataObject and pass it to GetReportObject.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Threading

Public Class BalanceSheetReportPanel
    Inherits System.Windows.Forms.UserControl
    Implements ValidateAndReturnDataSet


    ''' <summary>
    ''' Raised only by ReportComplete, with the finished report and its parameter fields wrapped in
    ''' ProcessReportEventArgs.
    ''' </summary>
    Private Event ReportShow As ReportShowEventHandler
    ''' <summary>
    ''' Declared WithEvents so that assigning a new progress form in GenerateReport also wires its
    ''' Aborted event to ReportAborted.
    ''' </summary>
    Private WithEvents FrmPrg As FrmReportProgress
    ''' <summary>
    ''' Assigned from the hosting form in the Load handler; WithEvents hooks its entity-selection
    ''' events, and GenerateReport and the button handler read its Included list.
    ''' </summary>
    Private WithEvents FrmToolReport As FrmReportTool
    ''' <summary>
    ''' Worker thread for the entity currently being reported. The button handler and ReportAborted
    ''' check IsAlive on it, so it must stay set after Start.
    ''' </summary>
    Private ObjReportTh As Thread
    ''' <summary>
    ''' Six-element option snapshot written on the UI thread by GetDataObject and read by index in
    ''' ExecuteThreadedReport; index order is as-at date, hide account numbers, detail level, market
    ''' values, comparison date, consolidated columns.
    ''' </summary>
    Private ObjReportOptions() As Object
    Private ArrIncluded As ArrayList
    Private FrmViewer As FrmReportView
    ''' <summary>
    ''' Entities loaded by GenerateReport. Each worker run receives one of them as its current
    ''' entity and the whole list for the dataset.
    ''' </summary>
    Private ArrEntity As ArrayList
    ''' <summary>
    ''' Defaults to the shared report-name constant; GetReportName and the validation message both
    ''' read it through ReportName.
    ''' </summary>
    Private StrReportName As String = SubReportNames.BalanceSheetReportPanel
    ''' <summary>
    ''' Cleared before each run and set by the worker on any caught exception; once set,
    ''' GenerateReport skips every remaining entity.
    ''' </summary>
    Private BlnReportCrashed As Boolean
#Region " Properties "

    ''' <summary>
    ''' Backing store is shared by the UI loop and the worker, which writes it from its catch
    ''' blocks.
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
    ''' Name reported to batch callers and shown in the invalid-date message.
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

    ''' <summary>
    ''' Called on the worker thread with a one-element array holding the finished report. Invoke is
    ''' synchronous, so the worker stays alive until the viewer has been created and shown on the UI
    ''' thread.
    ''' </summary>
    Private Sub ReportDelegateComplete(ByVal obj() As Object)
        If Me.InvokeRequired = True Then
            ' Re-enters this same method through the delegate so the second pass takes the Else
            ' branch on the UI thread.
            Dim d As New ReportCompleteHandler(AddressOf ReportDelegateComplete)
            Dim o As Object
            ' The array is boxed into a single Object and wrapped in a new array. If obj were
            ' passed directly, Invoke would spread its elements as separate arguments instead of
            ' passing the array as the one parameter.
            o = obj
            Me.Invoke(d, New Object() {o})
        Else
            ' A new viewer window is opened for every completed report, so a run over three
            ' entities leaves three viewers open.
            Me.FrmViewer = New FrmReportView
            Me.FrmViewer.crvViewer.ReportSource = CType(obj(0), ReportClass)
            Me.FrmViewer.Show()
        End If
    End Sub
    Private Sub SetMultipleEntityEvent() Handles FrmToolReport.MultipleEntity

    End Sub

    Private Sub SetSingleEntityEvent() Handles FrmToolReport.SingleEntity

    End Sub

    ''' <summary>
    ''' Packs a report and its parameter fields into event arguments and raises ReportShow to any
    ''' listener.
    ''' </summary>
    Private Sub ReportComplete(ByVal RptReport As CrystalDecisions.CrystalReports.Engine.ReportClass, ByVal Fields As ParameterFields)
        Dim EvtArgs As New ProcessReportEventArgs(RptReport, Fields)
        RaiseEvent ReportShow(Me, EvtArgs)
    End Sub

    ''' <summary>
    ''' Runs on the UI thread when the progress form reports an abort; the DoEvents loop in
    ''' GenerateReport is what lets this handler run while a worker is busy.
    ''' </summary>
    Private Sub ReportAborted() Handles FrmPrg.Aborted
        SetDefaultCursor()
        If Not ObjReportTh Is Nothing AndAlso ObjReportTh.IsAlive = True Then
            ' Aborting raises ThreadAbortException inside ExecuteThreadedReport. Its first catch
            ' block sets ReportCrashed, so the entity loop stops after this entity.
            ObjReportTh.Abort()
        End If
    End Sub

    ''' <summary>
    ''' Marshals to the UI thread when called from the worker, using the parameterless SetCursor
    ''' delegate to call itself again there.
    ''' </summary>
    Private Sub SetWaitCursor()
        If Me.InvokeRequired = True Then
            Dim d As New SetCursor(AddressOf SetWaitCursor)
            Me.Invoke(d)
        Else
            Me.Cursor = Cursors.WaitCursor
        End If
    End Sub

    ''' <summary>
    ''' Same marshaling pattern as SetWaitCursor; the worker's catch blocks call it, so it must be
    ''' safe to call from either thread.
    ''' </summary>
    Private Sub SetDefaultCursor()
        If Me.InvokeRequired = True Then
            Dim d As New SetCursor(AddressOf SetDefaultCursor)
            Me.Invoke(d)
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Batch inclusion is held only in the balance sheet check box; this getter and
    ''' SetIncludeInBatchReport read and write it.
    ''' </summary>
    Public Function CheckReportToInclude() As Boolean Implements ValidateAndReturnDataSet.CheckReportToInclude
        Return chkBalanceSheet.Checked
    End Function

    Public Sub SetIncludeInBatchReport(ByVal ArgBlnInclude As Boolean) Implements ValidateAndReturnDataSet.SetIncludeInBatchReport
        chkBalanceSheet.Checked = ArgBlnInclude
    End Sub

    Public Function GetReportName() As String Implements ValidateAndReturnDataSet.GetReportName
        Return ReportName
    End Function

    ''' <summary>
    ''' An unset date picker yields the default Date, which equals Nothing in Visual Basic. In that
    ''' case the user sees an error naming this report, focus moves to the picker, and False is
    ''' returned so GenerateReport stops.
    ''' </summary>
    Public Function ValidateUserInterface() As Boolean Implements ValidateAndReturnDataSet.ValidateUserInterface
        If Me.dclDateAsAt.DateValue = Nothing Then
            MessageBox.Show("Please enter a valid date to report on for: " & Me.ReportName, "Error: Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dclDateAsAt.Focus()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Presets the panel for batch use. A Nothing as-at date leaves the picker unchanged, and an
    ''' empty or whitespace-only flag string leaves its check box unchanged. A non-empty flag goes
    ''' through CBool, so "True" checks the box and "False" clears it, while text that is not a
    ''' boolean raises InvalidCastException.
    ''' </summary>
    Public Sub SetDefaultOptions(ByVal ArgDateFrom As Date, ByVal ArgDateTo As Date, ByVal ArgDateAsAt As Date, Optional ByVal ArgBlnHideAccountNumber As String = "", Optional ByVal ArgBlnIncludeCash As String = "", Optional ByVal ArgBlnIncludeNotes As String = "") Implements ValidateAndReturnDataSet.SetDefaultOptions
        If ArgDateAsAt <> Nothing Then Me.dclDateAsAt.DateValue = ArgDateAsAt
        If ArgBlnHideAccountNumber.Trim.Length <> 0 Then Me.chkHideAccountNumbers.Checked = CBool(ArgBlnHideAccountNumber)
        If ArgBlnIncludeNotes.Trim.Length <> 0 Then Me.ChkIncludeNotes.Checked = CBool(ArgBlnIncludeNotes)
    End Sub

    ''' <summary>
    ''' Reads the controls into a fresh six-element array (indices 0 to 5), stores it in
    ''' ObjReportOptions and returns it. ExecuteThreadedReport and GetReportObject unpack it by the
    ''' same indices, so the order here and in those methods must change together.
    ''' </summary>
    Public Function GetDataObject() As Object() Implements ValidateAndReturnDataSet.GetDataObject
        Dim Values(5) As Object
        Values(0) = dclDateAsAt.DateValue
        Values(1) = chkHideAccountNumbers.Checked
        ' The level combo holds Integer items added by the Load handler, so the selected item
        ' unboxes directly to Int32.
        Values(2) = CType(Me.cmbLevelOfDetail.SelectedItem, System.Int32)
        Values(3) = Me.chkUseMarketValuesOfAssets.Checked
        Values(4) = Me.dclComparisonDate.DateValue
        Values(5) = Me.chkShowConsolidatedColumns.Checked
        Me.ObjReportOptions = Values
        Return ObjReportOptions
    End Function

    ''' <summary>
    ''' Sets up help, binds the hosting report tool form and fills the level-of-detail list from the
    ''' current entity's chart of accounts.
    ''' </summary>
    Private Sub BalanceSheetReportPanel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "BalanceSheet.htm")

        ' The hosting form must be a FrmReportTool; any other form makes this CType throw
        ' InvalidCastException.
        Me.FrmToolReport = CType(Me.FindForm(), FrmReportTool)
        ' Starts at 2, so the list always offers at least level 2 even when no account goes
        ' deeper.
        Dim MaxLevel As Integer = 2
        For Each IctAcCurrent As Account In GlobalValues.CurrentEntity.AccountCollection.Items
            ' Only active asset, liability and equity accounts count, because these are the
            ' account types whose depth matters to a balance sheet.
            If IctAcCurrent.Active = True AndAlso (IctAcCurrent.Type = AccountType.Asset OrElse IctAcCurrent.Type = AccountType.Liability OrElse IctAcCurrent.Type = AccountType.Equity) Then
                Dim AccountLevel As Integer = IctAcCurrent.Level
                If AccountLevel > MaxLevel Then
                    MaxLevel = AccountLevel
                End If
            End If
        Next
        Me.cmbLevelOfDetail.Items.Clear()
        ' Offers every level from 2 up to the deepest one found. For example, active balance sheet
        ' accounts at levels 1, 3 and 4 give MaxLevel 4 and the items 2, 3 and 4.
        For IntLpCtr As Integer = 2 To MaxLevel
            Me.cmbLevelOfDetail.Items.Add(IntLpCtr)

        Next
        ' Index 0 is always level 2, the shallowest detail, because the loop above always adds at
        ' least that item.
        Me.cmbLevelOfDetail.SelectedIndex = 0
    End Sub


    ''' <summary>
    ''' Runs on the UI thread. It validates, loads the included entities, then reports on them one
    ''' after another, each on its own worker thread, and restores the original current entity at
    ''' the end.
    ''' </summary>
    Private Sub GenerateReport()
        If Not ValidateUserInterface() Then
            Return
        End If
        ' An empty Included list is checked before any entity is loaded or any progress form is
        ' created.
        If CType(Me.FindForm(), FrmReportTool).Included.Count = 0 Then
            SetDefaultCursor()
            MessageBox.Show("No entity has been selected to report on." & vbNewLine & "Please select an entity and try again.", "Entity Not Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Cleared here so that an abort or error from an earlier run does not skip every entity in
        ' this one.
        ReportCrashed = False

        Dim CurrEntity As Entity
        ' Saved so it can be restored once all entities are done, because the loop below
        ' overwrites GlobalValues.CurrentEntity for each entity.
        CurrEntity = GlobalValues.CurrentEntity

        Cursor = Cursors.WaitCursor
        Me.ArrEntity = New ArrayList
        ' Every entity is loaded up front, before any worker starts, because each worker needs the
        ' whole list for the dataset.
        For Each EntDefn As EntityDefinition In CType(Me.FindForm(), FrmReportTool).Included
            Dim EntCurrent As Entity = DataController.LoadEntity(EntDefn, False)
            Me.ArrEntity.Add(EntCurrent)
        Next

        Me.FrmPrg = New FrmReportProgress("Preparing " & "Balance Sheet")
        ' Cancel stays hidden while entities load and between workers. It is shown only while a
        ' worker thread is alive, so an abort always has a thread to stop.
        Me.FrmPrg.HideCancel()
        Me.FrmPrg.Show()
        Me.FrmPrg.UpdateSetProgress("Entities loaded")
        Me.FrmPrg.UpdateSetProgress("Assembling " & "Balance Sheet")

        Dim ArrEntity As New ArrayList
        For Each EntCurrent As Entity In Me.ArrEntity
            ' After an abort or a caught error the remaining entities are passed over without
            ' starting new threads.
            If Me.ReportCrashed = False Then
                Me.FrmPrg.HideCancel()
                ' Switched before the worker starts, because the worker formats its date headers
                ' with GlobalValues.CurrentEntity's culture and so uses this entity's date format.
                GlobalValues.CurrentEntity = EntCurrent
                Me.FrmPrg.UpdateSetMessageValue("Creating " & "Balance Sheet" & " for: " & EntCurrent.Name, 0)
                Me.ObjReportTh = New Thread(AddressOf Me.ExecuteThreadedReport)
                ' The option snapshot must be taken on the UI thread and stored in ObjReportOptions
                ' before Start, because ExecuteThreadedReport reads its options from ObjReportOptions.
                Me.ObjReportOptions = Me.GetDataObject
                ' A background thread does not keep the process running if the application closes
                ' during a report.
                Me.ObjReportTh.IsBackground = True
                Me.ObjReportTh.Start(EntCurrent)
                Me.FrmPrg.ShowCancel()

                ' Busy-waits while pumping the message queue, which keeps the progress form
                ' painting and lets its Aborted event and ReportDelegateComplete's Invoke reach
                ' the UI thread. Because clicks are also processed here, the button handler guards
                ' against starting a second run.
                While Me.ObjReportTh.IsAlive
                    Application.DoEvents()
                End While
            End If
        Next
        Me.SetDefaultCursor()
        Me.FrmPrg.UpdateSetComplete()
        ' Restored whether or not an entity failed, since a caught error only sets ReportCrashed
        ' and never leaves this method early.
        GlobalValues.CurrentEntity = CurrEntity
    End Sub
    ''' <summary>
    ''' Runs on the worker thread started by GenerateReport. ArgObject must be an Entity, and the
    ''' options come from the ObjReportOptions snapshot.
    ''' </summary>
    Private Sub ExecuteThreadedReport(ByVal ArgObject As Object)
        Try
            ' Each option is converted back from the boxed snapshot by the index GetDataObject
            ' used.
            Dim DteBalanceSheetDate As Date = CDate(Me.ObjReportOptions(0))
            Dim BlnHideAccountNumber As Boolean = CBool(Me.ObjReportOptions(1))
            Dim IntCurrentLevel As Integer = CType(Me.ObjReportOptions(2), System.Int32)
            Dim BlnUseMarketValuesOfAssets As Boolean = CBool(Me.ObjReportOptions(3))
            Dim DteComparisonDate As Date = CDate(Me.ObjReportOptions(4))
            Dim BlnShowConsolidatedColumns As Boolean = CBool(Me.ObjReportOptions(5))
            Dim EntCurrent As Entity = CType(ArgObject, Entity)
            Me.FrmPrg.UpdateSetMaxValue(0)
            ' Builds the balance sheet dataset for this entity against the full entity list; the
            ' progress form passed in receives updates during the build.
            Dim dsBalanceSheet As BalanceSheet = BalanceSheetInfo.CreateDataset(EntCurrent, Me.ArrEntity, DteBalanceSheetDate, BlnHideAccountNumber, IntCurrentLevel, BlnUseMarketValuesOfAssets, DteComparisonDate, BlnShowConsolidatedColumns, Me.FrmPrg)
            Dim StrHeader As String = "Balance Sheet"
            Dim StrSubHeader As String = ""

            Dim StrConsolidatedHeader As String = ""
            Dim StrConsolidatedPastHeader As String = ""
            Dim StrConsolidatedCurrentheader As String = ""
            Dim StrConsolidatedCurrency As String = ""
            Dim StrConsolidatedPastCurrency As String = ""

            Dim StrEntityHeader As String = EntCurrent.Name
            Dim StrEntityPastHeader As String = ""
            ' Short date pattern "d" of the current entity's culture; since GenerateReport set
            ' that entity before starting this thread, this is the reported entity's own date
            ' format.
            Dim StrEntityCurrentHeader As String = DteBalanceSheetDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
            Dim StrEntityCurrency As String = EntCurrent.CultureInfo.NumberFormat.CurrencySymbol
            Dim StrEntityPastCurrency As String = ""
            Dim StrComments As String = ""

            ' Consolidated column headers stay empty strings unless consolidated columns were
            ' requested.
            If BlnShowConsolidatedColumns = True Then
                StrConsolidatedHeader = "Consolidated"
                StrConsolidatedCurrentheader = DteBalanceSheetDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
                StrConsolidatedCurrency = EntCurrent.CultureInfo.NumberFormat.CurrencySymbol
            End If
            ' An unset comparison date equals Nothing, so both past headers and past currencies
            ' stay empty and the report shows no comparison columns.
            If DteComparisonDate <> Nothing Then
                If Me.chkShowConsolidatedColumns.Checked = True Then
                    StrConsolidatedPastHeader = Me.dclComparisonDate.DateValue.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
                    StrConsolidatedPastCurrency = EntCurrent.CultureInfo.NumberFormat.CurrencySymbol
                End If
                StrEntityPastHeader = DteComparisonDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
                StrEntityPastCurrency = EntCurrent.CultureInfo.NumberFormat.CurrencySymbol
            End If


            Dim RptBalSheet As New BalanceSheetReport
            Dim DsNotes As New NotesToAccountsSet
            ' The Notes subreport gets its data only when notes are included, and BlnNotesIncluded
            ' below is set to match.
            If Me.ChkIncludeNotes.Checked = True Then
                DsNotes = NotesInfo.CreateDataset(EntCurrent, "Account Notes For: " & EntCurrent.Name, "", True)
                RptBalSheet.OpenSubreport("Notes").SetDataSource(DsNotes)
            End If

            RptBalSheet.SetDataSource(dsBalanceSheet)
            RptBalSheet.SetParameterValue("Header", StrHeader)
            RptBalSheet.SetParameterValue("SubHeader", StrSubHeader)
            RptBalSheet.SetParameterValue("ConsolidatedHeader", StrConsolidatedHeader)
            RptBalSheet.SetParameterValue("ConsolidatedPastHeader", StrConsolidatedPastHeader)
            RptBalSheet.SetParameterValue("ConsolidatedCurrentHeader", StrConsolidatedCurrentheader)
            RptBalSheet.SetParameterValue("ConsolidatedCurrency", StrConsolidatedCurrency)
            RptBalSheet.SetParameterValue("ConsolidatedPastCurrency", StrConsolidatedPastCurrency)
            RptBalSheet.SetParameterValue("EntityHeader", StrEntityHeader)
            RptBalSheet.SetParameterValue("EntityPastHeader", StrEntityPastHeader)
            RptBalSheet.SetParameterValue("EntityCurrentHeader", StrEntityCurrentHeader)
            RptBalSheet.SetParameterValue("EntityCurrency", StrEntityCurrency)
            RptBalSheet.SetParameterValue("EntityPastCurrency", StrEntityPastCurrency)
            RptBalSheet.SetParameterValue("Comments", StrComments)
            ' False marks this as a standalone report; GetReportObject sends True for use inside a
            ' batch.
            RptBalSheet.SetParameterValue("BlnSubReport", False)
            If Me.ChkIncludeNotes.Checked = True Then
                RptBalSheet.SetParameterValue("BlnNotesIncluded", True)
            Else
                RptBalSheet.SetParameterValue("BlnNotesIncluded", False)
            End If
            ' Hands the finished report to the UI thread, which opens it in a new viewer.
            Me.ReportDelegateComplete(New Object() {RptBalSheet})
        Catch ex1 As Threading.ThreadAbortException
            ' WorkerThread aborted by user
            ReportCrashed = True
            ' ThreadAbortException comes from ReportAborted; only the progress form and cursor are
            ' reset, and no error is shown.
            Me.FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
        Catch ex2 As InvalidOperationException
            ' InvalidOperationException ends the run like an abort, and the error is shown.
            ReportCrashed = True
            Me.FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
            My.MyApplication.DisplayError(ex2.ToString + Environment.NewLine + ex2.StackTrace)
        Catch ex As Exception
            ' Setting ReportCrashed makes GenerateReport skip the remaining entities.
            ReportCrashed = True
            Me.FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
            ' Every exception other than an abort is shown to the user.
            My.MyApplication.DisplayError(ex.ToString + Environment.NewLine + ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' A click processed by the DoEvents loop while a worker is still alive is ignored, so only one
    ''' run can be in progress at a time.
    ''' </summary>
    Private Sub btnGenerateBalanceSheet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGenerateBalanceSheet.Click
        If ObjReportTh IsNot Nothing AndAlso ObjReportTh.IsAlive Then Exit Sub
        Me.ArrIncluded = Me.FrmToolReport.Included
        Me.GenerateReport()
    End Sub

    ''' <summary>
    ''' Builds the same report synchronously on the calling thread from the panel's current control
    ''' values and returns it without showing it. Unlike ExecuteThreadedReport, the consolidated
    ''' past currency is filled whenever a comparison date is set, whether or not consolidated
    ''' columns were requested.
    ''' </summary>
    Public Function CreateBalanceSheet(ByVal argMakeCurrent As Entity, ByVal argEntityList As ArrayList, ByRef argProgress As FrmReportProgress) As BalanceSheetReport
        argProgress.UpdateSetMaxValue(0)
        ' Reads the controls directly instead of a snapshot, so the caller must be on the UI
        ' thread.
        Dim dsBalanceSheet As BalanceSheet = BalanceSheetInfo.CreateDataset(argMakeCurrent, argEntityList, dclDateAsAt.DateValue, Me.chkHideAccountNumbers.Checked, CInt(cmbLevelOfDetail.SelectedItem), chkUseMarketValuesOfAssets.Checked, dclComparisonDate.DateValue, chkShowConsolidatedColumns.Checked, argProgress)
        Dim StrHeader As String = "Balance Sheet"
        Dim StrSubHeader As String = ""

        Dim StrConsolidatedHeader As String = ""
        Dim StrConsolidatedPastHeader As String = ""
        Dim StrConsolidatedCurrentheader As String = ""
        Dim StrConsolidatedCurrentCurrency As String = ""
        Dim StrConsolidatedPastCurrency As String = ""

        Dim StrEntityHeader As String = argMakeCurrent.Name
        Dim StrEntityPastHeader As String = ""
        Dim StrEntityCurrentHeader As String = dclDateAsAt.DateValue.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
        Dim StrEntityCurrency As String = argMakeCurrent.CultureInfo.NumberFormat.CurrencySymbol
        Dim StrEntityPastCurrency As String = ""
        Dim StrComments As String = ""

        If Me.chkShowConsolidatedColumns.Checked = True Then
            StrConsolidatedHeader = "Consolidated"
            StrConsolidatedCurrentheader = Me.dclDateAsAt.DateValue.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
            StrConsolidatedCurrentCurrency = argMakeCurrent.CultureInfo.NumberFormat.CurrencySymbol
        End If
        If Me.dclComparisonDate.DateValue <> Nothing Then
            If Me.chkShowConsolidatedColumns.Checked = True Then
                StrConsolidatedPastHeader = Me.dclComparisonDate.DateValue.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
            End If
            StrEntityPastHeader = Me.dclComparisonDate.DateValue.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
            StrEntityPastCurrency = argMakeCurrent.CultureInfo.NumberFormat.CurrencySymbol
            StrConsolidatedPastCurrency = argMakeCurrent.CultureInfo.NumberFormat.CurrencySymbol
        End If


        Dim RptBalSheet As New BalanceSheetReport
        Dim DsNotes As New NotesToAccountsSet
        If Me.ChkIncludeNotes.Checked = True Then
            DsNotes = NotesInfo.CreateDataset(argMakeCurrent, "Account Notes For: " & argMakeCurrent.Name, "", True)
            RptBalSheet.OpenSubreport("Notes").SetDataSource(DsNotes)
        End If

        RptBalSheet.SetDataSource(dsBalanceSheet)
        RptBalSheet.SetParameterValue("Header", StrHeader)
        RptBalSheet.SetParameterValue("SubHeader", StrSubHeader)
        RptBalSheet.SetParameterValue("ConsolidatedHeader", StrConsolidatedHeader)
        RptBalSheet.SetParameterValue("ConsolidatedPastHeader", StrConsolidatedPastHeader)
        RptBalSheet.SetParameterValue("ConsolidatedCurrentHeader", StrConsolidatedCurrentheader)
        RptBalSheet.SetParameterValue("ConsolidatedCurrency", StrConsolidatedCurrentCurrency)
        RptBalSheet.SetParameterValue("ConsolidatedPastCurrency", StrConsolidatedPastCurrency)
        RptBalSheet.SetParameterValue("EntityHeader", StrEntityHeader)
        RptBalSheet.SetParameterValue("EntityPastHeader", StrEntityPastHeader)
        RptBalSheet.SetParameterValue("EntityCurrentHeader", StrEntityCurrentHeader)
        RptBalSheet.SetParameterValue("EntityCurrency", StrEntityCurrency)
        RptBalSheet.SetParameterValue("EntityPastCurrency", StrEntityPastCurrency)
        RptBalSheet.SetParameterValue("Comments", StrComments)
        RptBalSheet.SetParameterValue("BlnSubReport", False)
        ' Passes the check box state directly, which has the same effect as the If/Else in
        ' ExecuteThreadedReport.
        RptBalSheet.SetParameterValue("BlnNotesIncluded", Me.ChkIncludeNotes.Checked)
        Return RptBalSheet
    End Function

    ''' <summary>
    ''' Batch entry point. It builds the dataset for ArgEntity from the option array returned by
    ''' GetDataObject and pairs it with a full set of parameter fields for use as a subreport. Any
    ''' exception makes it return Nothing, so callers must check for Nothing.
    ''' </summary>
    Public Function GetReportObject(ByVal ArgEntity As Entity, ByVal ArgObject() As Object, ByRef ArgFrmPrg As FrmReportProgress, ByVal ArgEntityList As System.Collections.ArrayList) As SubReportDataSetFields Implements ValidateAndReturnDataSet.GetReportObject
        Try

            ' The option array is unpacked by the same indices GetDataObject writes.
            Dim DteBalanceSheetDate As Date = CDate(ArgObject(0))
            Dim BlnHideAccountNumber As Boolean = CBool(ArgObject(1))
            Dim IntCurrentLevel As Integer = CType(ArgObject(2), System.Int32)
            Dim BlnUseMarketValuesOfAssets As Boolean = CBool(ArgObject(3))
            Dim DteComparisonDate As Date = CDate(ArgObject(4))
            Dim BlnShowConsolidatedColumns As Boolean = CBool(ArgObject(5))
            Dim EntCurrent As Entity = ArgEntity
            ArgFrmPrg.UpdateSetMaxValue(0)
            Dim DsBalanceSheet As BalanceSheet = BalanceSheetInfo.CreateDataset(EntCurrent, ArgEntityList, DteBalanceSheetDate, BlnHideAccountNumber, IntCurrentLevel, BlnUseMarketValuesOfAssets, DteComparisonDate, BlnShowConsolidatedColumns, ArgFrmPrg)
            Dim StrHeader As String = "Balance Sheet"
            Dim StrSubHeader As String = ""

            Dim StrConsolidatedHeader As String = ""
            Dim StrConsolidatedPastHeader As String = ""
            Dim StrConsolidatedCurrentheader As String = ""
            Dim StrConsolidatedCurrency As String = ""
            Dim StrConsolidatedPastCurrency As String = ""

            Dim StrEntityHeader As String = EntCurrent.Name
            Dim StrEntityPastHeader As String = ""
            ' The header texts come from the panel's controls at call time, while the dataset
            ' above uses the values in ArgObject.
            Dim StrEntityCurrentHeader As String = Me.dclDateAsAt.DateValue.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
            Dim StrEntityCurrency As String = EntCurrent.CultureInfo.NumberFormat.CurrencySymbol
            Dim StrEntityPastCurrency As String = ""
            Dim StrComments As String = ""

            If Me.chkShowConsolidatedColumns.Checked = True Then
                StrConsolidatedHeader = "Consolidated"
                StrConsolidatedCurrentheader = Me.dclDateAsAt.DateValue.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
                StrConsolidatedCurrency = EntCurrent.CultureInfo.NumberFormat.CurrencySymbol
            End If
            If Me.dclComparisonDate.DateValue <> Nothing Then
                If Me.chkShowConsolidatedColumns.Checked = True Then
                    StrConsolidatedPastHeader = Me.dclComparisonDate.DateValue.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
                End If
                StrEntityPastHeader = Me.dclComparisonDate.DateValue.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
                StrEntityPastCurrency = EntCurrent.CultureInfo.NumberFormat.CurrencySymbol
                StrConsolidatedPastCurrency = EntCurrent.CultureInfo.NumberFormat.CurrencySymbol
            End If
            ' The parameters go into a standalone ParameterFields collection rather than onto a
            ' report instance, so the caller can attach them to whatever report hosts this one;
            ' each field holds a single discrete value.
            Dim Fields As New CrystalDecisions.Shared.ParameterFields
            Dim Field As New CrystalDecisions.Shared.ParameterField
            Field.ParameterFieldName = "Header"
            Dim DiscreteValue As New CrystalDecisions.Shared.ParameterDiscreteValue
            DiscreteValue.Value = StrHeader
            Field.CurrentValues.Add(DiscreteValue)
            Fields.Add(Field)
            Field = New CrystalDecisions.Shared.ParameterField
            Field.ParameterFieldName = "SubHeader"
            DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
            DiscreteValue.Value = StrSubHeader
            Field.CurrentValues.Add(DiscreteValue)
            Fields.Add(Field)
            Field = New CrystalDecisions.Shared.ParameterField
            Field.ParameterFieldName = "ConsolidatedHeader"
            DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
            DiscreteValue.Value = StrConsolidatedHeader
            Field.CurrentValues.Add(DiscreteValue)
            Fields.Add(Field)
            Field = New CrystalDecisions.Shared.ParameterField
            Field.ParameterFieldName = "ConsolidatedPastHeader"
            DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
            DiscreteValue.Value = StrConsolidatedPastHeader
            Field.CurrentValues.Add(DiscreteValue)
            Fields.Add(Field)
            Field = New CrystalDecisions.Shared.ParameterField
            Field.ParameterFieldName = "ConsolidatedCurrentHeader"
            DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
            DiscreteValue.Value = StrConsolidatedCurrentheader
            Field.CurrentValues.Add(DiscreteValue)
            Fields.Add(Field)
            Field = New CrystalDecisions.Shared.ParameterField
            Field.ParameterFieldName = "ConsolidatedCurrency"
            DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
            DiscreteValue.Value = StrConsolidatedCurrency
            Field.CurrentValues.Add(DiscreteValue)
            Fields.Add(Field)
            Field = New CrystalDecisions.Shared.ParameterField
            Field.ParameterFieldName = "ConsolidatedPastCurrency"
            DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
            DiscreteValue.Value = StrConsolidatedPastCurrency
            Field.CurrentValues.Add(DiscreteValue)
            Fields.Add(Field)
            Field = New CrystalDecisions.Shared.ParameterField
            Field.ParameterFieldName = "EntityHeader"
            DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
            DiscreteValue.Value = StrEntityHeader
            Field.CurrentValues.Add(DiscreteValue)
            Fields.Add(Field)
            Field = New CrystalDecisions.Shared.ParameterField
            Field.ParameterFieldName = "EntityPastHeader"
            DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
            DiscreteValue.Value = StrEntityPastHeader
            Field.CurrentValues.Add(DiscreteValue)
            Fields.Add(Field)
            Field = New CrystalDecisions.Shared.ParameterField
            Field.ParameterFieldName = "EntityCurrentHeader"
            DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
            DiscreteValue.Value = StrEntityCurrentHeader
            Field.CurrentValues.Add(DiscreteValue)
            Fields.Add(Field)
            Field = New CrystalDecisions.Shared.ParameterField
            Field.ParameterFieldName = "EntityCurrency"
            DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
            DiscreteValue.Value = StrEntityCurrency
            Field.CurrentValues.Add(DiscreteValue)
            Fields.Add(Field)
            Field = New CrystalDecisions.Shared.ParameterField
            Field.ParameterFieldName = "EntityPastCurrency"
            DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
            DiscreteValue.Value = StrEntityPastCurrency
            Field.CurrentValues.Add(DiscreteValue)
            Fields.Add(Field)
            Field = New CrystalDecisions.Shared.ParameterField
            Field.ParameterFieldName = "Comments"
            DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
            DiscreteValue.Value = StrComments
            Field.CurrentValues.Add(DiscreteValue)
            Fields.Add(Field)

            ' True marks this output as a subreport, the opposite of the standalone paths.
            Field = New ParameterField
            Field.ParameterFieldName = "BlnSubReport"
            DiscreteValue = New ParameterDiscreteValue
            DiscreteValue.Value = True
            Field.CurrentValues.Add(DiscreteValue)
            Fields.Add(Field)

            ' Always False here, and no notes dataset is built on this path.
            Field = New ParameterField
            Field.ParameterFieldName = "BlnNotesIncluded"
            DiscreteValue = New ParameterDiscreteValue
            DiscreteValue.Value = False
            Field.CurrentValues.Add(DiscreteValue)
            Fields.Add(Field)

            ' Bundles the dataset and parameters into one object for the batch caller.
            Dim ObjDataSet As New SubReportDataSetFields(DsBalanceSheet, Fields)
            Return ObjDataSet
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the same 15 parameter names as GetReportObject, with empty strings for the 13 text
    ''' parameters, BlnSubReport True and BlnNotesIncluded False. A caller can therefore satisfy
    ''' every parameter of this report when it has nothing to show. The names must stay in step with
    ''' GetReportObject.
    ''' </summary>
    Public Function GetEmptyReportParaFields() As CrystalDecisions.Shared.ParameterFields Implements ValidateAndReturnDataSet.GetEmptyReportParaFields
        Dim Fields As New CrystalDecisions.Shared.ParameterFields
        Dim Field As New CrystalDecisions.Shared.ParameterField
        Field.ParameterFieldName = "Header"
        Dim DiscreteValue As New CrystalDecisions.Shared.ParameterDiscreteValue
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
        Field.ParameterFieldName = "ConsolidatedHeader"
        DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
        DiscreteValue.Value = ""
        Field.CurrentValues.Add(DiscreteValue)
        Fields.Add(Field)

        Field = New CrystalDecisions.Shared.ParameterField
        Field.ParameterFieldName = "ConsolidatedPastHeader"
        DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
        DiscreteValue.Value = ""
        Field.CurrentValues.Add(DiscreteValue)
        Fields.Add(Field)

        Field = New CrystalDecisions.Shared.ParameterField
        Field.ParameterFieldName = "ConsolidatedCurrentHeader"
        DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
        DiscreteValue.Value = ""
        Field.CurrentValues.Add(DiscreteValue)
        Fields.Add(Field)

        Field = New CrystalDecisions.Shared.ParameterField
        Field.ParameterFieldName = "ConsolidatedCurrency"
        DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
        DiscreteValue.Value = ""
        Field.CurrentValues.Add(DiscreteValue)
        Fields.Add(Field)

        Field = New CrystalDecisions.Shared.ParameterField
        Field.ParameterFieldName = "ConsolidatedPastCurrency"
        DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
        DiscreteValue.Value = ""
        Field.CurrentValues.Add(DiscreteValue)
        Fields.Add(Field)

        Field = New CrystalDecisions.Shared.ParameterField
        Field.ParameterFieldName = "EntityHeader"
        DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
        DiscreteValue.Value = ""
        Field.CurrentValues.Add(DiscreteValue)
        Fields.Add(Field)

        Field = New CrystalDecisions.Shared.ParameterField
        Field.ParameterFieldName = "EntityPastHeader"
        DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
        DiscreteValue.Value = ""
        Field.CurrentValues.Add(DiscreteValue)
        Fields.Add(Field)

        Field = New CrystalDecisions.Shared.ParameterField
        Field.ParameterFieldName = "EntityCurrentHeader"
        DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
        DiscreteValue.Value = ""
        Field.CurrentValues.Add(DiscreteValue)
        Fields.Add(Field)

        Field = New CrystalDecisions.Shared.ParameterField
        Field.ParameterFieldName = "EntityCurrency"
        DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
        DiscreteValue.Value = ""
        Field.CurrentValues.Add(DiscreteValue)
        Fields.Add(Field)

        Field = New CrystalDecisions.Shared.ParameterField
        Field.ParameterFieldName = "EntityPastCurrency"
        DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
        DiscreteValue.Value = ""
        Field.CurrentValues.Add(DiscreteValue)
        Fields.Add(Field)

        Field = New CrystalDecisions.Shared.ParameterField
        Field.ParameterFieldName = "Comments"
        DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
        DiscreteValue.Value = ""
        Field.CurrentValues.Add(DiscreteValue)
        Fields.Add(Field)

        Field = New ParameterField
        Field.ParameterFieldName = "BlnSubReport"
        DiscreteValue = New ParameterDiscreteValue
        DiscreteValue.Value = True
        Field.CurrentValues.Add(DiscreteValue)
        Fields.Add(Field)

        Field = New ParameterField
        Field.ParameterFieldName = "BlnNotesIncluded"
        DiscreteValue = New ParameterDiscreteValue
        DiscreteValue.Value = False
        Field.CurrentValues.Add(DiscreteValue)
        Fields.Add(Field)
        Return Fields
    End Function

    ''' <summary>
    ''' Signature matches ReportDelegateComplete, so Invoke can call back into it on the UI thread.
    ''' </summary>
    Private Delegate Sub ReportCompleteHandler(ByVal obj() As Object)
    ''' <summary>
    ''' Signature of the private ReportShow event raised by ReportComplete.
    ''' </summary>
    Private Delegate Sub ReportShowEventHandler(ByVal Sender As Object, ByVal e As ProcessReportEventArgs)
    ''' <summary>
    ''' Parameterless signature shared by SetWaitCursor and SetDefaultCursor, so either can marshal
    ''' itself to the UI thread.
    ''' </summary>
    Private Delegate Sub SetCursor()

End Class
