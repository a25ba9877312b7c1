' Acts as the MDI parent window that checks the registration state at load and routes the user
' through activation, entity selection and then the main menu form. FrmMain_Load runs StartUp; in
' demo mode an activation form is shown, and its EventLoadSelectEntityScreen leads to LoadMainFrm,
' which opens the entity selection form. When that form reports a created or loaded entity,
' EnityReady shows a menu form, starts the schedule and reminder threads and begins an
' asynchronous ticker-list check. StartCheckingFiles runs on a thread-pool thread and reaches the
' progress bar only through the Update wrappers, which marshal onto the UI thread with
' BeginInvoke.
Imports System.ComponentModel

Partial Public Class FrmMain
    Private Delegate Sub SetValuesHandler(ByVal IntValue As Integer)
    Private Delegate Sub SetCompleteHandler()
    Private Delegate Sub StepProgressHandler(ByVal StrMessage As String)

    ''' <summary>
    ''' Calling BeginInvoke on this delegate runs StartCheckingFiles on a thread-pool thread;
    ''' CallbackHandler is passed as the completion callback.
    ''' </summary>
    Private TargetHandler As New StartCheckingFilesHandler(AddressOf StartCheckingFiles)
    ''' <summary>
    ''' Called on the worker thread once StartCheckingFiles returns; it hides and resets the
    ''' progress bar through UpdateSetComplete.
    ''' </summary>
    Private CallbackHandler As New AsyncCallback(AddressOf MyCallbackMethod)


    Protected Friend FrmProgressObj As FrmSimpleProgress
    Friend TimerAlert As New Timer
    Friend FormWatchList As FrmWatchList
    Dim mnuManageInvest As System.Windows.Forms.Menu
    Dim objFrmMainMenu As System.Windows.Forms.Form

#Region "Main"
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        mnuManageInvest = New ManageInvestMenu(Me)

    End Sub

    Private Sub FrmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "Welcome.htm")
        ' No menu shows while activation or entity selection is open; EnityReady assigns a new
        ' menu once an entity is ready.
        Me.Menu = Nothing

        Dim StUp As New StartUp
        ' Both expiry handlers are attached before SetUpKeysAndVariables runs, so they are in
        ' place if that call raises either event.
        AddHandler StUp.ExpirationDateError,
                    New StartUp.ExpirationDateErrorEventHandler(AddressOf ExpirationDateErrorHandler)
        AddHandler StUp.MaxNoOfUsesError, New StartUp.MaxNoOfUsesErrorEventHandler(AddressOf MaxNoOfUsesErrorHandler)
        If StUp.SetUpKeysAndVariables(Me) = True Then

            Dim OprActivationFrm As FrmActivation
            Dim OprActivationTrialFrm As FrmActivation

            ' A demo level shows the activation form, with CheckIfTolaunch deciding its
            ' constructor flag; an activated level goes straight to entity selection; any other
            ' level opens nothing further.
            If ManageInvestRegistry.Activation_Level = MIActivationLevel.demo Then

                If StUp.CheckIfTolaunch Then
                    OprActivationTrialFrm = New FrmActivation(True)
                    AddHandler OprActivationTrialFrm.EventLoadSelectEntityScreen, AddressOf LoadSelectEntityScreenEventHandler
                    OprActivationTrialFrm.MdiParent = Me
                    OprActivationTrialFrm.Show()
                Else
                    OprActivationFrm = New FrmActivation(False)
                    AddHandler OprActivationFrm.EventLoadSelectEntityScreen, AddressOf LoadSelectEntityScreenEventHandler
                    OprActivationFrm.MdiParent = Me
                    OprActivationFrm.Show()
                End If

            ElseIf ManageInvestRegistry.Activation_Level = MIActivationLevel.Activated Then
                LoadMainFrm()
            End If

        Else
            MessageBox.Show("The registry entry for Manage Invest is not valid. Please contact Manage Invest Support.", _
                "Registry Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    Public Sub LoadMainFrm()
        Dim FrmSlctEntity As FrmSelectEntity
        Try
            'load selected enity if any
            GlobalValues.EntityRegistry = Controller.LoadEntityRegistry
            ' With no stored registry, the samples dialog is offered; cancelling it exits the
            ' application, and if the registry still cannot be loaded afterwards an empty one is
            ' used so the selection form has something to list.
            If GlobalValues.EntityRegistry Is Nothing Then
                Dim objOpeningform As New FrmLoadSamples
                If Not objOpeningform.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Application.Exit()
                Else
                    GlobalValues.EntityRegistry = Controller.LoadEntityRegistry
                End If
                If GlobalValues.EntityRegistry Is Nothing Then
                    GlobalValues.EntityRegistry = New EntityRegistry
                End If
            End If
        Catch ex As Exception
            ' Any failure while loading the registry is shown in full and then ends the process at
            ' once with End.
            MessageBox.Show(ex.ToString)
            End
        End Try

        ' Creating and loading an entity both lead to EnityReady, which receives the selection
        ' form so it can close it.
        FrmSlctEntity = New FrmSelectEntity
        FrmSlctEntity.MdiParent = Me
        AddHandler FrmSlctEntity.CreatedEntity, AddressOf EnityReady
        AddHandler FrmSlctEntity.LoadedEnity, AddressOf EnityReady
        FrmSlctEntity.Show()
    End Sub

    Public Sub RefreshFileName()
        lblFileName.Text = GlobalValues.EntitySourceFolder & "\" & GlobalValues.EntityFileName
    End Sub

    ''' <summary>
    ''' Closes the form that raised the event, ignoring an already disposed or missing form, then
    ''' shows the standard or classic menu form according to the entity's UseStandardMenu setting.
    ''' The two threads are started as foreground threads, which is the Thread default, so they can
    ''' keep the process alive until they return.
    ''' </summary>
    Public Sub EnityReady(ByRef argForm As Form)
        Dim objMainMenu As System.Windows.Forms.Form
        If components Is Nothing Then
            components = New System.ComponentModel.Container
        End If

        lblFileName.Text = GlobalValues.EntitySourceFolder & "\" & GlobalValues.EntityFileName
        lblDate.Text = Today().ToLongDateString

        If Not argForm Is Nothing Then
            Try
                argForm.Close()
            Catch objDisposedException As System.ObjectDisposedException
            Catch ObjNothingException As System.NullReferenceException
            End Try
        End If

        If GlobalValues.CurrentEntity.UseStandardMenu = True Then
            objMainMenu = New FrmMainMenu
            objMainMenu.MdiParent = Me
            objMainMenu.Show()
        Else
            objMainMenu = New FrmMainMenuClassic(Me)
            objMainMenu.MdiParent = Me
            objMainMenu.Show()
        End If

        Dim bolMailCalandarEnabled As Boolean = False
        Me.Menu = New ManageInvestMenu(Me)

        Dim ObjScheduleThread As New System.Threading.Thread(AddressOf DataController.ScheduledTransactions)
        ObjScheduleThread.Start()

        Dim ObjReminderThread As New System.Threading.Thread(AddressOf DataController.Reminders)
        ObjReminderThread.Start()

        CheckAndUpLoadDataFiles()

    End Sub

#End Region

    ''' <summary>
    ''' Shows the progress bar and returns immediately; the file check continues on the worker
    ''' thread, and any error from starting it is ignored.
    ''' </summary>
    Private Sub CheckAndUpLoadDataFiles()
        prgFileDownload.Visible = True
        prgFileDownload.Value = 0
        LblProgressText.Text = " Checking ticker symbol lists...."

        Try
            TargetHandler.BeginInvoke(CallbackHandler, Nothing)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Runs off the UI thread, so every progress update goes through the marshalling wrappers. The
    ''' lists are downloaded when defaultcodelist.csv is more than 14 days old or absent; a file
    ''' written 15 days ago gives TotalDays of about 15, which is over 14. A missing file also
    ''' yields a very old timestamp from GetLastWriteTime, so the age test passes as well.
    ''' </summary>
    Private Sub StartCheckingFiles()
        ' if files not downloaded in the last weeks then its time, buddy
        Try
            Dim FileLastWriteTime As Date = IO.File.GetLastWriteTime(ManageInvestRegistry.FilesPath & "\defaultcodelist.csv")
            Dim DateTimeSpan As TimeSpan = Now().Subtract(FileLastWriteTime)

            If DateTimeSpan.TotalDays > 14 _
            Or Not System.IO.File.Exists(ManageInvestRegistry.FilesPath & "\defaultcodelist.csv") Then

                Dim CurrentExchangeCollection As ExchangeCollection = GlobalValues.CurrentEntity.ExchangeCollection
                Dim AListOfFilestoDownload As New ArrayList


                AListOfFilestoDownload.Add("http://www.ticker-lists.example/sharedata/defaultcodelist.csv")
                AListOfFilestoDownload.Add("http://www.ticker-lists.example/sharedata/codesNASDAQ.txt")
                AListOfFilestoDownload.Add("http://www.ticker-lists.example/sharedata/codesNYSE.txt")
                AListOfFilestoDownload.Add("http://www.ticker-lists.example/sharedata/codesAMEX.txt")

                ' Sets the bar's Maximum to 2 ahead of the three step messages that follow; with a
                ' Step of 1, for example, those messages move the bar from 0 to 1, then to 2, then
                ' wrap back to 0.
                UpdateSetValues(2)

                UpdateStepProgress("Downloading ticker symbols from Manage Invest...")

                ' The position in the list decides the local file name through the Select Case, so
                ' the list order must match the case numbers 0 to 3.
                For I As Integer = 0 To AListOfFilestoDownload.Count - 1
                    Dim StrPageContents As String

                    ' ReadPageContents returns an empty string on any failure, and then the
                    ' existing file is kept as it is.
                    StrPageContents = ReadPageContents(AListOfFilestoDownload(I).ToString)
                    If StrPageContents <> "" Then
                    Select Case I
                        Case 0
                            IO.File.WriteAllText(ManageInvestRegistry.FilesPath & "\defaultcodelist.csv", StrPageContents)
                        Case 1
                            IO.File.WriteAllText(ManageInvestRegistry.FilesPath & "\codesNASDAQ.txt", StrPageContents)
                        Case 2
                            IO.File.WriteAllText(ManageInvestRegistry.FilesPath & "\codesNYSE.txt", StrPageContents)
                        Case 3
                            IO.File.WriteAllText(ManageInvestRegistry.FilesPath & "\codesAMEX.txt", StrPageContents)
                    End Select
                    End If
                Next

                UpdateStepProgress("Download Complete. Updating Exchange Codes...")
                ExchangesUtility.RefreshCodes()
                UpdateStepProgress("Update Complete...")

                UpdateSetComplete()
            Else
                ' The lists are recent, but if the exchange with suffix ".L" has no known codes,
                ' the codes are rebuilt from the files already on disk; otherwise nothing is shown
                ' and only the completion callback clears the bar.
                If GlobalValues.CurrentEntity.ExchangeCollection.GetBySuffix(".L").KnownCodes.Count = 0 Then
                    UpdateStepProgress("Updating Exchange Codes...")
                    ExchangesUtility.RefreshCodes()
                    UpdateStepProgress("Update Complete...")
                    UpdateSetComplete()
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Shared and usable without a form instance. Any exception, whether a web failure or something
    ''' else, comes back as an empty string, and the reader is closed in Finally on both paths
    ''' whenever it was created.
    ''' </summary>
    Public Shared Function ReadPageContents(ByVal argURL As String) As String
        Dim myStreamReader As System.IO.StreamReader = Nothing
        Dim WR As System.Net.HttpWebRequest
        Try
            Dim strContent As String = ""
            ' WR will contain the page 
            WR = System.Net.HttpWebRequest.Create(argURL)
            ' Request the page 
            Dim Response As System.Net.HttpWebResponse = WR.GetResponse()
            ' Get The stream 
            myStreamReader = New System.IO.StreamReader(Response.GetResponseStream())
            ' Read the content 
            strContent = myStreamReader.ReadToEnd()
            ' Return the text 
            Return strContent
        Catch exp As System.Net.WebException
            Return ""
        Catch ex As Exception
            Return ""
        Finally
            If Not myStreamReader Is Nothing Then
                myStreamReader.Close()
                myStreamReader.Dispose()
                WR = Nothing
                myStreamReader = Nothing
            End If
        End Try

    End Function

    ''' <summary>
    ''' Reuses an open MDI child that has the same type and caption as argFrm, bringing that child
    ''' forward instead of opening argFrm. On a screen 768 pixels high, a form at least 1000 wide is
    ''' maximised: a 1010-wide form on a 1024x768 screen opens maximised, while on a 1080-high
    ''' screen it stays normal. If reusing the existing child throws, the loop ends and argFrm is
    ''' shown instead.
    ''' </summary>
    Public Sub ShowChild(ByVal argFrm As Form)
        Try
            For Each ChildForm As Form In Me.MdiChildren
                If ChildForm.GetType.Equals(argFrm.GetType) = True Then
                    If ChildForm.Text.Equals(argFrm.Text) = True Then
                        Try
                            If SystemInformation.PrimaryMonitorSize.Height = 768 AndAlso ChildForm.Width >= 1000 Then
                                ChildForm.WindowState = FormWindowState.Maximized
                            Else
                                ChildForm.WindowState = FormWindowState.Normal
                            End If
                            ChildForm.Show()
                            ChildForm.BringToFront()
                            Exit Sub
                        Catch ex As Exception
                            'probably disposed so load
                            Exit For
                        End Try
                    End If
                End If
            Next

            If SystemInformation.PrimaryMonitorSize.Height = 768 AndAlso argFrm.Width >= 1000 Then
                argFrm.WindowState = FormWindowState.Maximized
            Else
                argFrm.WindowState = FormWindowState.Normal
            End If
            argFrm.ShowInTaskbar = True
            argFrm.ControlBox = True
            argFrm.MinimizeBox = True
            argFrm.MaximizeBox = True
            argFrm.MdiParent = Me
            ' Tag holds this main window so the child can reach it.
            argFrm.Tag = Me
            argFrm.Show()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Closes every MDI child and returns to entity selection; unlike LoadMainFrm, a missing
    ''' registry only gives a message and an empty registry, with no samples dialog.
    ''' </summary>
    Public Sub Reload()
        Dim FrmSlctEntity As FrmSelectEntity
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.Close()
        Next
        Try
            'load selected enity if any
            GlobalValues.EntityRegistry = Controller.LoadEntityRegistry
            If GlobalValues.EntityRegistry Is Nothing Then
                MessageBox.Show("Entity Registry not found.", "Not Found", MessageBoxButtons.OK, MessageBoxIcon.Information)
                GlobalValues.EntityRegistry = New EntityRegistry
            End If

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            End
        End Try

        FrmSlctEntity = New FrmSelectEntity
        FrmSlctEntity.MdiParent = Me
        AddHandler FrmSlctEntity.CreatedEntity, AddressOf EnityReady
        AddHandler FrmSlctEntity.LoadedEnity, AddressOf EnityReady
        FrmSlctEntity.Show()
    End Sub

    Private Sub FrmMain_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MdiChildActivate
    End Sub

    Private Sub FrmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The file name label takes 30% of the status strip and the progress text takes 50% less
        ' the bar's width; a 1000-wide strip with a 100-wide bar gives 300 and 400.
        lblFileName.Width = CInt(StspStatus.Width * 0.3)
        LblProgressText.Width = CInt(StspStatus.Width * 0.5) - prgFileDownload.Width

    End Sub

    Private Sub FrmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Mono's Application.Exit (which CloseEntity(True) calls once the entity is saved) raises
        ' Closing again; an entity that CloseEntity has already closed (IsOpen cleared) is not
        ' closed a second time.
        If Not GlobalValues.CurrentEntity Is Nothing AndAlso GlobalValues.CurrentEntity.IsOpen Then

            ' The window stays open whenever saving the entity fails.
            e.Cancel = Not CloseEntity(True)

        End If
    End Sub

    ''' <summary>
    ''' With ArgsBoolExitAfter set, IsOpen is cleared before saving so that a second Closing event
    ''' skips the entity. The result is True only after the save call returns and SafeToExit reports
    ''' true; any exception shows a message and returns False.
    ''' </summary>
    Public Function CloseEntity(ByVal ArgsBoolExitAfter As Boolean) As Boolean
        Dim Savedsuccessfully As Boolean = False
        Try
            'if frmmain called this method then it should be cancelled if saving fails
            If ArgsBoolExitAfter Then
                GlobalValues.CurrentEntity.IsOpen = False
            End If
            Controller.SaveCurrentEntity(ArgsBoolExitAfter)
            ' Spins on the calling thread until SafeToExit reports true, or throws for a save that
            ' ended without saving.
            While Not Controller.SafeToExit()
            End While
            CloseEntity = True
        Catch ex As Exception
            MessageBox.Show("An error has occured while attempting to close this entity:" & vbNewLine & vbNewLine & ex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
        End Try
    End Function

    ''' <summary>
    ''' From a worker thread, queues the change onto the UI thread with BeginInvoke and returns
    ''' without waiting; calls queued this way run in the order they were posted.
    ''' </summary>
    Private Sub UpdateSetValues(ByVal IntValue As Integer)
        If Me.InvokeRequired Then
            Dim d As New SetValuesHandler(AddressOf UpdateSetvalues_Impl)

            Me.BeginInvoke(d, New Object() {IntValue})

        Else

            UpdateSetvalues_Impl((IntValue))
        End If

    End Sub

    Private Sub UpdateSetComplete()
        If Me.InvokeRequired Then
            Dim d As New SetCompleteHandler(AddressOf UpdateSetComplete_Impl)

            Me.BeginInvoke(d)
        Else

            UpdateSetComplete_Impl()
        End If
    End Sub

    ''' <summary>
    ''' Hides and zeroes the bar and clears the status text, leaving it ready for the next check.
    ''' </summary>
    Private Sub UpdateSetComplete_Impl()

        prgFileDownload.Visible = False
        prgFileDownload.Value = 0
        LblProgressText.Text = ""

    End Sub
    ''' <summary>
    ''' Runs on the worker thread whether or not anything was downloaded, because StartCheckingFiles
    ''' catches its own exceptions; any error raised here is ignored.
    ''' </summary>
    Public Sub MyCallbackMethod(ByVal ar As IAsyncResult)
        Try
            UpdateSetComplete()

        Catch ex As Exception
        End Try

    End Sub
    Private Sub UpdateSetvalues_Impl(ByVal MaxValue As Integer)
        prgFileDownload.Value = 0
        prgFileDownload.Maximum = MaxValue
    End Sub

    Private Sub UpdateStepProgress(ByVal StrMessage As String)
        If Me.InvokeRequired Then
            Dim d As New StepProgressHandler(AddressOf UpdateStepprogress_Impl)

            Me.BeginInvoke(d, New Object() {StrMessage})

        Else

            UpdateStepprogress_Impl((StrMessage))
        End If

    End Sub

    ''' <summary>
    ''' Advances by Step while below Maximum and wraps to Minimum once full, so repeated messages
    ''' cycle the bar instead of stopping at the end.
    ''' </summary>
    Private Sub UpdateStepprogress_Impl(ByVal StrMessage As String)

        If prgFileDownload.Value < prgFileDownload.Maximum Then
            prgFileDownload.Increment(prgFileDownload.Step)
        Else
            prgFileDownload.Value = prgFileDownload.Minimum
        End If
        LblProgressText.Text = " " & StrMessage
        ' Forces the status strip to repaint so the new text and bar position appear.
        StspStatus.Invalidate()

    End Sub

    ''' <summary>
    ''' Both expiry events lead to the same message; the date and use-count arguments are not read.
    ''' </summary>
    Public Sub ExpirationDateErrorHandler(ByVal ArgsDateExpiration As Date)
        showExpirationDialogs()
    End Sub

    Public Sub MaxNoOfUsesErrorHandler(ByVal ArgsIntNoOfUse As Integer)
        showExpirationDialogs()
    End Sub

    Public Sub showExpirationDialogs()
        MessageBox.Show("The evaluation period for Manage Invest has expired.", "Evaluation Expired", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Raised by the activation form; closes that form and then goes on to entity selection.
    ''' </summary>
    Private Sub LoadSelectEntityScreenEventHandler(ByVal argCaller As FrmActivation)
        If Not argCaller Is Nothing Then
            argCaller.Close()
        End If
        LoadMainFrm()
    End Sub

    ''' <summary>
    ''' Holds a form reference that is only read and written through this property; the menu form
    ''' created in EnityReady is not stored here.
    ''' </summary>
    Public Property MainMenu() As Form
        Get
            Return objFrmMainMenu
        End Get
        Set(ByVal value As Form)
            objFrmMainMenu = value
        End Set
    End Property
End Class
