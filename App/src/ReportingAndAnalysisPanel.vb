''' <summary>
''' Navigation panel: the back link replaces the hosting FrmMainMenu's topic with a new FrontPanel,
''' and the transaction link opens a fresh FrmTransactionReporter through the MDI parent.
''' </summary>
Public Class ReportingAndAnalysisPanel

    Private Sub lnkBack_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        DirectCast(Me.FindForm(), FrmMainMenu).ShowTopic(New FrontPanel)
    End Sub
    Private Sub lnkTransactionReporter_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTransactionReporter.LinkClicked
        Dim objTransactionReporter As New FrmTransactionReporter
        ' Requires the hosting form to have an FrmMain MDI parent; otherwise the cast or call
        ' fails.
        CType(Me.FindForm.MdiParent, FrmMain).ShowChild(objTransactionReporter)
    End Sub

End Class
