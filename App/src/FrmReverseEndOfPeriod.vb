''' <summary>
''' Lists the current entity's end of period rollovers as one row control each inside a panel.
''' LoadLines rebuilds the panel on every activation, sorts a copy of the rollovers and stacks one
''' row per rollover, passing each row only the rollover's ID.
''' </summary>
Public Class FrmReverseEndOfPeriod

    Private mblnNoRolloversMessageShown As Boolean = False

    ''' <summary>
    ''' This runs on every activation, so the list picks up reversals made elsewhere. With no
    ''' rollovers, the message is shown once until rollovers become available again.
    ''' </summary>
    Private Sub FrmReverseEndOfPeriod_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        LoadLines()
    End Sub

    Private Sub FrmReverseEndOfPeriod_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "RolloverReversals.htm")
    End Sub

    Public Sub LoadLines()
        Dim objReverseEndOfPeriodLine As ReverseEndOfPeriodRolloverLine
        ' Disposing a child removes it from the panel's collection, so walking backwards keeps the
        ' remaining indices valid.
        For intIndex As Integer = Me.pnlRollovers.Controls.Count - 1 To 0 Step -1
            Me.pnlRollovers.Controls(intIndex).Dispose()
        Next
        Me.pnlRollovers.Controls.Clear()

        ' Copying into a new ArrayList lets the sort reorder this list without touching the
        ' entity's own collection.
        Dim arlRollovers As New ArrayList(GlobalValues.CurrentEntity.EndOfPeriodCollection.Items)
        ' The sort uses EndOfPeriod's own ordering, so each item must be comparable or the sort
        ' throws.
        arlRollovers.Sort()
        If arlRollovers.Count = 0 Then
            If Not mblnNoRolloversMessageShown Then
                mblnNoRolloversMessageShown = True
                MessageBox.Show("There are no end of period rollovers available for reversal.", "No rollovers to reverse", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Exit Sub
        End If
        mblnNoRolloversMessageShown = False
        For Each objEndOfPeriod As EndOfPeriod In arlRollovers
            objReverseEndOfPeriodLine = New ReverseEndOfPeriodRolloverLine
            objReverseEndOfPeriodLine.EndOfPeriodID = objEndOfPeriod.ID
            ' Count is read before Add, so rows sit 65 pixels apart: the third rollover is placed
            ' at y = 2 * 65 = 130.
            objReverseEndOfPeriodLine.Location = New Point(0, pnlRollovers.Controls.Count * 65)

            Me.pnlRollovers.Controls.Add(objReverseEndOfPeriodLine)
        Next
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class
