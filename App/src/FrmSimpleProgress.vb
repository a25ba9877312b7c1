Public Class FrmSimpleProgress
    Public Property MajorTaskText() As String
        Get
            Return Me.lblMajorTask.Text
        End Get
        Set(ByVal Value As String)
            Me.lblMajorTask.Text = Value
        End Set
    End Property
    Public Property MinorTaskText() As String
        Get
            Return Me.lblMinorTask.Text
        End Get
        Set(ByVal Value As String)
            Me.lblMinorTask.Text = Value
        End Set
    End Property
    Public Property ProgressBarValue() As Integer
        Get
            Return Me._ProgressBar.Value
        End Get
        Set(ByVal Value As Integer)
            Me._ProgressBar.Value = Value
        End Set

    End Property
    Public Property ProgressBarMaximum() As Integer
        Get
            Return Me._ProgressBar.Maximum
        End Get
        Set(ByVal Value As Integer)
            Me._ProgressBar.Maximum = Value
        End Set

    End Property
    ''' <summary>
    ''' Adds a delta to the current value and refreshes at once, so the bar repaints even while the
    ''' caller keeps the UI thread busy.
    ''' </summary>
    Public Sub updateProgress(ByVal argsStrMinorTask As String, ByVal argsIntProgressBarValue As Integer)
        'NOTE :Value can be negative
        Me.MinorTaskText = argsStrMinorTask
        Me.lblMinorTask.Refresh()
        ' Overshoot is clamped, as in Maximum 100, Value 95, delta 10 giving 100. Undershoot is
        ' clamped to Minimum, which is 1, since ProgressBar rejects values below it.
        If Me._ProgressBar.Maximum >= Me._ProgressBar.Value + argsIntProgressBarValue Then
            Me._ProgressBar.Value = Math.Max(Me._ProgressBar.Minimum, Me._ProgressBar.Value + argsIntProgressBarValue)
            Me._ProgressBar.Refresh()
        Else
            Me._ProgressBar.Value = Me._ProgressBar.Maximum
            Me._ProgressBar.Refresh()

        End If

    End Sub
    ''' <summary>
    ''' Same stepping and clamping as above, but the minor task caption is left unchanged.
    ''' </summary>
    Public Sub updateProgress(ByVal argsIntProgressBarValue As Integer)
        'NOTE :Value can be negative
        System.Console.WriteLine("inside updateProgress")
        If Me.ProgressBarMaximum >= Me.ProgressBarValue + argsIntProgressBarValue Then

            Me.ProgressBarValue = Math.Max(Me._ProgressBar.Minimum, Me.ProgressBarValue + argsIntProgressBarValue)
            Me._ProgressBar.Refresh()
            System.Console.WriteLine(Me._ProgressBar.Value.ToString() & "inside updateProgress1" & argsIntProgressBarValue.ToString())
        Else
            Me._ProgressBar.Value = Me.ProgressBarMaximum
            Me._ProgressBar.Refresh()
            System.Console.WriteLine("inside updateProgress2")
        End If

    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

End Class
