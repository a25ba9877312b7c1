' A compact navigation panel of link labels that passes each click to the main menu form it was
' given. Most links ask that menu to swap in another panel. The revaluation and depreciation links
' instead open a new child form through the menu's MDI parent, cast to FrmMain. The menu reference
' must come through the second constructor before any link is clicked.
Imports ManageInvest.Business

Public Class UclManageAssetsPanelSMALL
    ''' <summary>
    ''' Set only by the constructor that takes a menu; the parameterless constructor leaves it
    ''' Nothing, and every handler uses it without checking.
    ''' </summary>
    Dim objMenuReference As FrmMainMenu

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Keeps the caller's menu so that each link handler can call back into it to change what is
    ''' shown.
    ''' </summary>
    Public Sub New(ByRef argMenu As FrmMainMenu)

        ' This call is required by Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        objMenuReference = argMenu

    End Sub

    Private Sub lnklblCorporateActions_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblCorporateActions.LinkClicked
        objMenuReference.ShowCorporateActionsPanel()
    End Sub

    Private Sub lnklblAddPhysAsset_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblAddPhysAsset.LinkClicked
        objMenuReference.ShowAddPhysicalAssetListPanel()
    End Sub

    Private Sub lnklblAddFinAssets_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblAddFinAssets.LinkClicked
        objMenuReference.ShowAddFinancialAssetListPanel()
    End Sub

    Private Sub lnklblSellPhysAssets_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblSellPhysAssets.LinkClicked
        objMenuReference.ShowSellPhysicalAssetListPanel()
    End Sub

    Private Sub lnklblSellFinAssets_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblSellFinAssets.LinkClicked
        objMenuReference.ShowSellFinancialAssetListPanel()
    End Sub

    Private Sub lnklblAssetRevaluations_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblAssetRevaluations.LinkClicked
        Dim FrmChild As New FrmAssetRevaluation
        ' The menu's MdiParent must be a FrmMain for this CType to succeed. Each click creates a
        ' fresh form instance.
        CType(objMenuReference.MdiParent, FrmMain).ShowChild(FrmChild)
    End Sub

    Private Sub lnklblProcessDepreciation_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblProcessDepreciation.LinkClicked
        Dim FrmChild As New FrmProcessDepreciation
        CType(objMenuReference.MdiParent, FrmMain).ShowChild(FrmChild)
    End Sub

    Private Sub lnklblBack_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblBack.LinkClicked
        objMenuReference.ShowMainMenuPanel()
    End Sub

    Private Sub pbxBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxBack.Click
        ' The picture box reuses the Back link handler. Passing Nothing for sender and args works
        ' because that handler reads neither.
        lnklblBack_LinkClicked(Nothing, Nothing)
    End Sub
End Class
