''' <summary>
''' Turns link clicks into navigation: the back link calls ShowSetupPanel on whichever form hosts
''' the panel, and each tax link builds a new editor form and passes it to ShowChild on the host's
''' MDI parent, cast to FrmMain.
''' </summary>
Public Class TaxesPanel

    ''' <summary>
    ''' ShowSetupPanel is bound at run time through the Object cast, so a host without that method
    ''' fails with MissingMemberException only when the link is clicked.
    ''' </summary>
    Private Sub lnkBack_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBack.LinkClicked
        ' Either home menu (FrmMainMenu or FrmMainMenuClassic) hosts this panel.
        CType(Me.FindForm(), Object).ShowSetupPanel()
    End Sub

    Private Sub lnkConsumptionTaxes_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkConsumptionTaxes.LinkClicked
        Dim fm As New FrmConsumptionTax
        ' The host form's MdiParent must be a FrmMain for this cast to succeed.
        CType(Me.FindForm.MdiParent, FrmMain).ShowChild(fm)
    End Sub

    Private Sub lnkIncomeTaxes_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkIncomeTaxes.LinkClicked
        ' Each click passes a newly constructed form to ShowChild.
        CType(Me.FindForm.MdiParent, FrmMain).ShowChild(New FrmIncomeTax)
    End Sub

    Private Sub lnkCapitalGainsTaxes_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCapitalGainsTaxes.LinkClicked
        Dim fm As New FrmCapitalGainsRulesAndCalculationsEditor
        CType(Me.FindForm.MdiParent, FrmMain).ShowChild(fm)
    End Sub
End Class
