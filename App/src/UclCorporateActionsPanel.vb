''' <summary>
''' Panel of link labels for corporate actions. The Back link sends the owning menu back to its
''' manage-assets panel. Each other link builds a new form for one action and passes it to ShowChild
''' on the menu's objReference, so every handler depends on the stored menu reference.
''' </summary>
Public Class UclCorporateActionsPanel


    ''' <summary>
    ''' Set only by the argMenu constructor; the parameterless one leaves it Nothing, so any link
    ''' click needs the panel built with a menu.
    ''' </summary>
    Dim objMenuReference As FrmMainMenuClassic

#Region "Controller for Corporate Actions Panel Control"

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Keeps the caller's menu so link handlers can reach its panels and objReference.
    ''' </summary>
    Sub New(ByRef argMenu As FrmMainMenuClassic)
        InitializeComponent()
        objMenuReference = argMenu
    End Sub

#End Region

#Region "Corporate Actions Panel Menu Events"

    Private Sub lnklblBack_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblBack.LinkClicked
        objMenuReference.ShowManageAssetsPanel()
    End Sub
    Private Sub lnklblBonusUnits_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblBonusUnits.LinkClicked

        ' Each click creates a new form instance rather than reusing an earlier one.
        Dim objBonusUnits As New FrmBonusUnits
        objMenuReference.objReference.ShowChild(objBonusUnits)

    End Sub

    Private Sub lnklblScrip4Scrip_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblScrip4Scrip.LinkClicked

        Dim frmScrip4Scrip As New FrmScripForScrip
        objMenuReference.objReference.ShowChild(frmScrip4Scrip)

    End Sub

    Private Sub lnklblSplitsandConsol_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblSplitsandConsol.LinkClicked

        Dim objSplitConsolidation As New FrmSplitConsolidation
        objMenuReference.objReference.ShowChild(objSplitConsolidation)

    End Sub

    Private Sub lnklblDemerger_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblDemerger.LinkClicked

        Dim objDemerger As New FrmDemerger
        objMenuReference.objReference.ShowChild(objDemerger)

    End Sub

    Private Sub lnklblCapitalReturn_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblCapitalReturn.LinkClicked

        Dim objCapitalReturn As New FrmCapitalReturn
        objMenuReference.objReference.ShowChild(objCapitalReturn)

    End Sub

#End Region

End Class
