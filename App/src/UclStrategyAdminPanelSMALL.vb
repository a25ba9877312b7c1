''' <summary>
''' A user control of links that open strategy-related forms as new children of the menu form's MDI
''' parent, or send the user back to the menu's main panel.
''' </summary>
Public Class UclStrategyAdminPanelSMALL
    ''' <summary>
    ''' Set only by the constructor that takes a menu, and every link handler reads it to reach the
    ''' menu and its MDI parent.
    ''' </summary>
    Dim objMenuReference As FrmMainMenu

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByRef argMenu As FrmMainMenu)
        InitializeComponent()
        objMenuReference = argMenu
    End Sub

    Private Sub lnklblDefineAssetAllocations_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblDefineAssetAllocations.LinkClicked
        ' CType needs the menu's MdiParent to be a FrmMain, or the cast throws. Each click builds
        ' a fresh form instance rather than reusing an open one.
        CType(objMenuReference.MdiParent, FrmMain).ShowChild(New FrmDefineTarget)
    End Sub

    Private Sub lnklblCompareTargetstoActual_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblCompareTargetstoActual.LinkClicked
        CType(objMenuReference.MdiParent, FrmMain).ShowChild(New FrmAllocationTargetCheck)
    End Sub

    Private Sub lnklblGICSTargets_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblGICSTargets.LinkClicked
        CType(objMenuReference.MdiParent, FrmMain).ShowChild(New FrmGICSTarget)
    End Sub

    Private Sub lnklblCompareGICStoActual_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblCompareGICStoActual.LinkClicked
        CType(objMenuReference.MdiParent, FrmMain).ShowChild(New FrmCompareGICSTarget)
    End Sub

    Private Sub lnklblMinutes_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblMinutes.LinkClicked
        CType(objMenuReference.MdiParent, FrmMain).ShowChild(New FrmMinutes)
    End Sub

    Private Sub lnklblBack_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblBack.LinkClicked
        ' Returning is delegated to the menu, which swaps its own panel back.
        objMenuReference.ShowMainMenuPanel()
    End Sub


    Private Sub pbxBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxBack.Click
        ' The picture box reuses the Back link's handler, passing Nothing because that handler
        ' never reads its arguments.
        lnklblBack_LinkClicked(Nothing, Nothing)
    End Sub
End Class
