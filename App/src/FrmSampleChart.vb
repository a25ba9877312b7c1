''' <summary>
''' Form whose only coded behavior is closing itself when its exit button is clicked.
''' </summary>
Public Class FrmSampleChart

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class
