''' <summary>
''' A setup navigation panel whose link labels either switch the main menu to another panel or open
''' a setup form as an MDI child window. Every handler works through the menu form passed to the
''' constructor. The taxes and back links call that form's panel methods. The other links cast its
''' MdiParent to FrmMain and pass it a new form instance. The picture box repeats the back link.
''' </summary>
Public Class UclSetupPanelSMALL

    ''' <summary>
    ''' Only the second constructor sets this, and every click handler dereferences it, so the panel
    ''' must be built with the menu form.
    ''' </summary>
    Dim objMenuReference As FrmMainMenu

#Region " CONSTRUCTORS "
    ''' <summary>
    ''' Leaves objMenuReference as Nothing.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    Public Sub New(ByRef argMenu As FrmMainMenu)

        'To hold BACK button to the main menu panel
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        objMenuReference = argMenu

    End Sub
#End Region

    Private Sub lnklblTaxes_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblTaxes.LinkClicked
        objMenuReference.ShowTaxesPanel()
    End Sub

    Private Sub lnklblBack_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblBack.LinkClicked
        objMenuReference.ShowMainMenuPanel()
    End Sub

    ''' <summary>
    ''' Each click creates a fresh form instance. The menu form must sit inside an MDI parent of
    ''' type FrmMain, or the cast or the ShowChild call throws.
    ''' </summary>
    Private Sub lnklblAllocationCats_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblAllocationCats.LinkClicked
        CType(objMenuReference.MdiParent, FrmMain).ShowChild(New FrmAssetAllocationList)
    End Sub

    Private Sub lnklblAssetClasses_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblAssetClasses.LinkClicked
        CType(objMenuReference.MdiParent, FrmMain).ShowChild(New FrmAssetClasses)
    End Sub

    Private Sub lnklblBankAccounts_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblBankAccounts.LinkClicked
        CType(objMenuReference.MdiParent, FrmMain).ShowChild(New FrmBankAccounts)
    End Sub

    Private Sub lnklblExchanges_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblExchanges.LinkClicked
        CType(objMenuReference.MdiParent, FrmMain).ShowChild(New FrmExchanges)
    End Sub

    Private Sub lnklblBusinessCards_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblBusinessCards.LinkClicked
        CType(objMenuReference.MdiParent, FrmMain).ShowChild(New FrmBusinessCards)
    End Sub

    Private Sub lnklblGeneralLedger_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblGeneralLedger.LinkClicked
        CType(objMenuReference.MdiParent, FrmMain).ShowChild(New FrmGeneralLedger)
    End Sub
    Private Sub pbxBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxBack.Click
        ' Passing Nothing works because the back handler ignores sender and e.
        lnklblBack_LinkClicked(Nothing, Nothing)
    End Sub
End Class
