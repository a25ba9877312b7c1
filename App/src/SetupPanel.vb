''' <summary>
''' Serves as a setup menu of links, each of which either replaces the current topic panel inside
''' the host FrmMainMenu or opens a setup form as an MDI child of the FrmMain window that owns that
''' menu. Every handler finds its host by walking up from this panel with FindForm, so the panel
''' must be placed on a form before any link is clicked.
''' </summary>
Public Class SetupPanel

    Private Sub lnkBack_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' Swaps in a new FrontPanel through the host menu's ShowTopic. If the containing form is
        ' not a FrmMainMenu, CType throws InvalidCastException.
        CType(Me.FindForm, FrmMainMenu).ShowTopic(New FrontPanel)
    End Sub

    Private Sub lnkTaxes_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        CType(Me.FindForm, FrmMainMenu).ShowTopic(New TaxesPanel)
    End Sub


    Private Sub lnkGLAccounts_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGLAccounts.LinkClicked
        ' Each click creates a fresh FrmGeneralLedger instance. It is handed to FrmMain.ShowChild,
        ' so the menu form's MdiParent must be a FrmMain. A null MdiParent leads to a
        ' NullReferenceException.
        Dim glAcctsForm As New FrmGeneralLedger
        CType(Me.FindForm.MdiParent, FrmMain).ShowChild(glAcctsForm)
    End Sub

    Private Sub lnkAddFinancialAssets_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddFinancialAssets.LinkClicked
        Dim bankAccountsForm As New FrmBankAccounts
        CType(Me.FindForm.MdiParent, FrmMain).ShowChild(bankAccountsForm)
    End Sub

    Private Sub lnkAssetClasses_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAssetClasses.LinkClicked
        Dim assetClassesForm As New FrmAssetClasses
        CType(Me.FindForm.MdiParent, FrmMain).ShowChild(assetClassesForm)
    End Sub

    Private Sub lnkAssetAllocationCategories_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAssetAllocationCategories.LinkClicked
        Dim assetAllocationForm As New FrmAssetAllocationList
        CType(Me.FindForm.MdiParent, FrmMain).ShowChild(assetAllocationForm)
    End Sub

    Private Sub lnkExchanges_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkExchanges.LinkClicked
        Dim exch As New FrmExchanges
        CType(Me.FindForm.MdiParent, FrmMain).ShowChild(exch)
    End Sub

    Private Sub lnkBusinessCards_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBusinessCards.LinkClicked
        Dim busCards As New FrmBusinessCards
        ' The same pattern as the links above applies here, so each click creates its own
        ' FrmBusinessCards.
        CType(Me.FindForm.MdiParent, FrmMain).ShowChild(busCards)
    End Sub

End Class
