''' <summary>
''' Panel of links shown as a topic inside FrmMainMenu. It keeps no state of its own; each link only
''' opens another view.
''' </summary>
Public Class FinancialAssetUtilitiesPanel

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub lnkBack_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBack.LinkClicked
        ' The hosting form must be a FrmMainMenu, or this cast throws. If the panel sits on no
        ' form, FindForm returns Nothing and the call fails.
        CType(Me.FindForm(), FrmMainMenu).ShowTopic(New ManageAssetsPanel)
    End Sub

    ''' <summary>
    ''' Every tool link needs the menu form to have an FrmMain as its MdiParent. Without one the
    ''' cast yields Nothing and ShowChild throws.
    ''' </summary>
    Private Sub lnkBonusUnits_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBonusUnits.LinkClicked

        ' A new window is built on every click, so two clicks pass ShowChild two separate
        ' instances.
        Dim oChildForm As New FrmBonusUnits()

        'Me.FindForm is the Main Menu form (eg FrmMainMenu)
        'FindForm().MDIParent is the Main MDI app (eg FrmMain)
        'Weird, but you cannot reference the app form by "Form1" (or whatever) - you have to say the Type name
        CType(Me.FindForm().MdiParent, FrmMain).ShowChild(oChildForm)

    End Sub

    Private Sub lnkScripForScripRollover_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkScripForScripRollover.LinkClicked
        Dim oChildForm As New FrmScripForScrip()

        'Me.FindForm is the Main Menu form (eg FrmMainMenu)
        'FindForm().MDIParent is the Main MDI app (eg FrmMain)
        'Weird, but you cannot reference the app form by "Form1" (or whatever) - you have to say the Type name
        CType(Me.FindForm().MdiParent, FrmMain).ShowChild(oChildForm)
    End Sub

    Private Sub lnkSplit_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSplit.LinkClicked
        Dim oChildForm As New FrmSplitConsolidation()

        'Me.FindForm is the Main Menu form (eg FrmMainMenu)
        'FindForm().MDIParent is the Main MDI app (eg FrmMain)
        'Weird, but you cannot reference the app form by "Form1" (or whatever) - you have to say the Type name
        CType(Me.FindForm().MdiParent, FrmMain).ShowChild(oChildForm)
    End Sub

    Private Sub lnkCapitalReturn_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCapitalReturn.LinkClicked
        Dim oChildForm As New FrmCapitalReturn()

        'Me.FindForm is the Main Menu form (eg FrmMainMenu)
        'FindForm().MDIParent is the Main MDI app (eg FrmMain)
        'Weird, but you cannot reference the app form by "Form1" (or whatever) - you have to say the Type name
        CType(Me.FindForm().MdiParent, FrmMain).ShowChild(oChildForm)
    End Sub

End Class
