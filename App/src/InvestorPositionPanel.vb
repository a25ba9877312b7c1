''' <summary>
''' Hosts the investor position report options (start and end dates, market value change,
''' transaction numbers) on a report tool form, and runs the report either interactively or as part
''' of a batch. Interactively, btnGenerate_Click takes the selected entities from the hosting
''' FrmReportTool. GenerateReport then runs ExecuteThreadedreport on a background thread once per
''' entity, pumping messages until each thread finishes, and the worker hands its report and
''' parameter fields to ReportDelegateComplete, which opens a viewer on the UI thread. Options reach
''' the worker through the shared ObjReportOptions array, and the entity reaches it through
''' GlobalValues.CurrentEntity, which is swapped for each entity and restored at the end.
''' ReportCrashed, set by the worker on cancel or error, makes the remaining entities be skipped.
''' For batches, the ValidateAndReturnDataSet members expose validation, options and
''' GetReportObject, which builds the same data synchronously, flagged as a subreport.
''' </summary>
Public Class InvestorPositionPanel
    Inherits System.Windows.Forms.UserControl
    Implements ValidateAndReturnDataSet

#Region "Class Delegates"

    ''' <summary>
    ''' Takes the report and its parameter fields as one Object array, so ReportDelegateComplete can
    ''' re-invoke itself through Control.Invoke with the same signature.
    ''' </summary>
    Private Delegate Sub ReportCompleteHandler(ByVal obj() As Object)
    ''' <summary>
    ''' Signature shared by SetWaitCursor and SetDefaultCursor, so each can re-invoke itself on the
    ''' UI thread.
    ''' </summary>
    Private Delegate Sub SetCursor()
    Private Event ReportShow(ByVal Sender As Object, ByVal e As ProcessReportEventArgs)
    ''' <summary>
    ''' Created anew by each GenerateReport run and declared WithEvents so its Aborted event reaches
    ''' ReportAborted; the worker also writes progress text to it and completes it on failure.
    ''' </summary>
    Private WithEvents FrmPrg As FrmReportProgress
    ''' <summary>
    ''' The hosting report tool form, looked up in the Load handler; it supplies the Included entity
    ''' list and raises the single and multiple entity events handled below.
    ''' </summary>
    Private WithEvents FrmToolReport As FrmReportTool


#End Region

#Region "Global Class Variables "

    ''' <summary>
    ''' Worker for the entity currently being reported; GenerateReport replaces it for each entity,
    ''' and btnGenerate_Click and ReportAborted test IsAlive on it.
    ''' </summary>
    Private ObjReportTh As Threading.Thread
    ''' <summary>
    ''' Shared between the UI thread and the worker: GetDataObject writes it before each thread
    ''' start and ExecuteThreadedreport reads it.
    ''' </summary>
    Private ObjReportOptions() As Object
    ''' <summary>
    ''' Entity definitions chosen on the hosting form, copied on each Generate click; GenerateReport
    ''' reads its Count, so it has to be set before that method runs.
    ''' </summary>
    Private ArrIncluded As ArrayList
    ''' <summary>
    ''' Holds the most recently opened viewer; each completed report replaces it with a new form.
    ''' </summary>
    Private FrmViewer As FrmReportView
    ''' <summary>
    ''' Used in validation messages and returned to batch reporting through GetReportName; starts as
    ''' SubReportNames.MemberPositionPanel.
    ''' </summary>
    Private StrReportName As String = SubReportNames.MemberPositionPanel
    ''' <summary>
    ''' Set True by the worker on cancel or error; GenerateReport resets it at the start of a run
    ''' and skips the remaining entities once it is True.
    ''' </summary>
    Private BlnReportCrashed As Boolean

#End Region

#Region "  Constructors/Destructors/Etc "

    Public Sub New()
        '**************************************************
        'Arguments:   None
        'Returns:     Nothing
        'Description: Constructor New()
        '**************************************************
        ' This call is required by the designer.
        InitializeComponent()
        ' Add initialization code after InitializeComponent call.
    End Sub


#End Region

#Region "  Variable Properties "

    ''' <summary>
    ''' Crosses threads: the worker's handlers write it and the loop in GenerateReport reads it
    ''' before each entity.
    ''' </summary>
    Public Property ReportCrashed() As Boolean
        '*************************************************************************************************************
        'Description: ReportCrashed Property
        'Modified   : 20/02/07
        '*************************************************************************************************************
        Get
            '-------------------------------------------------------------------------------------
            Return BlnReportCrashed
        End Get
        Set(ByVal Value As Boolean)
            '-------------------------------------------------------------------------------------
            BlnReportCrashed = Value
        End Set
    End Property
    ''' <summary>
    ''' Changing this changes both the text of validation messages and the name handed to batch
    ''' reporting.
    ''' </summary>
    Public Property ReportName() As String
        '*************************************************************************************************************
        'Description: ReportName Property
        'Modified   : 04/04/07
        '*************************************************************************************************************
        Get
            '-------------------------------------------------------------------------------------
            Return StrReportName
        End Get
        Set(ByVal Value As String)
            '-------------------------------------------------------------------------------------
            StrReportName = Value

        End Set
    End Property

#End Region

#Region "Class Methods"

    ''' <summary>
    ''' Receives {report, parameter fields} in that order from ExecuteThreadedreport; obj(0) must be
    ''' the report class and obj(1) the ParameterFields, or the casts below fail.
    ''' </summary>
    Private Sub ReportDelegateComplete(ByVal obj() As Object)
        '*************************************************************************************************************
        'Date   :   24.11.2005
        'Details:   A delegate Function is used to invoke the Report Viewer on the Main UI thread and to return the
        '           data set. Invoking this in this manner will mean the report will be visualized on the applications
        '           main UI thread
        '           11-11-2006  Now check to see if UI thread needs to be invoked
        'Modified:  18/02/07
        '*************************************************************************************************************
        ' This runs on the worker thread when called from ExecuteThreadedreport. Invoke is
        ' synchronous, so the worker stays alive until the viewer has been shown.
        If Me.InvokeRequired Then
            Dim d As New ReportCompleteHandler(AddressOf ReportDelegateComplete)
            ' The array is wrapped in a new one-element array because Invoke spreads its argument
            ' array across the delegate's parameters; passing obj directly would supply two
            ' arguments to a one-parameter delegate.
            Me.Invoke(d, New Object() {obj})
        Else
            ' A new viewer form is opened on every call, so reporting on three entities leaves
            ' three viewer windows open.
            FrmViewer = New FrmReportView
            FrmViewer.crvViewer.ParameterFieldInfo = CType(obj(1), CrystalDecisions.Shared.ParameterFields)
            FrmViewer.crvViewer.ReportSource = CType(obj(0), CrystalDecisions.CrystalReports.Engine.ReportClass)
            FrmViewer.Show()
        End If
    End Sub
    Private Sub SetMultipleEntityEvent() Handles FrmToolReport.MultipleEntity
        '************************************************************************************************************
        'Modified   :   21/11/2006  
        'Description:   Sets the multiple entity radio button
        '************************************************************************************************************
    End Sub

    ''' <summary>
    ''' Clears the info label when the hosting form switches to a single entity.
    ''' </summary>
    Private Sub SetSingleEntityEvent() Handles FrmToolReport.SingleEntity
        '************************************************************************************************************
        'Modified   :   21/11/2006
        'Description:   Sets the single entity radio button
        '************************************************************************************************************
        LblInfo.Text = ""
    End Sub

#End Region

#Region " Report Methods "
    ''' <summary>
    ''' Wraps the report and fields in ProcessReportEventArgs and raises ReportShow; the threaded
    ''' path hands its results to ReportDelegateComplete instead.
    ''' </summary>
    Private Sub ReportComplete(ByVal RptReport As CrystalDecisions.CrystalReports.Engine.ReportClass, ByVal Fields As CrystalDecisions.Shared.ParameterFields)
        '************************************************************************************************************
        'Description:   Presents the report design and report view pane once the report has been generated
        'Modified   :   08/01/07
        '************************************************************************************************************
        Dim args As New ProcessReportEventArgs(RptReport, Fields)
        RaiseEvent ReportShow(Me, args)
    End Sub

    ''' <summary>
    ''' Runs when the progress form raises Aborted. Aborting the worker throws ThreadAbortException
    ''' inside ExecuteThreadedreport, whose handler sets ReportCrashed, so GenerateReport does no
    ''' further entities.
    ''' </summary>
    Private Sub ReportAborted() Handles FrmPrg.Aborted
        '************************************************************************************************************
        'Description:   Sets the default cursor and aborts the thread if the user chooses to cancel the report
        '************************************************************************************************************
        SetDefaultCursor()

        ' Skips the abort when the worker has already finished or no worker has been created yet.
        If ObjReportTh IsNot Nothing AndAlso ObjReportTh.IsAlive Then
            ObjReportTh.Abort()

        End If
    End Sub


    ''' <summary>
    ''' Callable from either thread; on the worker it re-enters itself through Invoke, so the cursor
    ''' is changed only on the UI thread.
    ''' </summary>
    Private Sub SetWaitCursor()
        '**************************************************************************************************************
        'Description:   Sets the WaitCursor
        '*************************************************************************************************************
        'Updated to the new UI thread invoking standard
        If Me.InvokeRequired Then
            Dim d As New SetCursor(AddressOf SetWaitCursor)
            Me.Invoke(d)
        Else
            Me.Cursor = Cursors.WaitCursor
        End If
    End Sub
    ''' <summary>
    ''' Called from the worker's error handlers as well as from the UI thread, hence the same
    ''' InvokeRequired re-entry as SetWaitCursor.
    ''' </summary>
    Private Sub SetDefaultCursor()
        '**************************************************************************************************************
        'Description:   Sets the Default Cursor
        '*************************************************************************************************************
        'Updated to the new UI thread invoking standard
        If Me.InvokeRequired Then
            Dim d As New SetCursor(AddressOf SetDefaultCursor)
            Me.Invoke(d)
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Seeds both date pickers from the current entity's period when the panel loads;
    ''' SetDefaultOptions can overwrite them later.
    ''' </summary>
    Private Sub LoadDefaults()

        dteStart.DateValue = GlobalValues.CurrentEntity.StartOfPeriod
        dteEnd.DateValue = GlobalValues.CurrentEntity.EndOfPeriod

    End Sub

    ''' <summary>
    ''' Reports on each entity in ArrIncluded one background thread at a time, keeping the caller in
    ''' a message loop until all are done. btnGenerate_Click fills ArrIncluded before calling this.
    ''' </summary>
    Public Sub GenerateReport()
        '30/12/05

        Dim ObjCurrentEntity As Entity
        ' Leaves before the cursor or progress form is touched if the dates fail validation.
        If Not ValidateUserInterface() Then
            Exit Sub
        End If

        ' Set directly, without Invoke, because GenerateReport runs on the UI thread.
        Me.Cursor = Cursors.WaitCursor
        ' Cleared so that a failure in an earlier run does not cause every entity of this run to
        ' be skipped.
        ReportCrashed = False
        If ArrIncluded.Count >= 1 Then

            ' Saved so the entity swapped in on each pass can be put back once the loop ends.
            ObjCurrentEntity = GlobalValues.CurrentEntity
            FrmPrg = New FrmReportProgress("Generating Investor Position Report.")
            FrmPrg.HideCancel()
            FrmPrg.Show()
            FrmPrg.UpdateSetProgress("Starting...")

            ' After ReportCrashed turns True, later passes do nothing, but the loop still ends
            ' normally, so the progress form is completed and the original entity restored.
            For Each TempEntityDef As EntityDefinition In ArrIncluded
                If Not ReportCrashed Then
                    ' Cancel is hidden while the next entity loads and shown again once its worker
                    ' has been started.
                    FrmPrg.HideCancel() ' Fix for Multi-threading
                    Dim TempEntity As Entity = DataController.LoadEntity(TempEntityDef, False)
                    FrmPrg.UpdateSetProgress("Investor Position Report For: " & TempEntity.Name)
                    ' The worker formats the period text with GlobalValues.CurrentEntity's
                    ' culture, so the entity being reported is made current before its thread
                    ' starts.
                    GlobalValues.CurrentEntity = TempEntity
                    ObjReportTh = New Threading.Thread(AddressOf ExecuteThreadedreport)
                    ' ObjReportOptions must be filled before Start, because the worker reads its date
                    ' range and options from this field and not from its argument.
                    ObjReportOptions = GetDataObject()
                    ObjReportTh.IsBackground = True
                    ' The entity travels as the thread argument, while the dates and flags come
                    ' from ObjReportOptions.
                    ObjReportTh.Start(TempEntity)
                    FrmPrg.ShowCancel()
                    ' The UI thread must keep pumping messages here. The worker's
                    ' ReportDelegateComplete and cursor calls use the synchronous Invoke, which
                    ' waits for the UI message loop, and the progress form's cancel click arrives
                    ' the same way. Without DoEvents the worker would wait on this thread forever
                    ' and IsAlive would stay True.
                    While ObjReportTh.IsAlive
                        Application.DoEvents()
                    End While
                End If
            Next
            SetDefaultCursor()
            FrmPrg.UpdateSetComplete()
            GlobalValues.CurrentEntity = ObjCurrentEntity ' Put back to original CurrentEntity
        Else
            SetDefaultCursor()
            ' Reached when the hosting form lists no entities; only the cursor is reset, since no
            ' progress form was created.
            MessageBox.Show("No entity has been selected to report on." & vbNewLine & "Please select an entity and try again.", "Entity Not Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread for one entity. It builds the data set, binds it to a new
    ''' InvestorPositionReport, builds five named parameters and passes both to
    ''' ReportDelegateComplete. Every failure path sets ReportCrashed, completes the progress form
    ''' and resets the cursor.
    ''' </summary>
    Private Sub ExecuteThreadedreport(ByVal ArgObject As Object)
        '*******************************************************************************
        'Name:          ExecuteThreadedreport
        'Prameters:     ArgObject - Object (Entity) - To be retrieved and processed.
        'Date:          16/12/05
        'Description:   Threaded procedure for running the report when requested.
        'Amended:       14/01/06 - Included Error Trapping.
        '*******************************************************************************
        Try

            Dim DateRange As DataSet = Nothing
            ' ObjReportOptions's layout is set by GetDataObject: 0 start date, 1 end date, 2 change in
            ' market value, 3 show transaction numbers.
            Dim StartDate As Date = CDate(ObjReportOptions(0))
            Dim EndDate As Date = CDate(ObjReportOptions(1))
            Dim ShowChange As Boolean = CBool(ObjReportOptions(2))
            Dim ShowIDs As Boolean = CBool(ObjReportOptions(3))
            ' ArgObject is the Entity that GenerateReport passed to Thread.Start.
            Dim TempEntity As Entity = CType(ArgObject, Entity)
            Dim InvestorPosition As New InvestorPositionInfo
            ' ShowChange and ShowIDs come from the market value and transaction number check
            ' boxes, read through GetDataObject.
            DateRange = InvestorPosition.CreateDataSet(StartDate, EndDate, TempEntity, FrmPrg, ShowChange, ShowIDs)

            Dim strReportName, strPeriod, strTotal, strGrandTotal As String
            strReportName = "Investor Position"
            strPeriod = ""
            strTotal = "Total"
            strGrandTotal = "Total investor position"
            ' "d" is the short date pattern of the current entity's culture, so the same dates
            ' read day first under en-GB and month first under en-US in the subheader.
            strPeriod = "Investor position from " & StartDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & " to " & EndDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo)

            Dim MemberPositionReport As New InvestorPositionReport
            ' The data set is bound to the report here on the worker; only the viewer is created
            ' on the UI thread.
            MemberPositionReport.SetDataSource(DateRange)


            Dim Fields As New CrystalDecisions.Shared.ParameterFields
            Dim Field As CrystalDecisions.Shared.ParameterField

            'Set strHeader
            Field = New CrystalDecisions.Shared.ParameterField
            ' Each ParameterFieldName has to match a parameter defined in the report, and each
            ' field carries one discrete value. The same five names are built in GetReportObject
            ' and GetEmptyReportParaFields.
            Field.ParameterFieldName = "Header"
            Dim val As New CrystalDecisions.Shared.ParameterDiscreteValue
            val.Value = strReportName
            Field.CurrentValues.Add(val)
            Fields.Add(Field)

            'Set strSubHeader
            Field = New CrystalDecisions.Shared.ParameterField
            Field.ParameterFieldName = "SubHeader"
            val = New CrystalDecisions.Shared.ParameterDiscreteValue
            val.Value = strPeriod
            Field.CurrentValues.Add(val)
            Fields.Add(Field)

            'Set strTotal
            Field = New CrystalDecisions.Shared.ParameterField
            Field.ParameterFieldName = "Total"
            val = New CrystalDecisions.Shared.ParameterDiscreteValue
            val.Value = strTotal
            Field.CurrentValues.Add(val)
            Fields.Add(Field)

            'Set strGrandTotal
            Field = New CrystalDecisions.Shared.ParameterField
            Field.ParameterFieldName = "TotalMemberPosition"
            val = New CrystalDecisions.Shared.ParameterDiscreteValue
            val.Value = strGrandTotal
            Field.CurrentValues.Add(val)
            Fields.Add(Field)


            'Set If Is SubReport
            Field = New CrystalDecisions.Shared.ParameterField
            Field.ParameterFieldName = "BlnSubReport"
            val = New CrystalDecisions.Shared.ParameterDiscreteValue
            ' False marks the standalone report; GetReportObject passes True when the same report
            ' is used as a batch subreport.
            val.Value = False
            Field.CurrentValues.Add(val)
            Fields.Add(Field)

            FrmPrg.UpdateSetProgress("Finishing...")
            ' Hands the results over in the {report, fields} order that ReportDelegateComplete
            ' casts; the worker stays in this call until the viewer has been shown.
            ReportDelegateComplete(New Object() {MemberPositionReport, Fields})

        Catch ex As Threading.ThreadAbortException
            ' Cancel path from ReportAborted: no error is displayed, but ReportCrashed stops the
            ' remaining entities.
            ReportCrashed = True
            FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
        Catch ex As System.InvalidOperationException
            ' An InvalidOperationException gets the same handling as the general case: flag it,
            ' complete the progress form, reset the cursor, then display the exception text and
            ' stack.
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

#End Region

#Region "  UserControl Methods "

    ''' <summary>
    ''' ArrIncluded is refreshed from the hosting form on every click, so a changed selection is
    ''' picked up by the next run.
    ''' </summary>
    Public Sub btnGenerate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGenerate.Click
        ' GenerateReport's DoEvents loop lets this handler run again while a worker is alive; this
        ' early exit keeps a second run from starting on top of the first.
        If ObjReportTh IsNot Nothing AndAlso ObjReportTh.IsAlive Then Exit Sub
        '*************************************************************************************************************
        'Description:    Generates the Report
        'Parameters: 
        '               
        'Modified:       20/02/07
        '*************************************************************************************************************

        ' Set Frm Tool Report Data which relates to user selection with regards to the included and Excluded Levels 
        ArrIncluded = FrmToolReport.Included

        GenerateReport()
    End Sub


    ''' <summary>
    ''' The hosting form is looked up here rather than in the constructor, because FindForm can only
    ''' find a form once the control has been placed on one.
    ''' </summary>
    Private Sub InvestorPositionPanel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '****************************************************************
        'Modified:  14/09/06
        '****************************************************************

        Utilities.CascadeHelp(Me, "InvestorPosition.htm")  'Cascaded helpfile
        LoadDefaults()
        ' The panel expects to sit on a FrmReportTool; that form supplies Included and the entity
        ' events handled above.
        FrmToolReport = CType(Me.FindForm(), FrmReportTool)
    End Sub
    ''' <summary>
    ''' An argument equal to Nothing, the default Date value, leaves the matching picker unchanged,
    ''' so callers can pass only one of the two dates.
    ''' </summary>
    Public Sub SetDefaultOptions(ByVal ArgDateFrom As Date, ByVal ArgDateTo As Date, ByVal ArgDateAsAt As Date, Optional ByVal ArgBlnHideAccountNumber As String = "", Optional ByVal ArgBlnIncludeCash As String = "", Optional ByVal ArgBlnIncludeNotes As String = "") Implements ValidateAndReturnDataSet.SetDefaultOptions
        '**********************************************************************************************************
        'Created:       '06/7/07
        '**********************************************************************************************************
        If ArgDateFrom <> Nothing Then
            dteStart.DateValue = ArgDateFrom
        End If
        If ArgDateTo <> Nothing Then
            dteEnd.DateValue = ArgDateTo
        End If
    End Sub


    ''' <summary>
    ''' Batch reporting includes this report only while chkMemberPosition is ticked.
    ''' </summary>
    Public Function CheckReportToInclude() As Boolean Implements ValidateAndReturnDataSet.CheckReportToInclude
        '***********************************************************************************************************
        'Created    :   06/07/07 - Used to see if members are to be included in the include report.
        '***********************************************************************************************************

        Return chkMemberPosition.Checked
    End Function

    Public Sub SetIncludeInBatchReport(ByVal ArgBlnInclude As Boolean) Implements ValidateAndReturnDataSet.SetIncludeInBatchReport
        '***********************************************************************************************************
        'Modified : 24/07/07
        'Purpose  : SetInclude - Used for setting the tick in Report Tool Frm.
        '***********************************************************************************************************
        chkMemberPosition.Checked = ArgBlnInclude
    End Sub

    Public Function GetReportName() As String Implements ValidateAndReturnDataSet.GetReportName
        '***********************************************************************************************************
        'Modified : 24/07/07
        'Purpose  : GetReportName - To get the report name for Batch Report.
        '***********************************************************************************************************
        Return ReportName
    End Function

    ''' <summary>
    ''' Checks that both dates are set and in order, and on the first failure shows a message and
    ''' focuses the offending picker. Only an end date earlier than the start date is rejected, so a
    ''' start and end on the same day pass, while an end one day before the start fails on the third
    ''' check.
    ''' </summary>
    Public Function ValidateUserInterface() As Boolean Implements ValidateAndReturnDataSet.ValidateUserInterface
        '*************************************************************************************************************
        'Description:    ValidateUserInterface
        'Modified       16/11/07 - code style changes and Validation
        '*************************************************************************************************************
        If dteStart.DateValue = Nothing Then
            MessageBox.Show("Please enter a valid date to report on for: " & ReportName, "Error: Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dteStart.Focus()
            Return False
        End If

        If dteEnd.DateValue = Nothing Then
            MessageBox.Show("Please enter a valid date to report on for: " & ReportName, "Error: Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dteEnd.Focus()
            Return False
        End If

        If dteEnd.DateValue < dteStart.DateValue Then
            MessageBox.Show("Report end date can not be less than start date." & vbNewLine & "Please enter a valid date to report on for: " & ReportName, "Error: Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dteEnd.Focus()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Returns {start, end, market value change, show transaction numbers} and stores the same
    ''' array in ObjReportOptions. ExecuteThreadedreport and GetReportObject read indexes 0 to 3 in
    ''' exactly this order, so the positions must stay in step.
    ''' </summary>
    Public Function GetDataObject() As Object() Implements ValidateAndReturnDataSet.GetDataObject
        '*************************************************************************************************************
        'Description:    Collects the Data From the Screen and puts it into ObjReportOptions
        'Parameters:
        'Modified       16/11/07 - code style changes and Validation
        '*************************************************************************************************************
        ObjReportOptions = New Object() {dteStart.DateValue, dteEnd.DateValue, ChkMarketValue.Checked, ChkShowTransactionIDs.Checked}
        Return ObjReportOptions
    End Function
    ''' <summary>
    ''' Batch counterpart of ExecuteThreadedreport. It runs synchronously on the caller's thread,
    ''' reads its options from ArgObject rather than the shared field, and returns the data set and
    ''' parameters instead of opening a viewer. Returns Nothing if the data set cannot be built or
    ''' any later step throws.
    ''' </summary>
    Public Function GetReportObject(ByVal ArgEntity As Entity, ByVal ArgObject() As Object, ByRef ArgFrmPrg As FrmReportProgress, ByVal ArrEntity As ArrayList) As SubReportDataSetFields Implements ValidateAndReturnDataSet.GetReportObject
        '*************************************************************************************************************
        'Description:    Loads the DataSet and Fields
        '               
        'Parameters:    ArgEntity................Entity for which the report is to be generated,
        '               ArgObject................Selected Parameters of the report,
        '               ArgFrmPrg................Reference to the Main FrmReportProgress,
        '               ArrEntity................Collection of Entities which describe 
        '                                        the current entity's underlying structure
        'Purpose:       GetReportObject
        '
        ' Modified:     16/02/07 - Changed parameter to reference for FrmReportProgress
        '               16/11/07 - code style changes and Validation
        '*************************************************************************************************************
        Try

            Dim m_Dstransactions As DataSet = Nothing
            Dim m_StartDate As Date = CDate(ArgObject(0))
            Dim m_EndDate As Date = CDate(ArgObject(1))
            Dim m_ShowChange As Boolean = CBool(ArgObject(2))
            Dim m_ShowIDs As Boolean = CBool(ArgObject(3))

            Dim m_Entity As Entity = ArgEntity

            Dim InvestorPosition As New InvestorPositionInfo
            Try
                ' A failure here is treated as having no data, so the batch receives Nothing for
                ' this report instead of an exception.
                m_Dstransactions = InvestorPosition.CreateDataSet(m_StartDate, m_EndDate, m_Entity, ArgFrmPrg, m_ShowChange, m_ShowIDs)
            Catch ex As Exception
                ' There is a lack of data  
                Return Nothing
            End Try

            ' A missing data set is replaced with an empty one, so the subreport still gets a data
            ' source.
            If m_Dstransactions Is Nothing Then
                m_Dstransactions = New DataSet
            End If

            Dim strReportName, strPeriod, strTotal, strGrandTotal As String
            strReportName = "Investor Position"
            strPeriod = ""
            strTotal = "Total"
            strGrandTotal = "Total investor position"
            ' The period is formatted with GlobalValues.CurrentEntity's culture, not ArgEntity's,
            ' so the caller's current entity decides how the dates appear.
            strPeriod = "Investor position from " & m_StartDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & " to " & m_EndDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo)

            Dim Fields As New CrystalDecisions.Shared.ParameterFields
            Dim Field As CrystalDecisions.Shared.ParameterField

            'Set strHeader
            Field = New CrystalDecisions.Shared.ParameterField
            Field.ParameterFieldName = "Header"
            Dim val As New CrystalDecisions.Shared.ParameterDiscreteValue
            val.Value = strReportName
            Field.CurrentValues.Add(val)
            Fields.Add(Field)

            'Set strSubHeader
            Field = New CrystalDecisions.Shared.ParameterField
            Field.ParameterFieldName = "SubHeader"
            val = New CrystalDecisions.Shared.ParameterDiscreteValue
            val.Value = strPeriod
            Field.CurrentValues.Add(val)
            Fields.Add(Field)

            'Set strTotal
            Field = New CrystalDecisions.Shared.ParameterField
            Field.ParameterFieldName = "Total"
            val = New CrystalDecisions.Shared.ParameterDiscreteValue
            val.Value = strTotal
            Field.CurrentValues.Add(val)
            Fields.Add(Field)

            'Set strGrandTotal
            Field = New CrystalDecisions.Shared.ParameterField
            Field.ParameterFieldName = "TotalMemberPosition"
            val = New CrystalDecisions.Shared.ParameterDiscreteValue
            val.Value = strGrandTotal
            Field.CurrentValues.Add(val)
            Fields.Add(Field)


            'Set If Is SubReport
            Field = New CrystalDecisions.Shared.ParameterField
            Field.ParameterFieldName = "BlnSubReport"
            val = New CrystalDecisions.Shared.ParameterDiscreteValue
            ' True marks this copy as a subreport inside the batch report.
            val.Value = True
            Field.CurrentValues.Add(val)
            Fields.Add(Field)

            ArgFrmPrg.UpdateSetProgress("Finishing...")

            ' Pairs the data set with its parameters for the batch report to attach.
            Return New SubReportDataSetFields(m_Dstransactions, Fields)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds the same five parameter names as the other two builders, with every text value blank
    ''' and BlnSubReport True, so the batch report can satisfy this subreport's parameters when
    ''' there is nothing to show.
    ''' </summary>
    Public Function GetEmptyReportParaFields() As CrystalDecisions.Shared.ParameterFields Implements ValidateAndReturnDataSet.GetEmptyReportParaFields
        '*************************************************************************************************************
        'Description:    Loads empty report Fields
        'Modified       16/11/07 - code style changes and Validation
        '*************************************************************************************************************
        Dim strReportName, strPeriod As String
        strReportName = ""
        strPeriod = ""
        Dim Fields As New CrystalDecisions.Shared.ParameterFields
        Dim Field As CrystalDecisions.Shared.ParameterField
        'Set strHeader
        Field = New CrystalDecisions.Shared.ParameterField
        Field.ParameterFieldName = "Header"
        Dim val As New CrystalDecisions.Shared.ParameterDiscreteValue
        val.Value = strReportName
        Field.CurrentValues.Add(val)
        Fields.Add(Field)

        'Set strSubHeader
        Field = New CrystalDecisions.Shared.ParameterField
        Field.ParameterFieldName = "SubHeader"
        val = New CrystalDecisions.Shared.ParameterDiscreteValue
        val.Value = strPeriod
        Field.CurrentValues.Add(val)
        Fields.Add(Field)

        'Set strTotal
        Field = New CrystalDecisions.Shared.ParameterField
        Field.ParameterFieldName = "Total"
        val = New CrystalDecisions.Shared.ParameterDiscreteValue
        val.Value = ""
        Field.CurrentValues.Add(val)
        Fields.Add(Field)

        'Set strGrandTotal
        Field = New CrystalDecisions.Shared.ParameterField
        Field.ParameterFieldName = "TotalMemberPosition"
        val = New CrystalDecisions.Shared.ParameterDiscreteValue
        val.Value = ""
        Field.CurrentValues.Add(val)
        Fields.Add(Field)

        'Set If Is SubReport
        Field = New CrystalDecisions.Shared.ParameterField
        Field.ParameterFieldName = "BlnSubReport"
        val = New CrystalDecisions.Shared.ParameterDiscreteValue
        val.Value = True
        Field.CurrentValues.Add(val)
        Fields.Add(Field)
        Return Fields
    End Function

#End Region



End Class
