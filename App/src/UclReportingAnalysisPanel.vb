''' <summary>
''' Presents link labels that send the user to reporting and analysis forms. Each link handler
''' builds a new form and passes it to ShowChild on the stored menu's objReference, while the Back
''' link asks the menu to show its main panel. Every handler uses the menu reference, so the panel
''' needs the constructor that takes the menu.
''' </summary>
Public Class UclReportingAnalysisPanel
    ''' <summary>
    ''' Set only by the second constructor; every link handler dereferences it.
    ''' </summary>
    Dim objMenuReference As FrmMainMenuClassic


    ''' <summary>
    ''' Leaves objMenuReference as Nothing, so no link handler can run against it.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()

    End Sub


    Public Sub New(ByRef argMenu As FrmMainMenuClassic)
        MyBase.New()

        InitializeComponent()

        objMenuReference = argMenu

    End Sub

    Private Sub lnklblBack_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblBack.LinkClicked
        objMenuReference.ShowMainMenuPanel()
    End Sub

    Private Sub lnklblReportTool_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblReportTool.LinkClicked
        ' Each click constructs a separate form instance before handing it over.
        Dim objFrm As New FrmReportTool()
        objMenuReference.objReference.ShowChild(objFrm)
    End Sub

    Private Sub lnklblTransactionReporter_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblTransactionReporter.LinkClicked
        Dim objFrm As New FrmTransactionReporter()
        objMenuReference.objReference.ShowChild(objFrm)
    End Sub

    Private Sub lnklblYieldAnalysis_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblYieldAnalysis.LinkClicked
        Dim objFrm As New FrmYieldAnalysis()
        objMenuReference.objReference.ShowChild(objFrm)
    End Sub

    Private Sub lnklblYieldGraphs_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblYieldGraphs.LinkClicked
        Dim objFrm As New FrmYieldGraphs()
        objMenuReference.objReference.ShowChild(objFrm)
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to lnklblMarketValue and opens FrmMarketValue.
    ''' </summary>
    Private Sub lnklblInvestStrategy_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblMarketValue.LinkClicked
        Dim objFrm As New FrmMarketValue()
        objMenuReference.objReference.ShowChild(objFrm)
    End Sub
End Class
