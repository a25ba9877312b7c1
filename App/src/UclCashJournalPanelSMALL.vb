''' <summary>
''' A side panel of link labels for cash and journal work. Each link builds a new form and passes it
''' to the ShowChild method of the FrmMain that is the menu form's MDI parent, so it opens inside
''' the main window. The back link and back picture instead tell the menu form to show its main menu
''' panel again.
''' </summary>
Public Class UclCashJournalPanelSMALL

    ''' <summary>
    ''' Every handler goes through this menu form, so it must be set and its MdiParent must be an
    ''' FrmMain before any link is clicked.
    ''' </summary>
    Private objMenuReference As FrmMainMenu

    ''' <summary>
    ''' This designer constructor leaves the menu reference unset, so the links only work on panels
    ''' built with the other constructor.
    ''' </summary>
    Public Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
    End Sub

    Public Sub New(ByRef argMenu As FrmMainMenu)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        objMenuReference = argMenu

    End Sub

    Private Sub lnklblCashPayments_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblCashPayments.LinkClicked
        ' Each click creates a fresh form rather than reusing an open one. The empty string is
        ' passed to the form's constructor as it stands.
        CType(objMenuReference.MdiParent, FrmMain).ShowChild(New FrmCashPayment(""))
    End Sub

    Private Sub lnklblCashReceipts_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblCashReceipts.LinkClicked
        CType(objMenuReference.MdiParent, FrmMain).ShowChild(New FrmCashReceipt(""))
    End Sub

    Private Sub lnklblGeneralJournals_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblGeneralJournals.LinkClicked
        CType(objMenuReference.MdiParent, FrmMain).ShowChild(New FrmGeneralJournal(""))
    End Sub

    Private Sub lnklblBatchJournals_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblBatchJournals.LinkClicked
        CType(objMenuReference.MdiParent, FrmMain).ShowChild(New BatchJournalEntry)
    End Sub


    Private Sub lnklblTransactionTemplates_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblTransactionTemplates.LinkClicked
        CType(objMenuReference.MdiParent, FrmMain).ShowChild(New FrmTransactionTemplates)
    End Sub

    Private Sub lnklblBack_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblBack.LinkClicked
        objMenuReference.ShowMainMenuPanel()
    End Sub

    Private Sub lnklblBankTransfers_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblBankTransfers.LinkClicked
        CType(objMenuReference.MdiParent, FrmMain).ShowChild(New FrmBankTransfer)
    End Sub

    Private Sub pbxBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxBack.Click
        ' The picture reuses the back link's handler, which reads neither argument, so passing
        ' Nothing for both works.
        lnklblBack_LinkClicked(Nothing, Nothing)
    End Sub

End Class
