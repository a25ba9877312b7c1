''' <summary>
''' Front menu whose links each ask the hosting main menu form to show one topic panel, and every
''' handler follows the same pattern.
''' </summary>
Public Class FrontPanel

    Private Sub lnkStrategyAndPlanning_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkStrategyAndPlanning.LinkClicked
        ' FindForm walks up to the form that contains this panel, so the panel must sit inside an
        ' FrmMainMenu when clicked, otherwise the cast or the ShowTopic call throws.
        CType(Me.FindForm(), FrmMainMenu).ShowTopic(New TargetAllocationsPanel)
    End Sub

    Private Sub lnkManagingAssets_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkManagingAssets.LinkClicked
        ' Each click constructs a new panel instance rather than reusing an earlier one.
        CType(Me.FindForm(), FrmMainMenu).ShowTopic(New ManageAssetsPanel)
    End Sub

    Private Sub lnkManagingCash_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkManagingCash.LinkClicked
        CType(Me.FindForm(), FrmMainMenu).ShowTopic(New ManageCashPanel)
    End Sub

    Private Sub lnkReportingAndAnalysis_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkReportingAndAnalysis.LinkClicked
        CType(Me.FindForm(), FrmMainMenu).ShowTopic(New ReportingAndAnalysisPanel)
    End Sub

    Private Sub lnkSetup_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSetup.LinkClicked
        ' Adding a link means adding a handler of this same shape with its own panel type.
        CType(Me.FindForm(), FrmMainMenu).ShowTopic(New SetupPanel)
    End Sub

End Class
