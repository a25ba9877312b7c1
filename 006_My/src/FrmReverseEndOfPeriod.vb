Public Class FrmReverseEndOfPeriod

    ''' <summary>
    ''' This runs on every activation, so the list picks up reversals made elsewhere. With no
    ''' rollovers, the message reappears each time.
    ''' </summary>
    Private Sub FrmReverseEndOfPeriod_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        LoadLines()
    End Sub

    Private Sub FrmReverseEndOfPeriod_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "RolloverReversals.htm")
    End Sub

    Public Sub LoadLines()
        Dim objReverseEndOfPeriodLine As ReverseEndOfPeriodRolloverLine
        Me.pnlRollovers.Controls.Clear()

        ' Sorting a copy leaves the entity's collection order untouched. Each element must
        ' implement IComparable.
        Dim arlRollovers As New ArrayList(GlobalValues.CurrentEntity.EndOfPeriodCollection.Items)
        arlRollovers.Sort()
        If arlRollovers.Count = 0 Then
            MessageBox.Show("There are no end of period rollovers available for reversal.", "No rollovers to reverse", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        For Each objEndOfPeriod As EndOfPeriod In arlRollovers
            objReverseEndOfPeriodLine = New ReverseEndOfPeriodRolloverLine
            objReverseEndOfPeriodLine.EndOfPeriodID = objEndOfPeriod.ID
            ' Count before Add is this line's index, so rows sit 65 pixels apart, with the third
            ' at y=130.
            objReverseEndOfPeriodLine.Location = New Point(0, pnlRollovers.Controls.Count * 65)

            Me.pnlRollovers.Controls.Add(objReverseEndOfPeriodLine)
        Next
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class
