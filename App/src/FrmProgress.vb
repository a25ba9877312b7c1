Public Class FrmProgress

#Region "custom events"

    Public Event Aborted(ByRef argsThread As Threading.Thread)

#End Region

#Region "declarations"
    Private _thread As Threading.Thread
#End Region

#Region "construktors"
    Public Sub New(ByRef _thread As Threading.Thread)
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me._thread = _thread
    End Sub
    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub
#End Region

#Region "Methods"
    ''' <summary>
    ''' Runs on the UI thread when the user clicks Cancel; handlers of Aborted decide what to do
    ''' with the thread they receive.
    ''' </summary>
    Private Sub LnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkCancel.LinkClicked
        ' Disabling the link first keeps a second click from raising Aborted again before the form
        ' closes.
        Me.LnkCancel.Enabled = False
        Me.LblMessage.Text = "Cancelling..."
        If Not _thread Is Nothing Then
            RaiseEvent Aborted(_thread)
        Else
            ' With no worker thread given, handlers receive the UI thread that raised the click.
            RaiseEvent Aborted(Threading.Thread.CurrentThread)
        End If
        ' RaiseEvent is synchronous, so the form closes only after every Aborted handler has
        ' returned.
        Me.Close()

    End Sub
#End Region

#Region "Properties"
    Public Property MajorTask() As String
        Set(ByVal Value As String)
            LblMajorTask.Text = Value
        End Set
        Get
            Return LblMajorTask.Text
        End Get
    End Property

    Public Property MinorTask() As String
        Set(ByVal Value As String)
            LblMessage.Text = Value
        End Set
        Get
            Return LblMessage.Text
        End Get
    End Property
#End Region

End Class
