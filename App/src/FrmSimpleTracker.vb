''' <summary>
''' Shows progress as two text lines, a major and a minor task, plus an animation that steps through
''' images on each timer tick. The update methods set a label and repaint it at once, so callers
''' doing long work can report progress.
''' </summary>
Public Class FrmSimpleTracker


    ''' <summary>
    ''' Shared, so the animation position is kept across every instance of the form.
    ''' </summary>
    Private Shared _IntImageIndex As Int32 = 0
    Public Property ImageIndex() As Int32
        Get
            Return _IntImageIndex
        End Get
        Set(ByVal Value As Int32)
            _IntImageIndex = Value
        End Set
    End Property

    Public Property MajorTaskText() As String
        Get
            Return lblMajorTask.Text
        End Get
        Set(ByVal value As String)
            lblMajorTask.Text = value
        End Set
    End Property

    Public Property MinorTaskText() As String
        Get
            Return lblMinorTask.Text
        End Get
        Set(ByVal value As String)
            lblMinorTask.Text = value
        End Set
    End Property

    Public Sub UpdateMajorTask(ByVal ArgsStrMajorTaskText As String)

        MajorTaskText = ArgsStrMajorTaskText
        ' Refresh repaints now instead of waiting for the message loop.
        lblMajorTask.Refresh()

    End Sub

    Public Sub UpdateMinorTask(ByVal ArgsStrMinorTaskText As String)

        MinorTaskText = ArgsStrMinorTaskText
        lblMinorTask.Refresh()

    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Cycles the index 0 to 5, then back to 0; at 5 the next tick gives 0.
        If Not ImageIndex = 5 Then
            ImageIndex = ImageIndex + 1
        Else
            ImageIndex = 0
        End If
        PictureBox1.Image = ImageList1.Images(ImageIndex)
        PictureBox1.Refresh()
        System.Windows.Forms.Application.DoEvents()

    End Sub
End Class
