''' <summary>
''' Frm Simple Setup Asset Classes
''' </summary>
Public Class FrmSimpleSetupAssetClasses
    ''' <summary>
    ''' Set before any of the Next, Back or Cancel buttons is clicked, because their handlers call
    ''' into it without checking for Nothing.
    ''' </summary>
    Private objWizardController As WizardController

    Public Property WizardController() As WizardController
        Get
            Return objWizardController
        End Get
        Set(ByVal value As WizardController)
            objWizardController = value
        End Set
    End Property

    ''' <summary>
    ''' Hands this form to the controller, which decides what comes after this step.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Me.WizardController.Next(Me)
    End Sub

    ''' <summary>
    ''' Passes this form so the controller can step back from it.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Me.WizardController.Back(Me)
    End Sub

    ''' <summary>
    ''' Cancellation is left entirely to the controller; the form keeps no state of its own to undo.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.WizardController.Cancel(Me)
    End Sub

    ''' <summary>
    ''' Builds one read-only box per defined asset class inside the panel for its type, then pads
    ''' every panel with empty, editable boxes until it holds ten. Boxes stack vertically because
    ''' each is placed at the panel's control count times 26 before it is added.
    ''' </summary>
    Private Sub FrmSimpleSetupAssetClasses_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        For Each _assetClass As AssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
            ' Undefined classes get no box at all, so they neither occupy a row nor count toward
            ' the ten.
            If Not _assetClass.Undefined Then
                Dim mtxtbx As New System.Windows.Forms.TextBox()
                mtxtbx.Text = _assetClass.Name
                mtxtbx.Width = 120
                mtxtbx.ReadOnly = True
                ' StandardFinancial classes go in the Standard Financial column; the enum has no
                ' fixed-income type, so the later StandardFinancial cases are not reached.
                Select Case _assetClass.AssetClassType
                    Case AssetClassType.StandardFinancial
                        ' The count is read before the add, so boxes land at y = 0, 26, 52 and so
                        ' on; the third class lands at 52.
                        mtxtbx.Location = New System.Drawing.Point(0, Me.pnlStandardFinancial.Controls.Count * 26)
                        mtxtbx.ReadOnly = True
                        Me.pnlStandardFinancial.Controls.Add(mtxtbx)
                    Case AssetClassType.StandardFinancial
                        mtxtbx.Location = New System.Drawing.Point(0, Me.pnlStandardFinancial.Controls.Count * 26)
                        Me.pnlStandardFinancial.Controls.Add(mtxtbx)
                    Case AssetClassType.DerivativeFinancial
                        mtxtbx.Location = New System.Drawing.Point(0, Me.pnlDerivativeFinancial.Controls.Count * 26)
                        Me.pnlDerivativeFinancial.Controls.Add(mtxtbx)
                    Case AssetClassType.StandardFinancial
                        mtxtbx.Location = New System.Drawing.Point(0, Me.pnlFixedIncomeFinancial.Controls.Count * 26)
                        Me.pnlFixedIncomeFinancial.Controls.Add(mtxtbx)
                    Case AssetClassType.Physical
                        mtxtbx.Location = New System.Drawing.Point(0, Me.pnlPhysicalAssets.Controls.Count * 26)
                        Me.pnlPhysicalAssets.Controls.Add(mtxtbx)

                End Select

            End If
        Next

        ' A panel that already has three named classes gets seven blanks, ending at y = 234. A
        ' panel already holding ten or more boxes gets none. Blank boxes stay editable because
        ' ReadOnly is left unset.
        While Me.pnlDerivativeFinancial.Controls.Count < 10
            Dim mtxtdrvt As New System.Windows.Forms.TextBox()
            mtxtdrvt.Width = 120
            mtxtdrvt.Location = New System.Drawing.Point(0, Me.pnlDerivativeFinancial.Controls.Count * 26)
            Me.pnlDerivativeFinancial.Controls.Add(mtxtdrvt)
        End While

        ' Same padding rule as above, applied to the fixed-income panel.
        While Me.pnlFixedIncomeFinancial.Controls.Count < 10
            Dim mtxtfixi As New System.Windows.Forms.TextBox()
            mtxtfixi.Width = 120
            mtxtfixi.Location = New System.Drawing.Point(0, Me.pnlFixedIncomeFinancial.Controls.Count * 26)
            Me.pnlFixedIncomeFinancial.Controls.Add(mtxtfixi)
        End While

        ' Pads the physical-asset panel to ten boxes in the same way.
        While Me.pnlPhysicalAssets.Controls.Count < 10
            Dim mtxtphysic As New System.Windows.Forms.TextBox()
            mtxtphysic.Width = 120
            mtxtphysic.Location = New System.Drawing.Point(0, Me.pnlPhysicalAssets.Controls.Count * 26)
            Me.pnlPhysicalAssets.Controls.Add(mtxtphysic)
        End While

        ' Pads the standard panel last; its named boxes were already placed during the loop above.
        While Me.pnlStandardFinancial.Controls.Count < 10
            Dim mtxtstnd As New System.Windows.Forms.TextBox()
            mtxtstnd.Width = 120
            mtxtstnd.Location = New System.Drawing.Point(0, Me.pnlStandardFinancial.Controls.Count * 26)
            Me.pnlStandardFinancial.Controls.Add(mtxtstnd)
        End While
    End Sub

    ''' <summary>
    ''' Load leaves at least ten boxes in the panel, so index 0 exists here. The new box is appended
    ''' below the last one: with ten boxes it goes at y = 260. It then takes the focus.
    ''' </summary>
    Private Sub lnkAddMoreStandard_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddMoreStandard.LinkClicked
        Me.pnlStandardFinancial.Controls(0).Focus()
        Dim mtxtstnd As New System.Windows.Forms.TextBox()
        mtxtstnd.Width = 120
        mtxtstnd.Location = New System.Drawing.Point(0, Me.pnlStandardFinancial.Controls.Count * 26)
        Me.pnlStandardFinancial.Controls.Add(mtxtstnd)
        mtxtstnd.Focus()
    End Sub

    ''' <summary>
    ''' Same steps as the standard link, applied to the fixed-income panel.
    ''' </summary>
    Private Sub lnkAddMoreFixedIncome_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddMoreFixedIncome.LinkClicked
        Me.pnlFixedIncomeFinancial.Controls(0).Focus()
        Dim mtxtfixi As New System.Windows.Forms.TextBox()
        mtxtfixi.Width = 120
        mtxtfixi.Location = New System.Drawing.Point(0, Me.pnlFixedIncomeFinancial.Controls.Count * 26)
        Me.pnlFixedIncomeFinancial.Controls.Add(mtxtfixi)
        mtxtfixi.Focus()
    End Sub

    ''' <summary>
    ''' Appends one more empty derivative box below the existing ones and focuses it.
    ''' </summary>
    Private Sub LnkAddMoreDerivative_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkAddMoreDerivative.LinkClicked
        Me.pnlDerivativeFinancial.Controls(0).Focus()
        Dim mtxtdrvt As New System.Windows.Forms.TextBox()
        mtxtdrvt.Width = 120
        mtxtdrvt.Location = New System.Drawing.Point(0, Me.pnlDerivativeFinancial.Controls.Count * 26)
        Me.pnlDerivativeFinancial.Controls.Add(mtxtdrvt)
        mtxtdrvt.Focus()
    End Sub

    ''' <summary>
    ''' Appends one more empty physical-asset box below the existing ones and focuses it.
    ''' </summary>
    Private Sub lmkAddMorePhysical_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lmkAddMorePhysical.LinkClicked
        Me.pnlPhysicalAssets.Controls(0).Focus()
        Dim mtxtphysic As New System.Windows.Forms.TextBox()
        mtxtphysic.Width = 120
        mtxtphysic.Location = New System.Drawing.Point(0, Me.pnlPhysicalAssets.Controls.Count * 26)
        Me.pnlPhysicalAssets.Controls.Add(mtxtphysic)
        mtxtphysic.Focus()
    End Sub
End Class
