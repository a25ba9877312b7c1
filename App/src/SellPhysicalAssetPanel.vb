''' <summary>
''' Shows every non-undefined physical asset class as a link and opens a sale form for the one
''' clicked. On load, pnlLinks is cleared. Each qualifying class then gets a "number - name" link at
''' y = 30 + 60 times its position among the added links, so the third lands at 150. A thin GroupBox
''' divider sits 3 pixels below each link, and the class number is kept in the link's Tag. The click
''' handler builds a FrmSellPhysicalStandard, using the link text as its heading and, prefixed with
''' "Sell ", as its title. The Tag becomes its AssetClassNumber, and the form is shown through the
''' FrmMain MDI parent's ShowChild.
''' </summary>
Public Class SellPhysicalAssetPanel

    Private Sub SellPhysicalAsset_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        pnlLinks.Controls.Clear()
        Dim intCount As Integer = 0
        For Each assetClass As AssetClass In CurrentEntity.AssetClassCollection.Items

            If Not assetClass.Undefined Then

                If assetClass.AssetClassType = AssetClassType.Physical Then
                    Dim lnkAdd As New LinkLabel()
                    lnkAdd.Text = assetClass.Number & " - " & assetClass.Name
                    lnkAdd.AutoSize = True
                    lnkAdd.Location = New Point(91, 30 + (intCount * 60))
                    lnkAdd.Font = New Font("Times New Roman", 20, FontStyle.Italic)
                    lnkAdd.LinkColor = Color.Black
                    lnkAdd.LinkBehavior = LinkBehavior.HoverUnderline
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
        Dim frmSell As New FrmSellPhysicalStandard
        frmSell.Text = "Sell " & CType(sender, LinkLabel).Text
        frmSell.Heading = CType(sender, LinkLabel).Text
        frmSell.AssetClassNumber = CType(sender, LinkLabel).Tag.ToString
        CType(Me.FindForm.MdiParent, FrmMain).ShowChild(frmSell)
    End Sub

End Class
