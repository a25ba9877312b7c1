''' <summary>
''' Lists the current entity's financial asset classes as clickable labels and opens the matching
''' add/manage form for the class that is clicked. Load builds the list from a sorted copy of the
''' classes, and the click handler reads the class number back out of the label text. The back link
''' returns to the Manage Assets panel through the menu form passed to the constructor, which is
''' late-bound so that either menu form can be used.
''' </summary>
Public Class UclAddFinancialAssetsListPanel

    ' FrmMainMenu or FrmMainMenuClassic: both home menus show this panel.
    Dim objMenuReference As Object

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByRef argMenu As Form)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        objMenuReference = argMenu

    End Sub

    Private Sub lnklblBack_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblBack.LinkClicked
        ' This is a late-bound call, so it fails at run time if the parameterless constructor was
        ' used and no menu was set.
        objMenuReference.ShowManageAssetsPanel()
    End Sub

    Private Sub UclAddFinancialAssetsListPanel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.pnlLinks.Controls.Clear()

        'Populate panel with link labels
        Dim objAssetClassList As New ArrayList(GlobalValues.CurrentEntity.AssetClassCollection.Items)
        ' Sorts a copy, so the entity's own collection order is left as it was.
        objAssetClassList.Sort()

        For Each objAssetClass As AssetClass In objAssetClassList

            ' Only financial classes are listed: undefined, cash and physical classes are left
            ' out.
            If Not objAssetClass.Undefined AndAlso Not objAssetClass.IsCash AndAlso Not objAssetClass.IsPhysical Then

                Dim objLinkLabel As New LinkLabel
                ' Doubles each "&" so the label does not treat it as a mnemonic prefix;
                ' LinkClickHandler reverses this.
                objLinkLabel.Text = objAssetClass.ToString().Replace("&", "&&")
                objLinkLabel.Width = 450
                objLinkLabel.LinkBehavior = LinkBehavior.HoverUnderline
                objLinkLabel.LinkColor = Color.Black
                objLinkLabel.Font = New Font("Microsoft Sans Serif", 14.0!, FontStyle.Italic, GraphicsUnit.Point, CType(0, Byte))
                ' Each class adds two controls, so the count steps by two. The first link sits at
                ' y 0 and its divider at y 30 (count 1), and the next link sits at y 60.
                objLinkLabel.Location = New Point(130, Me.pnlLinks.Controls.Count * 30)
                AddHandler objLinkLabel.Click, AddressOf LinkClickHandler
                Me.pnlLinks.Controls.Add(objLinkLabel)

                Dim objGroupBox As New GroupBox
                objGroupBox.Width = 450
                objGroupBox.Height = 2
                objGroupBox.Location = New Point(20, Me.pnlLinks.Controls.Count * 30)
                Me.pnlLinks.Controls.Add(objGroupBox)
            End If
        Next

    End Sub


    Private Sub LinkClickHandler(ByVal sender As Object, ByVal e As EventArgs)

        Dim strAssetClassNumber As String
        Dim strSelection As String = CType(sender, LinkLabel).Text.Replace("&&", "&")

        ' The class number is the text before the first " - ". A label without that separator
        ' makes IndexOf return -1, and Substring then throws.
        strAssetClassNumber = strSelection.Substring(0, strSelection.IndexOf(" - "))

        ' Asset class types other than these two open no form.
        Select Case GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(strAssetClassNumber).AssetClassType

            Case AssetClassType.StandardFinancial
                Dim objForm As New FrmAddManageFinancialStandard
                objForm.Text = "Add / Manage " & strSelection
                objForm.AssetClassNumber = strAssetClassNumber
                ' The child form opens through the FrmMain that is the hosting menu form's MDI parent.
                CType(Me.FindForm().MdiParent, FrmMain).ShowChild(objForm)

            Case AssetClassType.DerivativeFinancial
                Dim objForm As New FrmAddManageFinancialDerivative
                objForm.Text = "Add / Manage " & strSelection
                objForm.AssetClassNumber = strAssetClassNumber
                CType(Me.FindForm().MdiParent, FrmMain).ShowChild(objForm)

        End Select

    End Sub

End Class
