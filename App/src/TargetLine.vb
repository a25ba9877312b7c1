' Relays text edits in two child input boxes to the container as parameterless events: percentage
' edits raise TargetChanged, and tolerance edits raise Testing.
Option Strict On
Option Explicit On 


Public Class TargetLine

    Public Event TargetChanged()
    Public Event Testing()

    Private Sub TargetLine_Load(ByVal sender As Object, _
                                ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub dtxPercentage_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtxPercentage.TextChanged
        RaiseEvent TargetChanged()
    End Sub

    ''' <summary>
    ''' This fires on every keystroke, not only when editing ends.
    ''' </summary>
    Private Sub dtxTolerance_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtxTolerance.TextChanged
        RaiseEvent Testing()
    End Sub
End Class
