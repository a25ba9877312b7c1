' Wraps an AutoTextBox of business card names with Browse and Clear links, exposing the chosen
' card through Card. The card is kept in both this control's Tag and the inner box's Tag. Leaving
' the box copies the box's resolved Tag back through the Card setter, which also rewrites the
' text. Every text change raises CardChanged with the inner box's current Tag.
Partial Public Class BusinessCardLine

    Public Event CardChanged(ByVal argCard As BusinessCard)

    Private Sub BusinessCardLine_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtBusinessCardName.InitializeValues()
    End Sub

    Private Sub BusinessCardLine_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' A 110-pixel strip is kept on the right for the links. For a width of 400, the box is 290
        ' wide, Browse sits at x=298 and Clear at x=354.
        txtBusinessCardName.Width = Me.Size.Width - 110
        lnkBrowse.Location = New System.Drawing.Point(Me.Width - 110 + 8, lnkBrowse.Location.Y)
        lnkClear.Location = New System.Drawing.Point(Me.Width - 110 + 64, lnkClear.Location.Y)
    End Sub

    Private Sub lnkBrowse_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBrowse.LinkClicked
        ' The picker receives the text box itself; no result is read back here.
        Using objCardPicker As New FrmBusinessCardPicker(CType(txtBusinessCardName, Control))
            objCardPicker.ShowDialog()
        End Using
    End Sub


    Private Sub lnkClear_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClear.LinkClicked
        ' Both Tags are cleared before the text changes, so the resulting CardChanged reports
        ' Nothing.
        Tag = Nothing
        txtBusinessCardName.Tag = Nothing
        txtBusinessCardName.Text = "-- None --"
    End Sub

    Private Sub txtBusinessCardName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBusinessCardName.TextChanged
        ' Tag holds the last resolved card, so while the user types, this reports the previous
        ' card until Leave resolves a new one.
        RaiseEvent CardChanged(txtBusinessCardName.Tag)
    End Sub

    Public Property Card() As BusinessCard
        Get
            ' This control's own Tag takes priority, and the inner box's Tag is the fallback.
            If Tag IsNot Nothing Then
                Return Tag
            ElseIf Tag Is Nothing And txtBusinessCardName.Tag IsNot Nothing Then
                Return txtBusinessCardName.Tag
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal Value As BusinessCard)
            ' The Tags are set before Text so that the CardChanged raised by the text change
            ' carries the new card.
            Tag = Value
            txtBusinessCardName.Tag = Value
            If Value IsNot Nothing Then
                txtBusinessCardName.Text = Value.CardName
            Else
                txtBusinessCardName.Text = "-- None --"
            End If
        End Set
    End Property

    Private Sub txtBusinessCardName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBusinessCardName.Leave
        ' AutoTextBox sets its Tag before raising Leave, so this reads the just-resolved card or
        ' Nothing.
        Card = txtBusinessCardName.Tag
    End Sub
End Class
