''' <summary>
''' Lists each defined physical asset class as a link on the panel and opens an add form for the
''' class chosen. On load, pnlLinks is cleared. Then, for every non-undefined Physical class in
''' CurrentEntity's collection, the panel adds a "number - name" link with a thin GroupBox divider
''' under it. A click takes the class number from the link text and looks the class up again. The
''' number is passed to a new FrmAddManagePhysicalStandard, shown through the FrmMain MDI parent.
''' The back link asks the hosting form to show its manage-assets panel.
''' </summary>
Public Class AddPhysicalAssetPanel

    Private Sub AddPhysicalAsset_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        pnlLinks.Controls.Clear()
        ' intCount counts only the links actually added, so skipped classes leave no gaps in the
        ' list.
        Dim intCount As Integer = 0
        For Each assetClass As AssetClass In CurrentEntity.AssetClassCollection.Items

            If Not assetClass.Undefined Then

                If assetClass.AssetClassType = AssetClassType.Physical Then
                    Dim lnkAdd As New LinkLabel()
                    lnkAdd.Text = assetClass.Number & " - " & assetClass.Name
                    lnkAdd.AutoSize = True
                    ' Each link sits 60 pixels below the previous one; the third link added
                    ' (intCount 2) lands at y = 30 + 120 = 150.
                    lnkAdd.Location = New Point(91, 30 + (intCount * 60))
                    lnkAdd.Font = New Font("Times New Roman", 20, FontStyle.Italic)
                    lnkAdd.LinkColor = Color.Black
                    lnkAdd.LinkBehavior = LinkBehavior.HoverUnderline

                    AddHandler lnkAdd.LinkClicked, AddressOf AddClickHandler

                    pnlLinks.Controls.Add(lnkAdd)

                    Dim gb As New GroupBox
                    gb.Size = New Size(562, 5)
                    gb.Text = ""
                    ' The divider is placed 3 pixels below the link's bottom edge and spans most
                    ' of the panel width.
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

    Private Sub AddClickHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

        'Get the asset class number from the start of the link label text...
        Dim lnk As LinkLabel = CType(sender, LinkLabel)
        ' The number is read back from the label, so the text must start with the class number and
        ' be at least three characters long; "123 - Name" yields "123".
        Dim AssetClassNumber As String = lnk.Text.Substring(0, 3)

        'Now get relevant asset class object
        Dim assetClass As AssetClass = CurrentEntity.AssetClassCollection.GetByTypeNumber(AssetClassNumber)
        ' Only a Physical class opens the form; any other result of the lookup does nothing.
        If assetClass.AssetClassType = AssetClassType.Physical Then
            'This is the page's view...
            Dim addPhysicalStd As New FrmAddManagePhysicalStandard
            addPhysicalStd.AssetClassNumber = AssetClassNumber
            'Call the ShowChild method of the MDI parent (FrmMain) to display it.
            CType(Me.FindForm.MdiParent, FrmMain).ShowChild(addPhysicalStd)
        End If

    End Sub

End Class
