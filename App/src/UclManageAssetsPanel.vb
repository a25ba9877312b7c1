''' <summary>
''' Acts as a navigation panel of asset-task links. Each link handler either asks the stored main
''' menu form to switch to another panel or builds a new form and passes it to the menu's
''' objReference.ShowChild. Every handler goes through the stored menu, so the control must be
''' created with the constructor that receives it.
''' </summary>
Public Class UclManageAssetsPanel
    Inherits System.Windows.Forms.UserControl
    ''' <summary>
    ''' Set only by the constructor that takes the menu. It stays Nothing when the parameterless
    ''' constructor is used.
    ''' </summary>
    Dim objMenuReference As FrmMainMenuClassic

    ''' <summary>
    ''' Leaves objMenuReference unset, so the links can't be used on an instance built this way.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub New(ByRef argMenu As FrmMainMenuClassic)
        'Constructor taking the Menu reference as parameter from the BP Panel
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        objMenuReference = argMenu
    End Sub

    Private Sub lnklblBack_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblBack.LinkClicked
        objMenuReference.ShowMainMenuPanel()

    End Sub

    Private Sub lnklblCorporateActions_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblCorporateActions.LinkClicked
        objMenuReference.ShowCorporateActionsPanel()

    End Sub

    Private Sub lnklblAssetReval_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblAssetReval.LinkClicked

        ' A new revaluation form is created on every click, so repeated clicks pass separate
        ' instances to ShowChild.
        Dim objAssetRevaluation As FrmAssetRevaluation
        objAssetRevaluation = New FrmAssetRevaluation()
        objMenuReference.objReference.ShowChild(objAssetRevaluation)

    End Sub

    Private Sub lnklblProcessDepreciation_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblProcessDepreciation.LinkClicked
        ' Follows the same pattern as the revaluation link: a new depreciation form for each
        ' click, opened through the menu's objReference.
        Dim objProcessDepr As FrmProcessDepreciation
        objProcessDepr = New FrmProcessDepreciation()
        objMenuReference.objReference.ShowChild(objProcessDepr)

    End Sub

    Private Sub lnklblAddManagePhysicalAssets_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblAddManagePhysicalAssets.LinkClicked
        ' The add/manage and sell links only switch panels inside the menu form and open no
        ' separate form.
        objMenuReference.ShowAddPhysicalAssetListPanel()
    End Sub

    Private Sub lnklblAddManageFinancialAssets_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblAddManageFinancialAssets.LinkClicked
        objMenuReference.ShowAddFinancialAssetListPanel()
    End Sub

    Private Sub lnklblSellPhysicalAssets_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblSellPhysicalAssets.LinkClicked
        objMenuReference.ShowSellPhysicalAssetListPanel()
    End Sub

    Private Sub lnklblSellFinancialAssets_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblSellFinancialAssets.LinkClicked
        objMenuReference.ShowSellFinancialAssetListPanel()
    End Sub
End Class
