''' <summary>
''' A user control of link labels that works as a navigation menu: each handled link click calls a
''' Show method for one panel on the FrmMainMenuClassic instance given to the constructor, so the
''' host form, not this control, decides how panels are swapped.
''' </summary>
Public Class UclMainMenuPanel

#Region "Variables - Form level variables, private"
    ''' <summary>
    ''' Host menu form that receives every navigation request; only the second constructor assigns
    ''' it.
    ''' </summary>
    Private objMenuReference As FrmMainMenuClassic
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Leaves the host reference as Nothing, so the link handlers have no form to forward to.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    Public Sub New(ByRef argMenu As FrmMainMenuClassic)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        objMenuReference = argMenu
    End Sub
#End Region

    ''' <summary>
    ''' Each handler ignores sender and e and passes no arguments; the host form does all panel
    ''' switching.
    ''' </summary>
    Private Sub lnklblManageAssets_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblManageAssets.LinkClicked
        objMenuReference.ShowManageAssetsPanel()
    End Sub

    Private Sub lnklblCashJournal_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblCashJournal.LinkClicked
        objMenuReference.ShowCashJournalPanel()
    End Sub

    Private Sub lnklblReporting_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblReporting.LinkClicked
        objMenuReference.ShowReportingAnalysisPanel()
    End Sub

    Private Sub lnklblStrategy_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblStrategy.LinkClicked
        objMenuReference.ShowStrategyAdminPanel()
    End Sub

    Private Sub lnklblSetup_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblSetup.LinkClicked
        objMenuReference.ShowSetupPanel()
    End Sub

    Private Sub lnklblClose_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' Closes whichever form contains this control.
        Me.FindForm.Close()
    End Sub

End Class
