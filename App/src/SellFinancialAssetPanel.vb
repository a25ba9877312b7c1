' Lists standard and derivative financial asset classes as sale links and opens a sale form for
' the one clicked. Load builds one link and one divider for each non-undefined class of those two
' types, storing the class number in the link's Tag. The click handler reads the Tag back and
' hands it to a new FrmSellFinancialStandard, shown by the FrmMain MDI parent. The handler never
' parses the label text.
Imports System.Windows.Forms

Public Class SellFinancialAssetPanel

    Private Sub SellFinancialAsset_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        pnlLinks.Controls.Clear()
        Dim intCount As Integer = 0
        For Each assetClass As AssetClass In CurrentEntity.AssetClassCollection.Items

            If Not assetClass.Undefined Then

                ' Both financial kinds share one list and one handler; physical and other types
                ' are left out.
                If assetClass.AssetClassType = AssetClassType.DerivativeFinancial _
                OrElse assetClass.AssetClassType = AssetClassType.StandardFinancial Then

                    Dim lnkAdd As New LinkLabel()
                    lnkAdd.Text = assetClass.Number & " - " & assetClass.Name
                    lnkAdd.AutoSize = True
                    ' Link n, counted from zero among the added links, is placed at y = 30 + 60n.
                    lnkAdd.Location = New Point(91, 30 + (intCount * 60))
                    lnkAdd.Font = New Font("Times New Roman", 20, FontStyle.Italic)
                    lnkAdd.LinkColor = Color.Black
                    lnkAdd.LinkBehavior = LinkBehavior.HoverUnderline
                    ' The Tag carries the number, so the click handler does not depend on the
                    ' label's text format.
                    lnkAdd.Tag = assetClass.Number

                    AddHandler lnkAdd.LinkClicked, AddressOf lnkSell_LinkClicked

                    pnlLinks.Controls.Add(lnkAdd)

                    Dim gb As New GroupBox
                    gb.Size = New Size(562, 5)
                    gb.Text = ""
                    gb.Location = New Point(41, lnkAdd.Location.Y + lnkAdd.Size.Height + 3)

                    pnlLinks.Controls.Add(gb)
                    intCount += 1
                End If

            End If

        Next

    End Sub


    Private Sub lnkBack_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBack.LinkClicked
        ' Either home menu (FrmMainMenu or FrmMainMenuClassic) hosts this panel.
        CType(Me.FindForm, Object).ShowManageAssetsPanel()
    End Sub

    Private Sub lnkSell_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim AssetClassNumber As String = CType(sender, LinkLabel).Tag.ToString

        Dim enterAmount As New FrmSellFinancialStandard
        enterAmount.AssetClassNumber = AssetClassNumber

        ' The hosting form's MdiParent must be a FrmMain, or the cast fails before the form is
        ' shown.
        CType(Me.FindForm.MdiParent, FrmMain).ShowChild(enterAmount)

    End Sub


End Class
