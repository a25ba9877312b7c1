' Provides the option panel for a Profit and Loss Statement inside the report tool form. It
' validates the date and comparison ranges, then either shows one Crystal report per selected
' entity or returns a dataset and parameter set for a batch report. For an interactive run,
' GenerateReport loads each included entity and starts a background thread on
' ExecuteThreadedReport for it, while the UI thread keeps pumping messages. The worker builds the
' dataset and parameters, then hands the finished report to ReportDelegateComplete, which opens a
' viewer. Options travel as a nine-element array laid out by GetDataObject, and the shared
' ReportCrashed flag stops any remaining entities once a worker fails or is aborted.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

''' <summary>
''' Implements ValidateAndReturnDataSet so the hosting code can query inclusion, defaults,
''' validation, options and report data for this panel through the interface.
''' </summary>
Public Class ProfitAndLossReportPanel
    Implements ValidateAndReturnDataSet

    ''' <summary>
    ''' Raised by ReportComplete with the report and its parameter fields wrapped in
    ''' ProcessReportEventArgs.
    ''' </summary>
    Private Event ReportShow(ByVal Sender As Object, ByVal e As ProcessReportEventArgs)
    ''' <summary>
    ''' Declared WithEvents so ReportAborted can handle its Aborted event. A new progress form is
    ''' created on every GenerateReport run.
    ''' </summary>
    Private WithEvents FrmPrg As FrmReportProgress
    Private WithEvents FrmToolReport As FrmReportTool
    ''' <summary>
    ''' Holds the worker for the entity currently being built. GenerateReport replaces it once per
    ''' entity, and ReportAborted aborts it while it is alive.
    ''' </summary>
    Private ObjReportTh As Threading.Thread
    ''' <summary>
    ''' Option array shared between the UI thread and the worker. GenerateReport writes it before
    ''' each Start, and ExecuteThreadedReport reads it by index, so its layout must match
    ''' GetDataObject.
    ''' </summary>
    Private ObjReportOptions() As Object
    Private ArrIncluded As ArrayList

    Private FrmViewer As FrmReportView
    ''' <summary>
    ''' Every entity loaded for the current run. The whole list is passed to each dataset build,
    ''' together with the single entity being reported.
    ''' </summary>
    Private ArrEntity As ArrayList
    Private StrReportName As String = SubReportNames.ProfitAndLossReportPanel
    ''' <summary>
    ''' Reset to False at the start of GenerateReport and set to True by any catch in
    ''' ExecuteThreadedReport. While it is True, the per-entity loop starts no further workers.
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
        Set(ByVal Value As String)
            StrReportName = Value
        End Set
    End Property
    ''' <summary>
    ''' Matches the signature of ReportDelegateComplete, so the method can re-call itself on the UI
    ''' thread through Invoke.
    ''' </summary>
    Private Delegate Sub ReportCompleteHandler(ByVal obj() As Object)

    ''' <summary>
    ''' Called from the worker thread with a one-element array holding the finished ReportClass.
    ''' Each call opens a separate viewer window, so a run over three entities opens three viewers.
    ''' </summary>
    Private Sub ReportDelegateComplete(ByVal obj() As Object)
        If Me.InvokeRequired = True Then
            ' Invoke is synchronous, so the worker blocks here until the viewer has been shown on
            ' the UI thread.
            Dim MyDelegate As New ReportCompleteHandler(AddressOf ReportDelegateComplete)
            Dim ObjToPass As Object
            ' The array is wrapped inside a new Object array. Invoke takes its arguments as a
            ' parameter array, and passing obj directly would spread its elements into separate
            ' arguments instead of delivering the array itself.
            ObjToPass = obj
            Me.Invoke(MyDelegate, New Object() {ObjToPass})
        Else
            FrmViewer = New FrmReportView


            ' obj(0) must be a ReportClass, otherwise DirectCast throws and the worker's catch
            ' reports the failure.
            FrmViewer.crvViewer.ReportSource = DirectCast(obj(0), ReportClass)


            FrmViewer.Show()
        End If
    End Sub

    Private Sub SetMultipleEntityEvent() Handles FrmToolReport.MultipleEntity

    End Sub

    Private Sub SetSingleEntityEvent() Handles FrmToolReport.SingleEntity

    End Sub

    ''' <summary>
    ''' Packs a built report and its parameter fields into the event arguments and raises
    ''' ReportShow.
    ''' </summary>
    Private Sub ReportComplete(ByVal RptReport As ReportClass, ByVal Fields As ParameterFields)
        Dim e As New ProcessReportEventArgs(RptReport, Fields)
        RaiseEvent ReportShow(Me, e)
    End Sub

    ''' <summary>
    ''' Runs when the progress form signals an abort. Aborting the worker raises
    ''' ThreadAbortException inside ExecuteThreadedReport, which sets ReportCrashed, so
    ''' GenerateReport skips the entities that remain.
    ''' </summary>
    Private Sub ReportAborted() Handles FrmPrg.Aborted
        SetDefaultCursor()
        If ObjReportTh IsNot Nothing Then
            If ObjReportTh.IsAlive = True Then
                ObjReportTh.Abort()
            End If
        End If
    End Sub

    Private Delegate Sub SetCursor()

    ''' <summary>
    ''' Either thread can call this safely. Off the UI thread it re-invokes itself once through the
    ''' SetCursor delegate and then takes the Else branch.
    ''' </summary>
    Private Sub SetWaitCursor()
        If Me.InvokeRequired = True Then
            Dim MyDelegate As New SetCursor(AddressOf SetWaitCursor)

            Me.Invoke(MyDelegate)

        Else
            Me.Cursor = Cursors.WaitCursor
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as SetWaitCursor. The worker's catch blocks call it from the background
    ''' thread.
    ''' </summary>
    Private Sub SetDefaultCursor()
        If Me.InvokeRequired = True Then
            Dim MyDelegate As New SetCursor(AddressOf SetDefaultCursor)
            Me.Invoke(MyDelegate)
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' The batch include state lives only in this checkbox.
    ''' </summary>
    Public Function CheckReportToInclude() As Boolean Implements ValidateAndReturnDataSet.CheckReportToInclude
        Return chkProfitAndLoss.Checked
    End Function

    Public Sub SetIncludeInBatchReport(ByVal ArgBlnInclude As Boolean) Implements ValidateAndReturnDataSet.SetIncludeInBatchReport
        chkProfitAndLoss.Checked = ArgBlnInclude
    End Sub

    ''' <summary>
    ''' This function will initialize the controls with the default options passed in.
    ''' </summary>
    Public Sub SetDefaultOptions(ByVal ArgDateFrom As Date, ByVal ArgDateTo As Date, ByVal ArgDateAsAt As Date, Optional ByVal ArgBlnHideAccountNumber As String = "", Optional ByVal ArgBlnIncludeCash As String = "", Optional ByVal ArgBlnIncludeNotes As String = "") Implements ValidateAndReturnDataSet.SetDefaultOptions

        If ArgDateFrom <> CDate(Nothing) Then
            Me.dclStart.DateValue = ArgDateFrom
        End If

        If ArgDateTo <> CDate(Nothing) Then
            Me.dclEnd.DateValue = ArgDateTo
        End If

        ' An empty or whitespace-only string leaves the checkbox as it is. Otherwise CBool accepts
        ' "True"/"False" in any case, or numeric text where nonzero means True; any other text
        ' throws InvalidCastException.
        If ArgBlnHideAccountNumber.Trim.Length <> 0 Then
            chkHideAccountNumbers.Checked = CBool(ArgBlnHideAccountNumber)
        End If
    End Sub

    Public Function GetReportName() As String Implements ValidateAndReturnDataSet.GetReportName
        Return ReportName
    End Function

    ''' <summary>
    ''' Checks run in a fixed order, and only the first failure is reported: it shows a message,
    ''' focuses the offending control and returns False. Equal start and end dates pass, because
    ''' only a strictly earlier end date fails.
    ''' </summary>
    Public Function ValidateUserInterface() As Boolean Implements ValidateAndReturnDataSet.ValidateUserInterface

        If dclStart.DateValue = CDate(Nothing) Then
            MessageBox.Show("Please enter a valid date to report on for: " & ReportName, "Error: Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dclStart.Focus()
            Return False
        ElseIf dclEnd.DateValue = CDate(Nothing) Then
            MessageBox.Show("Please enter a valid date to report on for: " & ReportName, "Error: Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dclEnd.Focus()
            Return False
        ElseIf dclEnd.DateValue < dclStart.DateValue Then
            MessageBox.Show("Report end date can not be less than start date." & ControlChars.NewLine & "Please enter a valid date to report on for: " & ReportName, "Error: Invalid Date Range", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dclEnd.Focus()
            Return False
        End If

        ' The comparison period is optional, but its two dates must be set together. A start with
        ' a blank end fails here, and the reverse case fails in the next block; leaving both blank
        ' passes.
        If dclComparisonStart.DateValue <> CDate(Nothing) Then
            If dclComparisonEnd.DateValue = CDate(Nothing) Then
                MessageBox.Show("Please enter a valid comparision date to report on for: " & ReportName, "Error: Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
                dclComparisonEnd.Focus()
                Return False
            End If
        End If
        If dclComparisonEnd.DateValue <> CDate(Nothing) Then
            If dclComparisonStart.DateValue = CDate(Nothing) Then
                MessageBox.Show("Please enter a valid comparision date to report on for: " & ReportName, "Error: Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
                dclComparisonStart.Focus()
                Return False
            End If
        End If

        ' Both comparison dates are known to be set at this point, so only their order is left to
        ' check.
        If dclComparisonStart.DateValue <> CDate(Nothing) AndAlso dclComparisonEnd.DateValue <> CDate(Nothing) Then
            If dclComparisonEnd.DateValue < dclComparisonStart.DateValue Then
                MessageBox.Show("Comparision end date can not be less than start date." & ControlChars.NewLine & "Please enter a valid Comparision date to report on for: " & ReportName, "Error: Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
                dclComparisonEnd.Focus()
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Writes the fixed layout: 0 start, 1 end, 2 comparison start, 3 comparison end, 4 hide
    ''' account numbers, 5 level of detail, 6 hide zeros, 7 consolidated columns, 8 include tax.
    ''' Common size and notes are not in the array; both report builders read those checkboxes
    ''' directly.
    ''' </summary>
    Public Function GetDataObject() As Object() Implements ValidateAndReturnDataSet.GetDataObject
        ' CType of a Nothing SelectedItem gives 0. Load selects index 0, so the value is normally
        ' the first level offered.
        Me.ObjReportOptions = New Object() {dclStart.DateValue, dclEnd.DateValue, dclComparisonStart.DateValue, dclComparisonEnd.DateValue, chkHideAccountNumbers.Checked, CType(cmbLevelOfDetail.SelectedItem, Integer), chkHideZeros.Checked, chkShowConsolidatedColumns.Checked, ChkIncludeTax.Checked}
        Return Me.ObjReportOptions
    End Function
    ''' <summary>
    ''' Attaches help, binds FrmToolReport through FindForm so its WithEvents handlers connect, and
    ''' fills the level-of-detail list from the current entity's accounts.
    ''' </summary>
    Private Sub ProfitAndLossReportPanel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "ProfitandLoss.htm")
        ReportName = SubReportNames.ProfitAndLossReportPanel
        FrmToolReport = DirectCast(Me.FindForm, FrmReportTool)

        'need to get the max level of detail in the system
        Dim MaxLevelOfDetail As Integer = 2

        ' Only active income and expense accounts, the ones the report shows, of the entity that
        ' is current at load time raise the ceiling. The floor is 2.
        For Each Acc As Account In CurrentEntity.AccountCollection.Items
            If Acc.Active Then
                If (Acc.Type = AccountType.Income OrElse Acc.Type = AccountType.Expense) Then
                    Dim intlevel As Integer = Acc.Level
                    If intlevel > MaxLevelOfDetail Then
                        MaxLevelOfDetail = intlevel
                    End If
                End If
            End If
        Next


        Me.cmbLevelOfDetail.Items.Clear()
        ' The list runs from 2 up to the ceiling. With active income or expense accounts at levels
        ' 1, 3 and 4, it holds 2, 3 and 4; if no such account is above level 2, it holds only 2.
        For i As Integer = 2 To MaxLevelOfDetail
            cmbLevelOfDetail.Items.Add(i)
        Next
        ' Defaults to level 2, the lowest level offered.
        cmbLevelOfDetail.SelectedIndex = 0

    End Sub


    ''' <summary>
    ''' Runs on the UI thread. It validates the options, loads every included entity, then builds
    ''' one report per entity in sequence, each on its own worker thread. CurrentEntity is changed
    ''' during the run and restored at the end.
    ''' </summary>
    Private Sub GenerateReport()
        If Not ValidateUserInterface() Then
            Exit Sub
        End If

        ' Validation of the dates comes first, so an empty entity selection is reported only once
        ' the dates are acceptable.
        If CType(Me.FindForm, FrmReportTool).Included.Count = 0 Then
            SetDefaultCursor()
            MessageBox.Show("No entity has been selected to report on." & ControlChars.NewLine & "Please select an entity and try again.", "Entity Not Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'Reinitialize the flag back as false.
        ReportCrashed = False
        'we know that all entities have valid date values.
        Dim CompositeEntity As Entity = CurrentEntity
        Me.Cursor = Cursors.WaitCursor
        ArrEntity = New ArrayList

        For Each EntDefinition As EntityDefinition In CType(Me.FindForm, FrmReportTool).Included
            ' All entities are loaded before the progress form appears, so a failure while loading
            ' stops the run before any worker starts.
            Dim ent As Entity = DataController.LoadEntity(EntDefinition, False)
            ArrEntity.Add(ent)
        Next

        'create the progress bar

        FrmPrg = New FrmReportProgress("Preparing Profit and Loss Statement")
        FrmPrg.HideCancel()
        FrmPrg.Show()
        FrmPrg.UpdateSetProgress("Entities loaded")
        FrmPrg.UpdateSetProgress("Assembling Profit and Loss Statement")
        Dim ArrReports As New ArrayList
        For Each LoopEntity As Entity In ArrEntity
            ' Once a worker has set ReportCrashed, the loop still walks the remaining entities but
            ' starts no workers for them.
            If ReportCrashed = False Then
                ' Cancel is hidden while the worker is being set up and shown again only once it
                ' has started, so the abort always has a live thread to act on.
                FrmPrg.HideCancel()

                ' The worker takes the header name and the date-formatting culture from
                ' CurrentEntity, so it is pointed at this entity before the thread starts.
                CurrentEntity = LoopEntity
                FrmPrg.UpdateSetMessageValue("Creating Profit and Loss Statement for: " & LoopEntity.Name, 0)


                ObjReportTh = New Threading.Thread(New Threading.ParameterizedThreadStart(AddressOf ExecuteThreadedReport))
                ' Options are read from the controls again for each entity and stored in ObjReportOptions
                ' before Start. The worker reads ObjReportOptions, not its argument, for the options.
                ObjReportOptions = GetDataObject()

                ObjReportTh.IsBackground = True
                ' The entity is passed as the thread argument and arrives as ArgObject in
                ' ExecuteThreadedReport.
                ObjReportTh.Start(LoopEntity)
                FrmPrg.ShowCancel()
                ' The UI thread waits for the worker without blocking the message loop. DoEvents
                ' lets the progress form, its Abort button and the worker's Invoke into
                ' ReportDelegateComplete run; a plain blocking wait would deadlock on that Invoke.
                Do Until ObjReportTh.IsAlive = False
                    Application.DoEvents()
                Loop
            End If
        Next
        ' Runs whether the loop finished normally or stopped early because a worker crashed.
        SetDefaultCursor()
        FrmPrg.UpdateSetComplete()
        CurrentEntity = CompositeEntity
    End Sub

    ''' <summary>
    ''' Runs on the worker thread, one call per entity, and builds the Crystal report. The common
    ''' size and notes options come straight from the checkboxes, not from ObjReportOptions.
    ''' </summary>
    Private Sub ExecuteThreadedReport(ByVal ArgObject As Object)

        Try
            ' Unpacks ObjReportOptions in the layout written by GetDataObject.
            Dim FromDate As Date = CDate(ObjReportOptions(0))
            Dim ToDate As DateTime = CDate(ObjReportOptions(1))
            Dim ComparisonFromDate As Date = CDate(ObjReportOptions(2))
            Dim ComparisonToDate As DateTime = CDate(ObjReportOptions(3))
            Dim blnHideAccountNumber As Boolean = CType(ObjReportOptions(4), Boolean)
            Dim intLevel As Integer = CType(ObjReportOptions(5), Integer)
            Dim blnHideZeros As Boolean = CBool(ObjReportOptions(6))
            Dim blnIncludeConsolidated As Boolean = CBool(ObjReportOptions(7))
            Dim blnIncludeTax As Boolean = CBool(ObjReportOptions(8))

            ' ArgObject is the entity that GenerateReport passed to Start.
            Dim ObjectEntity As Entity = DirectCast(ArgObject, Entity)

            FrmPrg.UpdateSetMaxValue(0)

            Dim ProfitAndLossDs As ProfitAndLoss

            ' The common-size choice selects a different dataset builder. The same arguments go to
            ' both builders, and ArrEntity supplies the full list of loaded entities.
            If chkCommonSize.Checked = False Then
                ProfitAndLossDs = ProfitAndLossInfo.CreateDataset(ObjectEntity, ArrEntity, FromDate, ToDate, ComparisonFromDate, ComparisonToDate, FrmPrg, blnHideAccountNumber, intLevel, blnHideZeros, blnIncludeConsolidated, blnIncludeTax)
            Else
                ProfitAndLossDs = ProfitAndLossInfo.CreateDatasetCommonSize(ObjectEntity, ArrEntity, FromDate, ToDate, ComparisonFromDate, ComparisonToDate, FrmPrg, blnHideAccountNumber, intLevel, blnHideZeros, blnIncludeConsolidated, blnIncludeTax)
            End If

            Dim StrReportHeader As String = "Profit and Loss Statement"
            Dim StrSubReportHeader As String = ""
            ' CurrentEntity was set to this same entity by GenerateReport just before the thread
            ' started, so the header names the entity being built.
            Dim strDescription As String = CurrentEntity.Name
            Dim strConsolidatedReportHeader As String = String.Empty
            If blnIncludeConsolidated Then
                strConsolidatedReportHeader = "Consolidated"
            End If
            Dim strConsolidatedCurrentHeader As String = ""
            Dim strConsolidatedCurrency As String = ""
            Dim strConsolidatedPastCurrency As String = ""
            Dim strConsolidatedPastHeader As String = ""
            Dim strEntityPastHeader As String = ""
            Dim strEntityCurrentHeader As String = ""
            Dim strEntityCurrency As String = ObjectEntity.CultureInfo.NumberFormat.CurrencySymbol
            Dim strEntityPastCurrency As String = ""


            ' Each period header is the start date, a line break, " to ", a line break, then the
            ' end date, each in the entity culture's short date form. The consolidated copy is
            ' filled only when consolidated columns are requested.
            If FromDate <> CDate(Nothing) AndAlso ToDate <> CDate(Nothing) Then
                If blnIncludeConsolidated = True Then
                    strConsolidatedCurrentHeader = FromDate.ToString("d", CurrentEntity.CultureInfo) & ControlChars.NewLine & " to " & ControlChars.NewLine & ToDate.ToString("d", CurrentEntity.CultureInfo)
                End If
                strEntityCurrentHeader = FromDate.ToString("d", CurrentEntity.CultureInfo) & ControlChars.NewLine & " to " & ControlChars.NewLine & ToDate.ToString("d", CurrentEntity.CultureInfo)
            Else
                strConsolidatedCurrentHeader = ""
                strEntityCurrentHeader = ""
            End If
            ' Consolidated currency symbols stay empty unless consolidated columns are requested.
            ' The past consolidated symbol also needs both comparison dates to be set.
            If blnIncludeConsolidated Then
                strConsolidatedCurrency = ObjectEntity.CultureInfo.NumberFormat.CurrencySymbol

                If ComparisonFromDate <> CDate(Nothing) AndAlso ComparisonToDate <> CDate(Nothing) Then
                    strConsolidatedPastCurrency = ObjectEntity.CultureInfo.NumberFormat.CurrencySymbol
                End If
            End If

            ' With no comparison period, both past headers and the past entity currency stay
            ' empty.
            If ComparisonFromDate <> CDate(Nothing) AndAlso ComparisonToDate <> CDate(Nothing) Then
                strEntityPastCurrency = ObjectEntity.CultureInfo.NumberFormat.CurrencySymbol
                If blnIncludeConsolidated Then
                    strConsolidatedPastHeader = ComparisonFromDate.ToString("d", CurrentEntity.CultureInfo) & ControlChars.NewLine & " to " & ControlChars.NewLine & ComparisonToDate.ToString("d", CurrentEntity.CultureInfo)
                End If
                strEntityPastHeader = ComparisonFromDate.ToString("d", CurrentEntity.CultureInfo) & ControlChars.NewLine & " to " & ControlChars.NewLine & ComparisonToDate.ToString("d", CurrentEntity.CultureInfo)
            Else
                strConsolidatedPastHeader = ""
                strEntityPastHeader = ""
            End If

            ' Replaces the symbol set at declaration. Common-size figures are shown with "%"
            ' instead of a currency symbol.
            If chkCommonSize.Checked = False Then
                strEntityCurrency = ObjectEntity.CultureInfo.NumberFormat.CurrencySymbol
            Else
                strEntityCurrency = "%"
            End If

            Dim RptReport As New ProfitAndLossReport
            ' The notes dataset is built and attached to the "Notes" subreport only when notes are
            ' requested. BlnNotesIncluded at the end carries the same choice into the report.
            Dim dset As NotesToAccountsSet = New NotesToAccountsSet
            If chkIncludeNotes.Checked = True Then
                dset = NotesInfo.CreateDataset(ObjectEntity, "Account Notes For: " & ObjectEntity.Name, "", True)
                RptReport.OpenSubreport("Notes").SetDataSource(dset)
            End If

            ' Parameter names must match those defined in ProfitAndLossReport. The same fourteen
            ' names appear in GetReportObject and GetEmptyReportParaFields.
            RptReport.SetDataSource(ProfitAndLossDs)
            RptReport.SetParameterValue("Header", StrReportHeader)
            RptReport.SetParameterValue("SubHeader", StrSubReportHeader)
            RptReport.SetParameterValue("EntityHeader", strDescription)
            RptReport.SetParameterValue("ConsolidatedHeader", strConsolidatedReportHeader)
            RptReport.SetParameterValue("ConsolidatedCurrentHeader", strConsolidatedCurrentHeader)
            RptReport.SetParameterValue("ConsolidatedPastHeader", strConsolidatedPastHeader)
            RptReport.SetParameterValue("EntityCurrentHeader", strEntityCurrentHeader)
            RptReport.SetParameterValue("EntityPastHeader", strEntityPastHeader)
            RptReport.SetParameterValue("EntityCurrency", strEntityCurrency)
            RptReport.SetParameterValue("EntityPastCurrency", strEntityPastCurrency)
            ' False marks this as a standalone report; the batch path sets True.
            RptReport.SetParameterValue("BlnSubReport", False)
            RptReport.SetParameterValue("ConsolidatedCurrency", strConsolidatedCurrency)
            RptReport.SetParameterValue("ConsolidatedPastCurrency", strConsolidatedPastCurrency)
            RptReport.SetParameterValue("BlnNotesIncluded", chkIncludeNotes.Checked)


            ' Marshals to the UI thread and waits there until the viewer is shown, then the thread
            ' ends and GenerateReport's wait loop moves on to the next entity.
            ReportDelegateComplete(New Object() {RptReport})

        Catch veException As System.Threading.ThreadAbortException
            ReportCrashed = True
            FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
        Catch InvalidOpException As InvalidOperationException
            ReportCrashed = True
            FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
            My.MyApplication.DisplayError(InvalidOpException.ToString & Environment.NewLine & InvalidOpException.StackTrace)
        Catch ex As Exception
            ReportCrashed = True
            FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
            My.MyApplication.DisplayError(ex.ToString & Environment.NewLine & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Batch counterpart of ExecuteThreadedReport. Options come from ArgObject in the GetDataObject
    ''' layout, and common size is still read from its checkbox. It returns the dataset together
    ''' with parameter fields instead of a built report, and returns Nothing on any exception.
    ''' </summary>
    Public Function GetReportObject(ByVal ArgEntity As Entity, ByVal ArgObject() As Object, ByRef ArgFrmPrg As FrmReportProgress, ByVal ArgEntityList As ArrayList) As SubReportDataSetFields Implements ValidateAndReturnDataSet.GetReportObject

        Try

            Dim FromDate As Date = CDate(ArgObject(0))
            Dim ToDate As DateTime = CDate(ArgObject(1))
            Dim ComparisonFromDate As Date = CDate(ArgObject(2))
            Dim ComparisonToDate As DateTime = CDate(ArgObject(3))
            Dim blnHideAccountNumber As Boolean = CType(ArgObject(4), Boolean)
            Dim intLevel As Integer = CType(ArgObject(5), Integer)
            Dim blnHideZeros As Boolean = CBool(ArgObject(6))
            Dim blnIncludeConsolidated As Boolean = CBool(ArgObject(7))
            Dim blnIncludeTax As Boolean = CBool(ArgObject(8))

            ' The dataset and every currency symbol come from ArgEntity. The entity header name
            ' and date formatting come from the global CurrentEntity.
            Dim EntityToPass As Entity = ArgEntity

            ArgFrmPrg.UpdateSetMaxValue(0)

            Dim ProfitAndLossDs As ProfitAndLoss

            ' Same builder choice as the threaded path, but progress is reported to the caller's
            ' form and ArgEntityList supplies the full entity list.
            If chkCommonSize.Checked = False Then
                ProfitAndLossDs = ProfitAndLossInfo.CreateDataset(EntityToPass, ArgEntityList, FromDate, ToDate, ComparisonFromDate, ComparisonToDate, ArgFrmPrg, blnHideAccountNumber, intLevel, blnHideZeros, blnIncludeConsolidated, blnIncludeTax)
            Else
                ProfitAndLossDs = ProfitAndLossInfo.CreateDatasetCommonSize(EntityToPass, ArgEntityList, FromDate, ToDate, ComparisonFromDate, ComparisonToDate, ArgFrmPrg, blnHideAccountNumber, intLevel, blnHideZeros, blnIncludeConsolidated, blnIncludeTax)
            End If

            Dim StrReportHeader As String = "Profit and Loss Statement"
            Dim StrSubReportHeader As String = ""
            ' If the caller has not set CurrentEntity to ArgEntity, the header names a different
            ' entity from the data.
            Dim strDescription As String = CurrentEntity.Name
            Dim strConsolidatedReportHeader As String = String.Empty
            If blnIncludeConsolidated Then
                strConsolidatedReportHeader = "Consolidated"
            End If
            Dim strConsolidatedCurrentHeader As String = ""
            Dim strConsolidatedCurrency As String = ""
            Dim strConsolidatedPastCurrency As String = ""
            Dim strConsolidatedPastHeader As String = ""
            Dim strEntityPastHeader As String = ""
            Dim strEntityCurrentHeader As String = ""
            Dim strEntityCurrency As String = EntityToPass.CultureInfo.NumberFormat.CurrencySymbol
            Dim strEntityPastCurrency As String = ""


            If FromDate <> CDate(Nothing) AndAlso ToDate <> CDate(Nothing) Then
                If blnIncludeConsolidated = True Then
                    strConsolidatedCurrentHeader = FromDate.ToString("d", CurrentEntity.CultureInfo) & ControlChars.NewLine & " to " & ControlChars.NewLine & ToDate.ToString("d", CurrentEntity.CultureInfo)
                End If
                strEntityCurrentHeader = FromDate.ToString("d", CurrentEntity.CultureInfo) & ControlChars.NewLine & " to " & ControlChars.NewLine & ToDate.ToString("d", CurrentEntity.CultureInfo)
            Else
                strConsolidatedCurrentHeader = ""
                strEntityCurrentHeader = ""
            End If
            If blnIncludeConsolidated Then
                strConsolidatedCurrency = EntityToPass.CultureInfo.NumberFormat.CurrencySymbol

                If ComparisonFromDate <> CDate(Nothing) AndAlso ComparisonToDate <> CDate(Nothing) Then
                    strConsolidatedPastCurrency = EntityToPass.CultureInfo.NumberFormat.CurrencySymbol
                End If
            End If

            If ComparisonFromDate <> CDate(Nothing) AndAlso ComparisonToDate <> CDate(Nothing) Then
                strEntityPastCurrency = EntityToPass.CultureInfo.NumberFormat.CurrencySymbol
                If blnIncludeConsolidated Then
                    strConsolidatedPastHeader = ComparisonFromDate.ToString("d", CurrentEntity.CultureInfo) & ControlChars.NewLine & " to " & ControlChars.NewLine & ComparisonToDate.ToString("d", CurrentEntity.CultureInfo)
                End If
                strEntityPastHeader = ComparisonFromDate.ToString("d", CurrentEntity.CultureInfo) & ControlChars.NewLine & " to " & ControlChars.NewLine & ComparisonToDate.ToString("d", CurrentEntity.CultureInfo)
            Else
                strConsolidatedPastHeader = ""
                strEntityPastHeader = ""
            End If

            ' Replaces the symbol set at declaration, with "%" for common size, as in
            ' ExecuteThreadedReport.
            If chkCommonSize.Checked = False Then
                strEntityCurrency = EntityToPass.CultureInfo.NumberFormat.CurrencySymbol
            Else
                strEntityCurrency = "%"
            End If


            ' Each value is added as a ParameterField holding one discrete value, because there is
            ' no report object to set parameters on here; the caller applies the collection to the
            ' report it builds.
            Dim ArrParaField As New ParameterFields
            Dim ParaField As ParameterField
            Dim fldValue As ParameterDiscreteValue

            ParaField = New ParameterField
            ParaField.ParameterFieldName = "Header"
            fldValue = New ParameterDiscreteValue
            fldValue.Value = StrReportHeader
            ParaField.CurrentValues.Add(fldValue)
            ArrParaField.Add(ParaField)

            ParaField = New ParameterField
            ParaField.ParameterFieldName = "SubHeader"
            fldValue = New ParameterDiscreteValue
            fldValue.Value = StrSubReportHeader
            ParaField.CurrentValues.Add(fldValue)
            ArrParaField.Add(ParaField)

            ParaField = New ParameterField
            ParaField.ParameterFieldName = "ConsolidatedHeader"
            fldValue = New ParameterDiscreteValue
            fldValue.Value = strConsolidatedReportHeader
            ParaField.CurrentValues.Add(fldValue)
            ArrParaField.Add(ParaField)

            ParaField = New ParameterField
            ParaField.ParameterFieldName = "ConsolidatedPastHeader"
            fldValue = New ParameterDiscreteValue
            fldValue.Value = strConsolidatedPastHeader
            ParaField.CurrentValues.Add(fldValue)
            ArrParaField.Add(ParaField)

            ParaField = New ParameterField
            ParaField.ParameterFieldName = "ConsolidatedCurrentHeader"
            fldValue = New ParameterDiscreteValue
            fldValue.Value = strConsolidatedCurrentHeader
            ParaField.CurrentValues.Add(fldValue)
            ArrParaField.Add(ParaField)

            ParaField = New ParameterField
            ParaField.ParameterFieldName = "EntityCurrency"
            fldValue = New ParameterDiscreteValue
            fldValue.Value = strEntityCurrency
            ParaField.CurrentValues.Add(fldValue)
            ArrParaField.Add(ParaField)

            ParaField = New ParameterField
            ParaField.ParameterFieldName = "EntityPastCurrency"
            fldValue = New ParameterDiscreteValue
            fldValue.Value = strEntityPastCurrency
            ParaField.CurrentValues.Add(fldValue)
            ArrParaField.Add(ParaField)

            ParaField = New ParameterField
            ParaField.ParameterFieldName = "ConsolidatedCurrency"
            fldValue = New ParameterDiscreteValue
            fldValue.Value = strConsolidatedCurrency
            ParaField.CurrentValues.Add(fldValue)
            ArrParaField.Add(ParaField)

            ParaField = New ParameterField
            ParaField.ParameterFieldName = "ConsolidatedPastCurrency"
            fldValue = New ParameterDiscreteValue
            fldValue.Value = strConsolidatedPastCurrency
            ParaField.CurrentValues.Add(fldValue)
            ArrParaField.Add(ParaField)

            ParaField = New ParameterField
            ParaField.ParameterFieldName = "EntityHeader"
            fldValue = New ParameterDiscreteValue
            fldValue.Value = strDescription
            ParaField.CurrentValues.Add(fldValue)
            ArrParaField.Add(ParaField)

            ParaField = New ParameterField
            ParaField.ParameterFieldName = "EntityPastHeader"
            fldValue = New ParameterDiscreteValue
            fldValue.Value = strEntityPastHeader
            ParaField.CurrentValues.Add(fldValue)
            ArrParaField.Add(ParaField)

            ParaField = New ParameterField
            ParaField.ParameterFieldName = "EntityCurrentHeader"
            fldValue = New ParameterDiscreteValue
            fldValue.Value = strEntityCurrentHeader
            ParaField.CurrentValues.Add(fldValue)
            ArrParaField.Add(ParaField)

            ParaField = New ParameterField
            ParaField.ParameterFieldName = "BlnSubReport"
            fldValue = New ParameterDiscreteValue
            ' True marks this report as embedded in a batch report.
            fldValue.Value = True
            ParaField.CurrentValues.Add(fldValue)
            ArrParaField.Add(ParaField)


            ParaField = New ParameterField
            ParaField.ParameterFieldName = "BlnNotesIncluded"
            fldValue = New ParameterDiscreteValue
            ' The notes subreport is never populated on this path, so notes are always reported as
            ' excluded.
            fldValue.Value = False
            ParaField.CurrentValues.Add(fldValue)
            ArrParaField.Add(ParaField)

            Return New SubReportDataSetFields(ProfitAndLossDs, ArrParaField)
        Catch ex As Exception
            ' The caller must be prepared for Nothing, since every exception, including a bad
            ' option cast, ends here.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Supplies the same fourteen parameter names with empty strings, BlnSubReport True and
    ''' BlnNotesIncluded False, so a report section can be given values when no data is produced.
    ''' </summary>
    Public Function GetEmptyReportParaFields() As CrystalDecisions.Shared.ParameterFields Implements ValidateAndReturnDataSet.GetEmptyReportParaFields

        Dim ArrParaField As New ParameterFields
        Dim ParaField As ParameterField
        Dim fldValue As ParameterDiscreteValue

        ParaField = New ParameterField
        ParaField.ParameterFieldName = "Header"
        fldValue = New ParameterDiscreteValue
        fldValue.Value = ""
        ParaField.CurrentValues.Add(fldValue)
        ArrParaField.Add(ParaField)

        ParaField = New ParameterField
        ParaField.ParameterFieldName = "SubHeader"
        fldValue = New ParameterDiscreteValue
        fldValue.Value = ""
        ParaField.CurrentValues.Add(fldValue)
        ArrParaField.Add(ParaField)

        ParaField = New ParameterField
        ParaField.ParameterFieldName = "ConsolidatedHeader"
        fldValue = New ParameterDiscreteValue
        fldValue.Value = ""
        ParaField.CurrentValues.Add(fldValue)
        ArrParaField.Add(ParaField)

        ParaField = New ParameterField
        ParaField.ParameterFieldName = "ConsolidatedPastHeader"
        fldValue = New ParameterDiscreteValue
        fldValue.Value = ""
        ParaField.CurrentValues.Add(fldValue)
        ArrParaField.Add(ParaField)

        ParaField = New ParameterField
        ParaField.ParameterFieldName = "ConsolidatedCurrentHeader"
        fldValue = New ParameterDiscreteValue
        fldValue.Value = ""
        ParaField.CurrentValues.Add(fldValue)
        ArrParaField.Add(ParaField)

        ParaField = New ParameterField
        ParaField.ParameterFieldName = "EntityCurrency"
        fldValue = New ParameterDiscreteValue
        fldValue.Value = ""
        ParaField.CurrentValues.Add(fldValue)
        ArrParaField.Add(ParaField)

        ParaField = New ParameterField
        ParaField.ParameterFieldName = "EntityPastCurrency"
        fldValue = New ParameterDiscreteValue
        fldValue.Value = ""
        ParaField.CurrentValues.Add(fldValue)
        ArrParaField.Add(ParaField)

        ParaField = New ParameterField
        ParaField.ParameterFieldName = "ConsolidatedCurrency"
        fldValue = New ParameterDiscreteValue
        fldValue.Value = ""
        ParaField.CurrentValues.Add(fldValue)
        ArrParaField.Add(ParaField)

        ParaField = New ParameterField
        ParaField.ParameterFieldName = "ConsolidatedPastCurrency"
        fldValue = New ParameterDiscreteValue
        fldValue.Value = ""
        ParaField.CurrentValues.Add(fldValue)
        ArrParaField.Add(ParaField)

        ParaField = New ParameterField
        ParaField.ParameterFieldName = "EntityHeader"
        fldValue = New ParameterDiscreteValue
        fldValue.Value = ""
        ParaField.CurrentValues.Add(fldValue)
        ArrParaField.Add(ParaField)

        ParaField = New ParameterField
        ParaField.ParameterFieldName = "EntityPastHeader"
        fldValue = New ParameterDiscreteValue
        fldValue.Value = ""
        ParaField.CurrentValues.Add(fldValue)
        ArrParaField.Add(ParaField)

        ParaField = New ParameterField
        ParaField.ParameterFieldName = "EntityCurrentHeader"
        fldValue = New ParameterDiscreteValue
        fldValue.Value = ""
        ParaField.CurrentValues.Add(fldValue)
        ArrParaField.Add(ParaField)

        ParaField = New ParameterField
        ParaField.ParameterFieldName = "BlnSubReport"
        fldValue = New ParameterDiscreteValue
        fldValue.Value = True
        ParaField.CurrentValues.Add(fldValue)
        ArrParaField.Add(ParaField)


        ParaField = New ParameterField
        ParaField.ParameterFieldName = "BlnNotesIncluded"
        fldValue = New ParameterDiscreteValue
        fldValue.Value = False
        ParaField.CurrentValues.Add(fldValue)
        ArrParaField.Add(ParaField)

        Return ArrParaField
    End Function

    ''' <summary>
    ''' Captures the tool form's included list, then runs the interactive build. GenerateReport
    ''' reads the list again from the form itself.
    ''' </summary>
    Private Sub btnGenerateProfitAndLossReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerateProfitAndLossReport.Click
        Me.ArrIncluded = FrmToolReport.Included
        GenerateReport()
    End Sub
End Class
