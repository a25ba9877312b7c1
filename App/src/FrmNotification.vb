Public Class FrmNotification
    Dim _TaskbarCoverageObj As TaskbarCoverage = TaskbarCoverage.Uncover

    Public Property CustomTaskbarCoverage() As TaskbarCoverage
        Get
            Return _TaskbarCoverageObj
        End Get
        Set(ByVal Value As TaskbarCoverage)
            _TaskbarCoverageObj = Value
        End Set
    End Property

    ''' <summary>
    ''' &amp;HA1 with &amp;H2 is a left click on the caption; swallowing it stops the user dragging
    ''' the window. The other listed system command is swallowed too.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If (m.Msg = &H112 AndAlso m.WParam.ToInt32() = &HF050) Then
        ElseIf (m.Msg = &HA1 AndAlso m.WParam.ToInt32() = &H2) Then
        Else
            MyBase.WndProc(m)
        End If
    End Sub
    ''' <summary>
    ''' Placement is decided once here, so changing CustomTaskbarCoverage afterwards does not move
    ''' or resize the form.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        If CustomTaskbarCoverage = TaskbarCoverage.Uncover Then
            ' The working area leaves out the taskbar; in a 1920x1040 area a 223x117 form lands at
            ' 1697, 923.
            Me.SetBounds(Screen.GetWorkingArea(Me).Right - Me.Width, Screen.GetWorkingArea(Me).Bottom - Me.Height, Me.Width, Me.Height)
        Else
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            Dim objRect As Rectangle = Screen.GetBounds(Me)
            Me.Location = objRect.Location
            Me.Size = objRect.Size
        End If
    End Sub


End Class
