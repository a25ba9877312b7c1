''' <summary>
''' Serves as a navigation panel of link labels for cash and journal work. Each link except Back
''' builds a new form and hands it to ShowChild on the stored menu's objReference, while Back asks
''' that menu to show its main panel. Every handler reads objMenuReference, so the panel must be
''' created through the constructor that takes the menu.
''' </summary>
Public Class UclCashJournalPanel

    ''' <summary>
    ''' Stays Nothing when the parameterless constructor is used.
    ''' </summary>
    Dim objMenuReference As FrmMainMenuClassic

    Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Only the reference is stored, so ByRef has no further effect here.
    ''' </summary>
    Sub New(ByRef argMenu As FrmMainMenuClassic)
        InitializeComponent()
        objMenuReference = argMenu
    End Sub

    Private Sub lnklblBack_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblBack.LinkClicked
        objMenuReference.ShowMainMenuPanel()
    End Sub

    Private Sub lnklblCashPayments_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblCashPayments.LinkClicked
        Dim objFrmCashPayment As New FrmCashPayment("")
        objMenuReference.objReference.ShowChild(objFrmCashPayment)
    End Sub

    Private Sub lnklblCashReceipts_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblCashReceipts.LinkClicked
        Dim objFrmCashReceipt As New FrmCashReceipt("")
        objMenuReference.objReference.ShowChild(objFrmCashReceipt)
    End Sub

    Private Sub lnklblGeneralJournals_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblGeneralJournals.LinkClicked
        Dim objFrmGeneralJournal As New FrmGeneralJournal("")
        objMenuReference.objReference.ShowChild(objFrmGeneralJournal)
    End Sub

    ''' <summary>
    ''' Raised by clicks on lnklblStrategy.
    ''' </summary>
    Private Sub lnklblBatchJournal_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblStrategy.LinkClicked
        Dim frmBatchJournal As New BatchJournalEntry()
        objMenuReference.objReference.ShowChild(frmBatchJournal)
    End Sub

    Private Sub lnklblTransactionTemp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblTransactionTemp.LinkClicked
        ' Unlike the forms above, this one is built without an argument.
        Dim objFrmTransactionTemplates As New FrmTransactionTemplates
        objMenuReference.objReference.ShowChild(objFrmTransactionTemplates)

    End Sub
End Class
