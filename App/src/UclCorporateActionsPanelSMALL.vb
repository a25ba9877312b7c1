''' <summary>
''' Shows a panel of links that opens corporate-action forms inside the main MDI window, or returns
''' to the manage-assets panel. Each handler reaches the host through the menu form passed to the
''' constructor, and the menu's MdiParent is cast to FrmMain to open the child forms.
''' </summary>
Public Class UclCorporateActionsPanelSMALL

    ''' <summary>
    ''' Set only by the menu-taking constructor; every link handler reads it.
    ''' </summary>
    Private objMenuReference As FrmMainMenu

    ''' <summary>
    ''' Leaves objMenuReference as Nothing, so the link handlers need the other constructor.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub New(ByRef argMenu As FrmMainMenu)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        objMenuReference = argMenu

    End Sub

    Private Sub lnklblBack_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblBack.LinkClicked

        objMenuReference.ShowManageAssetsPanel()

    End Sub

    Private Sub lnklblBonusUnits_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblBonusUnits.LinkClicked

        ' MdiParent is typed as Form, so it is converted here to FrmMain to reach ShowChild.
        Dim objMain As FrmMain = objMenuReference.MdiParent

        ' Each click hands ShowChild a newly constructed form.
        objMain.ShowChild(New FrmBonusUnits)

    End Sub

    Private Sub lnklblScripforScripRollovers_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblScripforScripRollovers.LinkClicked

        Dim objMain As FrmMain = objMenuReference.MdiParent

        objMain.ShowChild(New FrmScripForScrip)

    End Sub

    Private Sub lnklblSplitsandConsolidations_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblSplitsandConsolidations.LinkClicked

        Dim objMain As FrmMain = objMenuReference.MdiParent

        objMain.ShowChild(New FrmSplitConsolidation)

    End Sub

    Private Sub lnklblDemergers_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblDemergers.LinkClicked

        Dim objMain As FrmMain = objMenuReference.MdiParent

        objMain.ShowChild(New FrmDemerger())

    End Sub

    Private Sub lnklblCapitalReturns_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblCapitalReturns.LinkClicked

        Dim objMain As FrmMain = objMenuReference.MdiParent

        objMain.ShowChild(New FrmCapitalReturn)

    End Sub

    Private Sub pbxBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxBack.Click

        ' Reuses the Back link's handler, passing Nothing for both arguments, which that handler
        ' never reads.
        lnklblBack_LinkClicked(Nothing, Nothing)

    End Sub

End Class
