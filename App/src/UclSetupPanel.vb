''' <summary>
''' Setup panel whose link labels either ask the stored main menu form to swap to another panel or
''' create a setup form and pass it to ShowChild on the menu's objReference. Every handler goes
''' through the menu reference, so the panel must be built with the constructor that receives the
''' menu form.
''' </summary>
Public Class UclSetupPanel

    ''' <summary>
    ''' Set only by the constructor that takes the menu form; every link handler dereferences it.
    ''' </summary>
    Private objMenuReference As FrmMainMenuClassic

    ''' <summary>
    ''' Leaves objMenuReference as Nothing, so the link handlers cannot run their calls on the menu.
    ''' </summary>
    Public Sub New()

        ' Este método es exigido por el Diseñador de Windows Forms.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    Public Sub New(ByRef argMenu As FrmMainMenuClassic)

        ' Este método es exigido por el Diseñador de Windows Forms.
        InitializeComponent()

        'Las siguiente línea guarda la referencia al menú principal
        Me.objMenuReference = argMenu

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    Private Sub lnklblTaxes_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblTaxes.LinkClicked
        ' Swaps panels inside the menu form rather than opening a separate window.
        objMenuReference.ShowTaxesPanel()
    End Sub

    Private Sub lnklblBack_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblBack.LinkClicked
        objMenuReference.ShowMainMenuPanel()
    End Sub

    Private Sub lnklblGeneralLedger_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblGeneralLedger.LinkClicked
        ' Each click creates a fresh form instance, so repeated clicks open further copies rather
        ' than reusing one.
        Dim frm As New FrmGeneralLedger()
        objMenuReference.objReference.ShowChild(frm)
    End Sub

    Private Sub lnklblBusinessCards_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblBusinessCards.LinkClicked
        Dim frm As New FrmBusinessCards()
        objMenuReference.objReference.ShowChild(frm)
    End Sub

    Private Sub lnklblExchanges_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblExchanges.LinkClicked
        Dim frm As New FrmExchanges()
        objMenuReference.objReference.ShowChild(frm)
    End Sub

    Private Sub lnklblBankAccounts_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblBankAccounts.LinkClicked
        Dim frm As New FrmBankAccounts()
        objMenuReference.objReference.ShowChild(frm)
    End Sub

    Private Sub lnklblAssetClasses_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblAssetClasses.LinkClicked
        Dim frm As New FrmAssetClasses()
        objMenuReference.objReference.ShowChild(frm)
    End Sub

    Private Sub lnklblAssetAllocationCats_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblAssetAllocationCats.LinkClicked
        ' This link opens the list form, not a single category editor.
        Dim frm As New FrmAssetAllocationList()
        objMenuReference.objReference.ShowChild(frm)
    End Sub
End Class
