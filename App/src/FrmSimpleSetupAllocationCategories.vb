' Builds one page of a setup wizard where the user reviews and enters asset allocation categories.
' On load, a panel is filled with a read-only text box for each category already in the current
' entity's allocation table, then padded with blank editable boxes. A link adds further blank
' boxes. Next, Back and Cancel pass this form to the shared wizard controller, which must be
' assigned first.
Imports System.Windows.Forms

Public Class FrmSimpleSetupAllocationCategories
    Inherits System.Windows.Forms.Form

    Private objWizardController As WizardController
    ''' <summary>
    ''' Set by whoever shows the form; every navigation button goes through it.
    ''' </summary>
    Public Property WizardController() As WizardController
        Get
            Return objWizardController
        End Get
        Set(ByVal Value As WizardController)
            objWizardController = Value
        End Set
    End Property


    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        WizardController.Next(Me)
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        WizardController.Back(Me)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        WizardController.Cancel(Me)
    End Sub

    Private Sub FrmSimpleSetupAllocationCategories_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intPredefined As Integer = 0
        For Each strAssetCategory As String In GlobalValues.CurrentEntity.AssetAllocationTable.FullTable.Keys
            Dim txtPredefinedAssetName As New TextBox
            txtPredefinedAssetName.Text = strAssetCategory
            txtPredefinedAssetName.ReadOnly = True
            txtPredefinedAssetName.Width = 120
            ' Boxes stack 26 pixels apart by panel child count, so the third box sits at y = 52.
            txtPredefinedAssetName.Location = New Point(0, pnlCategories.Controls.Count * 26)
            pnlCategories.Controls.Add(txtPredefinedAssetName)
            intPredefined = intPredefined + 1
        Next

        ' Pads the list to ten boxes in total; with ten or more existing categories, no blank box
        ' is added.
        While intPredefined < 10
            Dim txtPredefinedAssetName As New TextBox
            txtPredefinedAssetName.Width = 120
            txtPredefinedAssetName.Location = New Point(0, pnlCategories.Controls.Count * 26)
            pnlCategories.Controls.Add(txtPredefinedAssetName)
            intPredefined = intPredefined + 1
        End While

    End Sub

    Private Sub lnkAddMoreCategories_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddMoreCategories.LinkClicked
        pnlCategories.Controls(0).Focus()
        Dim txtPredefinedAssetName As New TextBox
        txtPredefinedAssetName.Width = 120
        ' With ten boxes present, the new one lands at y = 260, below the last.
        txtPredefinedAssetName.Location = New Point(0, pnlCategories.Controls.Count * 26)
        pnlCategories.Controls.Add(txtPredefinedAssetName)
        txtPredefinedAssetName.Focus()
    End Sub
End Class
