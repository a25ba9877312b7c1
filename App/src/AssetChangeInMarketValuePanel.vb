' Provides the options panel for the change in market value report, used both to run the report on
' its own and, through ValidateAndReturnDataSet, to supply options, a dataset and parameters for
' batch reports. A click runs GenerateReport, which validates the options and then handles each
' included entity in turn. For each one it loads the entity, makes it the current entity, packs
' the options with GetDataObject and starts ExecuteThreadedReport on a background thread, pumping
' UI messages until that thread ends. The worker builds the dataset and Crystal report and passes
' them to ReportDelegateComplete, which moves onto the UI thread to open a viewer. ReportCrashed
' is shared by both threads and skips the remaining entities once a run fails, while the progress
' form's Aborted event aborts the worker.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Threading
Imports CrystalDecisions.Shared


Public Class AssetChangeInMarketValuePanel
    Inherits System.Windows.Forms.UserControl
    Implements ValidateAndReturnDataSet

    ''' <summary>
    ''' Carries a finished report and its parameter fields to whoever handles ReportShow; raised
    ''' only by ReportComplete.
    ''' </summary>
    Private Event ReportShow(ByVal Sender As Object, ByVal e As ProcessReportEventArgs)

    ''' <summary>
    ''' Both delegates let the cursor and completion methods re-call themselves through Me.Invoke
    ''' when reached from the worker thread.
    ''' </summary>
    Private Delegate Sub SetCursor()
    Private Delegate Sub ReportCompleteHandler(ByVal obj() As Object)

    ''' <summary>
    ''' WithEvents so its Aborted event reaches ReportAborted; a new instance is created on every
    ''' GenerateReport run.
    ''' </summary>
    Private WithEvents FrmPrg As FrmReportProgress
    ''' <summary>
    ''' The hosting form, taken from FindForm on Load; it supplies the included entity list and
    ''' raises the single and multiple entity events handled below.
    ''' </summary>
    Private WithEvents FrmToolReport As FrmReportTool
    ''' <summary>
    ''' The worker for the entity being reported; the click handler and ReportAborted test IsAlive
    ''' on it before acting.
    ''' </summary>
    Private ObjReportTh As Thread
    ''' <summary>
    ''' EntityDefinition items copied from FrmToolReport.Included on each click; GenerateReport
    ''' reports on each of them.
    ''' </summary>
    Private ArrIncluded As ArrayList


    Private FrmViewer As FrmReportView

    ''' <summary>
    ''' Four slots in GetDataObject's layout: asset type code, asset class code, start date, end
    ''' date.
    ''' </summary>
    Private ObjReportOptions() As Object
    Private StrReportName As String = SubReportNames.AssetChangeInMarketValuePanel
    ''' <summary>
    ''' Set by the worker when the data is empty or an exception is caught; GenerateReport clears it
    ''' before a run and stops starting entities once it is True.
    ''' </summary>
    Private BlnReportCrashed As Boolean

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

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

#Region "Delegate Function"

    ''' <summary>
    ''' Called on the worker thread, so the first branch re-enters this method on the UI thread via
    ''' Invoke, which blocks the worker until the viewer is shown. obj(0) is the report and obj(1)
    ''' its parameter fields, as packed by ExecuteThreadedReport.
    ''' </summary>
    Private Sub ReportDelegateComplete(ByVal obj() As Object)
        If Me.InvokeRequired Then
            Dim DeleSetComplete As New ReportCompleteHandler(AddressOf ReportDelegateComplete)
            Dim ObjRptReport As Object
            ObjRptReport = obj
            Dim Args(0) As Object
            Args(0) = ObjRptReport
            Me.Invoke(DeleSetComplete, Args)
        Else
            FrmViewer = New FrmReportView
            FrmViewer.crvViewer.ParameterFieldInfo = CType(obj(1), ParameterFields)
            FrmViewer.crvViewer.ReportSource = CType(obj(0), CrystalDecisions.CrystalReports.Engine.ReportClass)
            FrmViewer.Show()
        End If
    End Sub

    Private Sub ReportComplete(ByVal RptReport As CrystalDecisions.CrystalReports.Engine.ReportClass, ByVal Fields As CrystalDecisions.Shared.ParameterFields)
        Dim e As ProcessReportEventArgs = New ProcessReportEventArgs(RptReport, Fields)
        RaiseEvent ReportShow(Me, e)
    End Sub

    ''' <summary>
    ''' Safe to call from either thread: off the UI thread it marshals itself with Invoke, and on it
    ''' sets the cursor directly.
    ''' </summary>
    Private Sub SetWaitCursor()
        If Me.InvokeRequired Then
            Dim DeleWaitCursor As New SetCursor(AddressOf SetWaitCursor)
            Me.Invoke(DeleWaitCursor)
        Else
            Me.Cursor = Cursors.WaitCursor
        End If

    End Sub

    Private Sub SetDefaultCursor()
        If Me.InvokeRequired Then
            Dim DeleDefaultCursor As New SetCursor(AddressOf SetDefaultCursor)
            Me.Invoke(DeleDefaultCursor)
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Rebuilds the asset class list for the chosen asset type, always leaving "-- Select --" at
    ''' index 0, which ValidateUserInterface rejects. Each class entry reads "Number - Name", and
    ''' GetDataObject later takes its first three characters as the class code.
    ''' </summary>
    Private Sub cmbAssetsToInclude_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAssetsToInclude.SelectedIndexChanged

        CmbAssetClassSummary.Items.Clear()
        CmbAssetClassSummary.Items.Add("-- Select --")

        Select Case cmbAssetsToInclude.SelectedItem.ToString
            ' For all assets, the class combo is fixed on the "All Assets" entry at index 1 and
            ' disabled, so every class is listed but none can be picked.
            Case "All Assets"
                CmbAssetClassSummary.Enabled = False
                CmbAssetClassSummary.Items.Add("All Assets")
                Dim objAssetClass As AssetClass
                For Each objAssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
                    CmbAssetClassSummary.Items.Add(objAssetClass.Number & " - " & objAssetClass.Name)
                Next
                CmbAssetClassSummary.SelectedIndex = 1
                CmbAssetClassSummary.Enabled = False

            ' Lists only defined physical classes and starts on the placeholder, so the user has
            ' to pick "All Physical Assets" or a single class before validation passes.
            Case "Physical Assets Only"
                CmbAssetClassSummary.Enabled = True
                CmbAssetClassSummary.Items.Add("All Physical Assets")
                For Each objAssetClass As AssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
                    If objAssetClass.AssetClassType = AssetClassType.Physical And objAssetClass.Undefined = False Then
                        CmbAssetClassSummary.Items.Add(objAssetClass.Number & " - " & objAssetClass.Name)
                    End If
                Next
                CmbAssetClassSummary.SelectedIndex = 0
                CmbAssetClassSummary.Enabled = True

            ' Treats both derivative and standard financial classes as financial; undefined
            ' classes are left out as in the physical case.
            Case "Financial Assets Only"
                CmbAssetClassSummary.Enabled = True
                CmbAssetClassSummary.Items.Add("All Financial Assets")

                For Each objAssetClass As AssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
                    If (objAssetClass.AssetClassType = AssetClassType.DerivativeFinancial Or objAssetClass.AssetClassType = AssetClassType.StandardFinancial) _
                    And objAssetClass.Undefined = False Then
                        CmbAssetClassSummary.Items.Add(objAssetClass.Number & " - " & objAssetClass.Name)
                    End If
                Next
                CmbAssetClassSummary.SelectedIndex = 0
                CmbAssetClassSummary.Enabled = True

            ' Any other item, including the one at index 0 chosen by LoadDefaults, leaves only the
            ' placeholder in the class combo.
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Handles Abort on the progress form. Abort raises ThreadAbortException inside
    ''' ExecuteThreadedReport, whose handler sets ReportCrashed so GenerateReport starts no further
    ''' entities.
    ''' </summary>
    Private Sub ReportAborted() Handles FrmPrg.Aborted

        SetDefaultCursor()

        If ObjReportTh Is Nothing OrElse ObjReportTh.IsAlive = False Then Exit Sub
        ObjReportTh.Abort()
    End Sub

    Private Sub btnChangeInMktValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeInMktValue.Click
        ' GenerateReport pumps messages with DoEvents while the worker runs, so this button can be
        ' clicked again mid-run; this guard stops a second, nested run.
        If ObjReportTh IsNot Nothing AndAlso ObjReportTh.IsAlive Then Exit Sub
        ArrIncluded = FrmToolReport.Included
        GenerateReport()
    End Sub

    Private Sub AssetChangeInMarketValuePanel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "ChangeinMarketValue.htm")

        LoadDefaults()
        ' Assumes the panel is hosted directly in a FrmReportTool; this assignment also wires up
        ' the MultipleEntity and SingleEntity handlers.
        FrmToolReport = CType(Me.FindForm(), FrmReportTool)
    End Sub

    Private Sub LoadDefaults()
        cmbAssetsToInclude.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Only the from and to dates are applied, and each only when it differs from the default Date
    ''' value, so an empty date keeps what the control already shows.
    ''' </summary>
    Public Sub SetDefaultOptions(ByVal ArgDateFrom As Date, ByVal ArgDateTo As Date, ByVal ArgDateAsAt As Date, Optional ByVal ArgBlnHideAccountNumber As String = "", Optional ByVal ArgBlnIncludeCash As String = "", Optional ByVal ArgBlnIncludeNotes As String = "") Implements ValidateAndReturnDataSet.SetDefaultOptions

        If Not (ArgDateFrom = Nothing) Then dclStart.DateValue() = ArgDateFrom
        If Not (ArgDateTo = Nothing) Then dclEnd.DateValue() = ArgDateTo

    End Sub

    Public Function CheckReportToInclude() As Boolean Implements ValidateAndReturnDataSet.CheckReportToInclude
        Return chkChangeInMarketValue.Checked
    End Function

    Public Sub SetIncludeInBatchReport(ByVal ArgBlnInclude As Boolean) Implements ValidateAndReturnDataSet.SetIncludeInBatchReport
        chkChangeInMarketValue.Checked = ArgBlnInclude
    End Sub

    Public Function GetReportName() As String Implements ValidateAndReturnDataSet.GetReportName
        Return ReportName
    End Function

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, which gets the message and the
    ''' focus. Index 0 in either combo is the unselected state. Equal start and end dates pass,
    ''' while an end before the start fails.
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

        If dclStart.DateValue() = Nothing Then
            MessageBox.Show("Please enter a valid date to report on for: " & ReportName, "Error: Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dclStart.Focus()
            Return False
        End If

        If dclEnd.DateValue() = Nothing Then
            MessageBox.Show("Please enter a valid date to report on for: " & ReportName, "Error: Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dclEnd.Focus()
            Return False
        End If

        If dclEnd.DateValue() < dclStart.DateValue() Then
            MessageBox.Show("Report end date can not be less than start date." & vbNewLine & "Please enter a valid date to report on for: " & ReportName, "Error: Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dclEnd.Focus()
            Return False
        End If
        Return True

    End Function

    ''' <summary>
    ''' With more than one entity included, the asset type is forced to index 1 and locked. That
    ''' fires SelectedIndexChanged, which fills the class combo for that item.
    ''' </summary>
    Private Sub SetMultipleEntityEvent() Handles FrmToolReport.MultipleEntity

        cmbAssetsToInclude.SelectedIndex = 1
        cmbAssetsToInclude.Enabled = False
        LblInfo.Text = "Some of the report options has been disabled." & vbCrLf & "To enable these options please include only " & GlobalValues.CurrentEntity.Name & " from the first page."

    End Sub

    ''' <summary>
    ''' LoadDefaults resets the type to index 0, so the user has to choose again before validation
    ''' passes.
    ''' </summary>
    Private Sub SetSingleEntityEvent() Handles FrmToolReport.SingleEntity
        LoadDefaults()
        cmbAssetsToInclude.Enabled = True
        LblInfo.Text = ""

    End Sub

    ''' <summary>
    ''' Turns the combo positions into report codes. Type index 1, 2 or 3 gives "ALL", "PHY" or
    ''' "FIN", and any other index leaves an empty string. Class index 1 gives "ALL"; otherwise the
    ''' first three characters are kept, so "101 - Land" yields "101". The array is also kept in
    ''' ObjReportOptions.
    ''' </summary>
    Function GetDataObject() As Object() Implements ValidateAndReturnDataSet.GetDataObject

        Dim strParamAssetType As String = String.Empty
        Dim strParamAssetClass As String = String.Empty

        Select Case cmbAssetsToInclude.SelectedIndex
            Case 1
                strParamAssetType = "ALL"
            Case 2
                strParamAssetType = "PHY"
            Case 3
                strParamAssetType = "FIN"
        End Select

        Select Case CmbAssetClassSummary.SelectedIndex
            Case 1
                strParamAssetClass = "ALL"
            Case Else
                strParamAssetClass = CmbAssetClassSummary.SelectedItem.ToString.Substring(0, 3)
        End Select

        Dim Args(3) As Object
        Args(0) = strParamAssetType
        Args(1) = strParamAssetClass
        Args(2) = dclStart.DateValue
        Args(3) = dclEnd.DateValue

        ObjReportOptions = Args
        Return ObjReportOptions
    End Function

    ''' <summary>
    ''' Runs entities one at a time. Each run swaps GlobalValues.CurrentEntity to the loaded entity,
    ''' because the worker's Header parameter reads its name from there, and the original entity is
    ''' restored at the end.
    ''' </summary>
    Private Sub GenerateReport()

        If Not ValidateUserInterface() Then Exit Sub
        ReportCrashed = False

        Cursor = Cursors.WaitCursor
        ' An empty entity list ends the run here, before the progress form is created.
        If ArrIncluded.Count < 1 Then
            SetDefaultCursor()
            MessageBox.Show("No entity has been selected to report on." & vbNewLine & "Please select an entity and try again.", "Entity Not Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim objEntity As Entity
        objEntity = GlobalValues.CurrentEntity

        FrmPrg = New FrmReportProgress("Generating Asset Change in Market Value Report.")
        FrmPrg.HideCancel()
        FrmPrg.Show()
        FrmPrg.UpdateSetProgress("Starting...")

        For Each id As EntityDefinition In ArrIncluded
            If Not ReportCrashed Then
                ' Cancel is hidden while the entity loads and shown only once a worker exists for
                ' ReportAborted to abort.
                FrmPrg.HideCancel()
                Dim objReportEntity As Entity = DataController.LoadEntity(id, False)
                FrmPrg.UpdateSetProgress("Market Value Report For: " & objReportEntity.Name)
                GlobalValues.CurrentEntity = objReportEntity

                ObjReportTh = New Thread(AddressOf ExecuteThreadedReport)
                ' ObjReportOptions must be filled before Start, because ExecuteThreadedReport reads the
                ' field, not its argument.
                ObjReportOptions = GetDataObject()
                ObjReportTh.IsBackground = True

                ObjReportTh.Start(objReportEntity)
                FrmPrg.ShowCancel()

                ' Busy-waits on the UI thread, keeping it responsive with DoEvents so the worker's
                ' Invoke calls and the Abort click are processed. Without the pumping the worker
                ' would block on Invoke.
                While ObjReportTh.IsAlive
                    Application.DoEvents()
                End While

            End If
        Next
        ' Reached after all entities, or after the remaining ones are skipped because a run
        ' failed.
        SetDefaultCursor()

        FrmPrg.UpdateSetComplete()
        GlobalValues.CurrentEntity = objEntity
    End Sub

#Region " Get Report Object For multiple Report Generation "

    'get report object
    Public Function GetReportObject(ByVal ArgEntity As Entity, ByVal ArgObject() As Object, ByRef ArgFrmPrg As FrmReportProgress, ByVal ArrEntity As ArrayList) As SubReportDataSetFields Implements ValidateAndReturnDataSet.GetReportObject

        Dim objDataSet As ChangeInMarketValueSet = Nothing
        Dim serverLoggingObj As CrystalDecisions.Shared.ServerLogon
        Dim strParamAssetClass As String
        Dim datDateFrom As Date
        Dim datDateTo As Date
        Dim rptFields As CrystalDecisions.Shared.ParameterFields
        Dim rptField As CrystalDecisions.Shared.ParameterField
        Dim val As CrystalDecisions.Shared.ParameterDiscreteValue

        Dim strParamAssetType As String

        Try
            strParamAssetType = ArgObject(0).ToString

            strParamAssetClass = ArgObject(1).ToString
            datDateFrom = CDate(ArgObject(2))
            datDateTo = CDate(ArgObject(3))

            Dim objEntity As Entity
            objEntity = ArgEntity

            ArgFrmPrg.UpdateSetProgress("Generating dataset...")
            Try
                objDataSet = ChangeinMarketValueInfo.CreateDataSet(strParamAssetType, strParamAssetClass, datDateFrom, datDateTo, ArgFrmPrg, objEntity)
            Catch exData As Exception
                My.MyApplication.DisplayError(exData.ToString & Environment.NewLine & exData.StackTrace)
                Return Nothing

            End Try

            ' An empty dataset is substituted so the batch still gets a section with this report's
            ' layout when no data comes back.
            If objDataSet Is Nothing Then
                objDataSet = New ChangeInMarketValueSet
            End If

            ArgFrmPrg.UpdateSetProgress("Finishing...")
            rptFields = New CrystalDecisions.Shared.ParameterFields
            rptField = New CrystalDecisions.Shared.ParameterField
            rptField.ParameterFieldName = "Header"
            val = New CrystalDecisions.Shared.ParameterDiscreteValue
            val.Value = GlobalValues.CurrentEntity.Name
            rptField.CurrentValues.Add(val)
            rptFields.Add(rptField)

            rptField = New CrystalDecisions.Shared.ParameterField
            rptField.ParameterFieldName = "SubHeader"
            val = New CrystalDecisions.Shared.ParameterDiscreteValue
            val.Value = "Change in Market Value of Assets, from: " & Utilities.FormatDateAsString(datDateFrom) & " to: " & Utilities.FormatDateAsString(datDateTo)
            rptField.CurrentValues.Add(val)
            rptFields.Add(rptField)

            rptField = New CrystalDecisions.Shared.ParameterField
            rptField.ParameterFieldName = "BlnSubReport"
            val = New CrystalDecisions.Shared.ParameterDiscreteValue
            ' True tells the report layout it is being rendered inside a combined report.
            val.Value = True ' this is for subreport
            rptField.CurrentValues.Add(val)
            rptFields.Add(rptField)

            ArgFrmPrg.UpdateSetProgress("Done...")

            Return New SubReportDataSetFields(objDataSet, rptFields)

        Catch ex As Exception
            Return Nothing
        End Try

    End Function

#End Region
    ''' <summary>
    ''' Gives the same three parameters as GetReportObject, with blank headers and BlnSubReport
    ''' True, so a batch can fill this report's parameters without data.
    ''' </summary>
    Public Function GetEmptyReportParaFields() As CrystalDecisions.Shared.ParameterFields Implements ValidateAndReturnDataSet.GetEmptyReportParaFields
        Dim rptFields As New CrystalDecisions.Shared.ParameterFields
        Dim rptField As CrystalDecisions.Shared.ParameterField
        Dim val As ParameterDiscreteValue

        rptField = New CrystalDecisions.Shared.ParameterField
        rptField.ParameterFieldName = "Header"
        val = New CrystalDecisions.Shared.ParameterDiscreteValue
        val.Value = ""
        rptField.CurrentValues.Add(val)
        rptFields.Add(rptField)

        rptField = New CrystalDecisions.Shared.ParameterField
        rptField.ParameterFieldName = "SubHeader"
        val = New CrystalDecisions.Shared.ParameterDiscreteValue
        val.Value = ""
        rptField.CurrentValues.Add(val)
        rptFields.Add(rptField)

        rptField = New CrystalDecisions.Shared.ParameterField
        rptField.ParameterFieldName = "BlnSubReport"
        val = New CrystalDecisions.Shared.ParameterDiscreteValue
        val.Value = True
        rptField.CurrentValues.Add(val)
        rptFields.Add(rptField)


        Return rptFields
    End Function

    ''' <summary>
    ''' ArgObject is the Entity passed to Thread.Start. Every failure path sets ReportCrashed and
    ''' restores the progress form and cursor, so GenerateReport's loop sees that the run failed.
    ''' </summary>
    Private Sub ExecuteThreadedReport(ByVal ArgObject As Object)
        Try
            Dim strParamAssetClass As String
            Dim datDateFrom As Date
            Dim datDateTo As Date

            Dim serverLoggingObj As CrystalDecisions.Shared.ServerLogon
            Dim strParamAssetType As String
            Dim objDataSet As ChangeInMarketValueSet = Nothing

            strParamAssetType = ObjReportOptions(0).ToString
            strParamAssetClass = ObjReportOptions(1).ToString
            datDateFrom = CDate(ObjReportOptions(2))
            datDateTo = CDate(ObjReportOptions(3))

            Dim objEntity As Entity
            objEntity = CType(ArgObject, Entity)

            Dim rptFields As CrystalDecisions.Shared.ParameterFields
            Dim rptField As CrystalDecisions.Shared.ParameterField
            Dim val As CrystalDecisions.Shared.ParameterDiscreteValue


            objDataSet = ChangeinMarketValueInfo.CreateDataSet(strParamAssetType, strParamAssetClass, datDateFrom, datDateTo, FrmPrg, objEntity)

            ' Either no dataset or a dataset with no Asset rows counts as no match. That sets
            ' ReportCrashed, so the remaining entities are skipped after this message.
            If objDataSet Is Nothing Then
                FrmPrg.UpdateSetComplete()
                SetDefaultCursor()
                MessageBox.Show("There are no Assets matching the defined criteria.", "No Assets Match.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ReportCrashed = True
                Exit Sub
            End If

            If objDataSet.Asset.Rows.Count = 0 Then
                FrmPrg.UpdateSetComplete()
                SetDefaultCursor()
                MessageBox.Show("There are no Assets matching the defined criteria.", "No Assets Match.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ReportCrashed = True
                Exit Sub
            End If

            Dim objSetTest As NoteSet
            objSetTest = New NoteSet
            Dim objRptReport As ChangeInMarketValueReport
            objRptReport = New ChangeInMarketValueReport

            objRptReport.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4

            FrmPrg.UpdateSetProgress("Finishing...")
            objRptReport.SetDataSource(objDataSet)


            rptFields = New CrystalDecisions.Shared.ParameterFields
            rptField = New CrystalDecisions.Shared.ParameterField
            rptField.ParameterFieldName = "Header"
            val = New CrystalDecisions.Shared.ParameterDiscreteValue
            val.Value = GlobalValues.CurrentEntity.Name
            rptField.CurrentValues.Add(val)
            rptFields.Add(rptField)

            rptField = New CrystalDecisions.Shared.ParameterField
            rptField.ParameterFieldName = "SubHeader"
            val = New CrystalDecisions.Shared.ParameterDiscreteValue
            val.Value = "Change in Market Value of Assets, from: " & Utilities.FormatDateAsString(datDateFrom) & " to: " & Utilities.FormatDateAsString(datDateTo)
            rptField.CurrentValues.Add(val)
            rptFields.Add(rptField)

            rptField = New CrystalDecisions.Shared.ParameterField
            rptField.ParameterFieldName = "BlnSubReport"
            val = New CrystalDecisions.Shared.ParameterDiscreteValue
            ' False here, unlike the batch parameters, because this report is shown on its own in
            ' the viewer.
            val.Value = False
            rptField.CurrentValues.Add(val)
            rptFields.Add(rptField)


            Dim argObj() As Object = {objRptReport, rptFields}
            ' Blocks until the viewer is open on the UI thread, so "Done..." appears only after
            ' the report is shown.
            ReportDelegateComplete(argObj)
            FrmPrg.UpdateSetProgress("Done...")

        Catch ex As Threading.ThreadAbortException
            ReportCrashed = True
            FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
            Exit Sub
        Catch ex As System.InvalidOperationException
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
