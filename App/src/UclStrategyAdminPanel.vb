''' <summary>
''' Navigation panel whose link labels each build a new form and pass it to ShowChild on the owning
''' menu's objReference, while the back link asks that menu to show its main menu panel. The menu is
''' stored once at construction and shared by every handler, so the panel must be built with the
''' constructor that takes the menu.
''' </summary>
Public Class UclStrategyAdminPanel

    ''' <summary>
    ''' Assigned only by the menu-taking constructor; with the parameterless one it stays Nothing
    ''' and every link click fails when dereferencing it.
    ''' </summary>
    Dim objMenuReference As FrmMainMenuClassic

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Sub New(ByRef argMenu As FrmMainMenuClassic)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        objMenuReference = argMenu
    End Sub

    Private Sub lnklblBack_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblBack.LinkClicked
        ' Control returns to the owning menu, which decides which panel replaces this one.
        objMenuReference.ShowMainMenuPanel()
    End Sub

    Private Sub lnklblTargetAssetAll_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblTargetAssetAll.LinkClicked
        ' Each click builds a fresh form instance, so repeated clicks hand ShowChild a new form
        ' every time.
        Dim objFrmChildAsset As New FrmDefineTarget
        objMenuReference.objReference.ShowChild(objFrmChildAsset)
    End Sub

    Private Sub lnklblTargetGICSAll_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblTargetGICSAll.LinkClicked
        Dim objFrmChildGICS As New FrmGICSTarget
        objMenuReference.objReference.ShowChild(objFrmChildGICS)
    End Sub

    Private Sub lnklblMinutes_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblMinutes.LinkClicked
        Dim objFrmChildInvest As New FrmMinutes
        objMenuReference.objReference.ShowChild(objFrmChildInvest)
    End Sub

    Private Sub lnklblCompareTargetActual_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblCompareTargetActual.LinkClicked
        Dim objFrmChildAAGA As New FrmAllocationTargetCheck
        objMenuReference.objReference.ShowChild(objFrmChildAAGA)
    End Sub

    Private Sub lnklblCompareGICSTargets_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblCompareGICSTargets.LinkClicked
        Dim objFrmChildGICSCom As New FrmCompareGICSTarget
        objMenuReference.objReference.ShowChild(objFrmChildGICSCom)
    End Sub
End Class
