Public Class FrmDateSelector

    Private Sub MthCalender_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MthCalender.DateChanged

    End Sub
    Dim objRefControl As DateControl


    ''' <summary>
    ''' Initialisation of reference control
    ''' </summary>
    ''' <param name="ArgRefControl">Reference Control</param>
    ''' <remarks></remarks>

    Public Sub New(ByRef ArgRefControl As DateControl)
        InitializeComponent()
        objRefControl = ArgRefControl
    End Sub


    ''' <summary>
    ''' Only SelectionStart is used, so a dragged range writes just its first day, and the popup
    ''' closes after any selection.
    ''' </summary>
    Private Sub MthCalender_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MthCalender.DateSelected
        Dim dateOfCalender As DateTime = MthCalender.SelectionStart
        ' With no reference control the chosen date is dropped and the popup just closes.
        If objRefControl IsNot Nothing Then objRefControl.DateValue = dateOfCalender
        Me.Close()
    End Sub
End Class
