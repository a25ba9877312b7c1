''' <summary>
''' Progress of a report, import or refresh that runs on a worker thread. Every Update/Show/Hide member may be
''' called from the worker: it is handed to the form's own thread without waiting, in the order of the calls.
''' Once the form is closed (UpdateSetComplete) further calls do nothing.
''' </summary>
Public Class FrmReportProgress

    ''' <summary>Raised on the form's thread when the user clicks Cancel.</summary>
    Public Event Aborted()

    Private Delegate Sub NoArgHandler()
    Private Delegate Sub TextHandler(ByVal StrText As String)
    Private Delegate Sub ValueHandler(ByVal IntValue As Integer)
    Private Delegate Sub TextValueHandler(ByVal StrText As String, ByVal IntValue As Integer)

    Public Sub New(ByVal StrMajorTask As String)
        MyBase.New()
        InitializeComponent()
        LblMajorTask.Text = StrMajorTask
    End Sub

    ''' <summary>The report being worked on, shown under the major task.</summary>
    Public Property ReportName() As String
        Get
            Return LblReportName.Text
        End Get
        Set(ByVal Value As String)
            Post(New TextHandler(AddressOf SetReportName_Impl), Value)
        End Set
    End Property

    ''' <summary>Runs d on the form's thread; a call from another thread does not wait for it.</summary>
    Private Sub Post(ByVal d As [Delegate], ByVal ParamArray args() As Object)
        If IsDisposed OrElse Disposing Then Exit Sub
        If InvokeRequired Then
            Try
                BeginInvoke(d, args)
            Catch ex As InvalidOperationException
                ' The form was closed between the check and the call.
            End Try
        Else
            d.DynamicInvoke(args)
        End If
    End Sub

    Public Sub HideCancel()
        Post(New NoArgHandler(AddressOf HideCancel_Impl))
    End Sub

    Public Sub ShowCancel()
        Post(New NoArgHandler(AddressOf ShowCancel_Impl))
    End Sub

    Public Sub HideProgress()
        Post(New NoArgHandler(AddressOf HideProgress_Impl))
    End Sub

    Public Sub ShowProgress()
        Post(New NoArgHandler(AddressOf ShowProgress_Impl))
    End Sub

    ''' <summary>Closes the form.</summary>
    Public Sub UpdateSetComplete()
        Post(New NoArgHandler(AddressOf UpdateSetComplete_Impl))
    End Sub

    ''' <summary>Moves the bar one step and shows the message.</summary>
    Public Sub UpdateSetProgress(ByVal StrMessage As String)
        Post(New TextHandler(AddressOf UpdateSetProgress_Impl), StrMessage)
    End Sub

    Public Sub UpdateSetMessage(ByVal StrMessage As String)
        UpdateSetMinorMessageOnly(StrMessage)
    End Sub

    ''' <summary>Shows the message and leaves the bar as it is.</summary>
    Public Sub UpdateSetMinorMessageOnly(ByVal StrMessage As String)
        Post(New TextHandler(AddressOf SetMessage_Impl), StrMessage)
    End Sub

    Public Sub UpdateSetMajorTask(ByVal StrMajorTask As String)
        Post(New TextHandler(AddressOf SetMajorTask_Impl), StrMajorTask)
    End Sub

    Public Sub UpdateSetMessageValue(ByVal StrMessage As String, ByVal IntValue As Integer)
        Post(New TextValueHandler(AddressOf UpdateSetMessageValue_Impl), StrMessage, IntValue)
    End Sub

    ''' <summary>Sets the number of steps and starts the bar again at 0.</summary>
    Public Sub UpdateSetMaxValue(ByVal IntMaxValue As Integer)
        Post(New ValueHandler(AddressOf UpdateSetMaxValue_Impl), IntMaxValue)
    End Sub

    Public Sub UpdateSetValueOnly(ByVal IntValue As Integer)
        Post(New ValueHandler(AddressOf SetValue_Impl), IntValue)
    End Sub

    Public Sub UpdateValueBy(ByVal IntValue As Integer)
        Post(New ValueHandler(AddressOf UpdateValueBy_Impl), IntValue)
    End Sub

    Private Sub SetReportName_Impl(ByVal StrText As String)
        LblReportName.Text = StrText
    End Sub

    Private Sub HideCancel_Impl()
        LnkCancel.Visible = False
    End Sub

    Private Sub ShowCancel_Impl()
        LnkCancel.Visible = True
    End Sub

    Private Sub HideProgress_Impl()
        Me.Hide()
    End Sub

    Private Sub ShowProgress_Impl()
        Me.Show()
    End Sub

    Private Sub UpdateSetComplete_Impl()
        Me.Close()
    End Sub

    Private Sub UpdateSetProgress_Impl(ByVal StrMessage As String)
        ' At Maximum the bar starts again at Minimum, as the main form's download bar does.
        If PrbWait.Value < PrbWait.Maximum Then
            PrbWait.Increment(1)
        Else
            PrbWait.Value = PrbWait.Minimum
        End If
        LblMessage.Text = StrMessage
    End Sub

    Private Sub SetMessage_Impl(ByVal StrText As String)
        LblMessage.Text = StrText
    End Sub

    Private Sub SetMajorTask_Impl(ByVal StrText As String)
        LblMajorTask.Text = StrText
    End Sub

    Private Sub UpdateSetMessageValue_Impl(ByVal StrText As String, ByVal IntValue As Integer)
        LblMessage.Text = StrText
        SetValue_Impl(IntValue)
    End Sub

    Private Sub UpdateSetMaxValue_Impl(ByVal IntValue As Integer)
        PrbWait.Value = 0
        PrbWait.Maximum = Math.Max(IntValue, 0)
    End Sub

    Private Sub SetValue_Impl(ByVal IntValue As Integer)
        PrbWait.Value = Math.Min(Math.Max(IntValue, PrbWait.Minimum), PrbWait.Maximum)
    End Sub

    Private Sub UpdateValueBy_Impl(ByVal IntValue As Integer)
        SetValue_Impl(PrbWait.Value + IntValue)
    End Sub

    Private Sub LnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkCancel.LinkClicked
        ' The link hides itself so a second click cannot raise Aborted again; the caller closes the form.
        LnkCancel.Visible = False
        LblMessage.Text = "Cancelling..."
        RaiseEvent Aborted()
    End Sub

End Class
