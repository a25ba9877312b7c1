''' <summary>
''' A compact main-menu panel that turns each link or icon click into a request to the owning
''' FrmMainMenu to show one area's panel. Each link handler calls one Show method on the stored form
''' reference, and each picture box reuses its link's handler. The form reference is set only by the
''' constructor that takes it, so that constructor must be used for clicks to reach a form.
''' </summary>
Public Class UclMainMenuPanelSMALL

#Region "Declarations"

    ''' <summary>
    ''' Every click handler calls through this reference, so it is Nothing, and clicks reach no
    ''' form, if the parameterless constructor was used.
    ''' </summary>
    Private objMenuReference As FrmMainMenu

#End Region

#Region "Constructor"

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Keeps the passed form so each link can ask it to show the matching panel.
    ''' </summary>
    Public Sub New(ByRef argMenu As FrmMainMenu)

        ' This call is required by the Windows Form Designer.
        ' Add any initialization after the InitializeComponent() call.
        InitializeComponent()

        objMenuReference = argMenu

    End Sub

#End Region 'constructors

#Region "Manage Assets Links"
    ''' <summary>
    ''' Each link handler ignores its sender and event args and only delegates to the form.
    ''' </summary>
    Private Sub lnklblManageAssetsSMALL_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblManageAssetsSMALL.LinkClicked
        objMenuReference.ShowManageAssetsPanel()
    End Sub

    Private Sub lnklblCashJournalProcSMALL_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblCashJournalProcSMALL.LinkClicked
        objMenuReference.ShowCashJournalPanel()
    End Sub

    Private Sub lnklblReportAnalysisSMALL_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblReportAnalysisSMALL.LinkClicked
        objMenuReference.ShowReportingAnalysisPanel()
    End Sub

    Private Sub lnklblStrategyAdminSMALL_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblStrategyAdminSMALL.LinkClicked
        objMenuReference.ShowStrategyAdminPanel()
    End Sub

    Private Sub lnklblSetup_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblSetup.LinkClicked
        objMenuReference.ShowSetupPanel()
    End Sub
#End Region 'Manage Assets Links

#Region "Tuck in Buttons"

    ''' <summary>
    ''' Icons pass Nothing for sender and args, which the link handlers never read, so an icon and
    ''' its link always do the same thing.
    ''' </summary>
    Private Sub pbxCashAndJournal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxCashAndJournal.Click
        lnklblCashJournalProcSMALL_LinkClicked(Nothing, Nothing)
    End Sub

    Private Sub pbxManageAssets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxManageAssets.Click
        lnklblManageAssetsSMALL_LinkClicked(Nothing, Nothing)
    End Sub

    Private Sub pbxReportingAndAnalysis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxReportingAndAnalysis.Click
        lnklblReportAnalysisSMALL_LinkClicked(Nothing, Nothing)
    End Sub

    Private Sub pbxStrategyAndAdmin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxStrategyAndAdmin.Click
        lnklblStrategyAdminSMALL_LinkClicked(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' The Setup icon takes the same path as the Setup link.
    ''' </summary>
    Private Sub pbxSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxSetup.Click
        lnklblSetup_LinkClicked(Nothing, Nothing)
    End Sub

#End Region 'Tuck in Buttons

End Class
