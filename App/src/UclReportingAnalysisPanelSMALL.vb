''' <summary>
''' Shows links that open reporting and analysis windows inside the main MDI window. Each link
''' handler creates a new form and passes it to ShowChild on the FrmMain that is the MDI parent of
''' the stored menu form. The income and expense links share one form class and differ only in the
''' AnalysisMode set before showing. The back link and the back picture both return the menu to its
''' main panel. The handlers rely on the menu reference set by the argument constructor.
''' </summary>
Public Class UclReportingAnalysisPanelSMALL

    ''' <summary>
    ''' Menu form hosting this panel; its MdiParent must be a FrmMain for the casts in the handlers
    ''' to succeed.
    ''' </summary>
    Dim objMenuReference As FrmMainMenu
    ''' <summary>
    ''' Leaves objMenuReference as Nothing, so only the other constructor prepares the panel for
    ''' link clicks.
    ''' </summary>
    Sub New()
        InitializeComponent()
    End Sub
    Sub New(ByRef argMenu As FrmMainMenu)
        InitializeComponent()
        objMenuReference = argMenu
    End Sub
    Private Sub lnklblTransactionReporter_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblTransactionReporter.LinkClicked
        ' Each click builds a fresh form instance and hands it to ShowChild.
        CType(objMenuReference.MdiParent, FrmMain).ShowChild(New FrmTransactionReporter)
    End Sub

    Private Sub lnklblReportTool_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblReportTool.LinkClicked
        CType(objMenuReference.MdiParent, FrmMain).ShowChild(New FrmReportTool)
    End Sub

    Private Sub lnklblYieldAnalysis_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblYieldAnalysis.LinkClicked
        CType(objMenuReference.MdiParent, FrmMain).ShowChild(New FrmYieldAnalysis)
    End Sub

    Private Sub lnklblYieldGraphs_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblYieldGraphs.LinkClicked
        CType(objMenuReference.MdiParent, FrmMain).ShowChild(New FrmYieldGraphs)
    End Sub

    Private Sub lnklblIncomeAnalysis_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblIncomeAnalysis.LinkClicked
        Dim frmIncomeAnalysis As New FrmIncomeAndExpensesAnalysis
        ' AnalysisMode is set before ShowChild so the form opens already in income mode.
        frmIncomeAnalysis.AnalysisMode = AnalysisMode.Income
        CType(objMenuReference.MdiParent, FrmMain).ShowChild(frmIncomeAnalysis)
    End Sub
    Private Sub lnklblBack_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblBack.LinkClicked
        objMenuReference.ShowMainMenuPanel()
    End Sub

    Private Sub lnklblMarketValues_LinkClicked_1(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblMarketValues.LinkClicked
        CType(objMenuReference.MdiParent, FrmMain).ShowChild(New FrmMarketValue)
    End Sub

    Private Sub lnklblExpenseAnalysis_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblExpenseAnalysis.LinkClicked
        Dim frmIncomeAnalysis As New FrmIncomeAndExpensesAnalysis
        frmIncomeAnalysis.AnalysisMode = AnalysisMode.Expense
        CType(objMenuReference.MdiParent, FrmMain).ShowChild(frmIncomeAnalysis)
    End Sub

    Private Sub pbxBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxBack.Click
        ' Reuses the back link handler; passing Nothing works because that handler never reads its
        ' arguments.
        lnklblBack_LinkClicked(Nothing, Nothing)
    End Sub
End Class
