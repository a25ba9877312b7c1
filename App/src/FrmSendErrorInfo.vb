Option Strict On
Option Explicit On 

Public Class FrmSendErrorInfo
    '----------------------------------------------------------------------------------------------
    '   Error Logging form for logging error information at the client via a Web Service.
    '   If the user chooses to send the ErrorLog information to ElsaRex P/L they can
    '   trigger a Web Service to send the email on their behalf via MI.
    '   Prompt the user to send the email 
    '
    '----------------------------------------------------------------------------------------------
    Property ErrorDocument() As String
        Get
            Return _ErrorDocument
        End Get
        Set(ByVal Value As String)
            _ErrorDocument = Value
        End Set
    End Property

    Private _ErrorDocument As String

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub New(ByVal ArgsXmlDocument As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.ErrorDocument = ArgsXmlDocument

    End Sub

    Private Sub FrmSendErrorInfo_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Application.ExitThread()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExitWithoutSend.Click
        Try
            ' Hide rather than Close, because closing raises FormClosed and ends this thread's
            ' message loop before FrmError is shown.
            Me.Hide()
        Catch ex As Exception

        Finally
            ' FrmError is shown in Finally, so it appears even if hiding throws; any exception
            ' here is swallowed.
            ErrorCommandDialog()
        End Try

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            ' The send runs on its own thread so the web service call does not block this form.
            Dim iThread As New System.Threading.Thread(AddressOf Me.LogIt)
            ' A background thread does not keep the process alive if the application exits
            ' mid-send.
            iThread.IsBackground = True
            iThread.Name = "Log_To_Web_Service_Thread"
            iThread.Start()

            ' Pumping messages while waiting keeps the form painting, and other events can run
            ' before the send finishes.
            While iThread.IsAlive
                Application.DoEvents()
            End While
            Me.Hide()

        Catch ex As Exception

        Finally
            Me.Cursor = Cursors.Default

            ' FrmError is shown whether the send succeeded, failed or was skipped.
            ErrorCommandDialog()
        End Try

    End Sub

    Private Sub ErrorCommandDialog()
        '-------------------------------------------------------------------------------------
        'Show a dialog modally
        '-------------------------------------------------------------------------------------
        Dim oFrmError As New FrmError

        oFrmError.ShowDialog()
    End Sub

    Private Sub LnkLblShowReport_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkLblShowReport.LinkClicked
        '------------------------------------------------------------------------------------
        'Give the user the option to browse through the ErrorLog information
        'before they send it to MI.
        '------------------------------------------------------------------------------------
        Dim oFrmLogShow As New FrmShowErrorInfo(Me.ErrorDocument)

        oFrmLogShow.ShowDialog()

    End Sub

    Private Sub LogIt()

        Try
            EmailLogEntry()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub EmailLogEntry()
        '-------------------------------------------------------------------------------------
        'Use the Error Log Web Service to send this error document to
        'ElsaRex.
        '-------------------------------------------------------------------------------------
        Dim iErrorLogService As ErrorLogService.MIErrorLogService

        ' Without a connection to this site, nothing is sent and the user is told instead.
        If InternetConnectionChecker.IsInternetConnected("http://www.google.com.au") Then
            iErrorLogService = New ErrorLogService.MIErrorLogService

            Dim ReturnValues() As Object = iErrorLogService.AddLogEntry(Me.ErrorDocument)

        Else
            ' This runs on the worker thread, so the box has no owner, and the caller's wait loop
            ' continues until it is dismissed.
            MessageBox.Show("It appears you do not have a valid Internet connection." & ControlChars.NewLine & _
                             "Therefore, the error could not be sent to ElsaRex. Please check your Internet connection and try again.", _
                             "Send Error Report", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    Private Sub FrmSendErrorInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '----------------------------------------------------------------------------------------
        'Load send error information on to the screen.
        '----------------------------------------------------------------------------------------
        Utilities.CascadeHelp(Me, "Welcome.htm")

    End Sub

End Class
