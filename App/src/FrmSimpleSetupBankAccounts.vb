''' <summary>
''' Wizard page that shows the current entity's bank accounts as rows of uclBankAccountLine controls
''' stacked in pnlBankAccounts. The Next, Back and Cancel buttons pass this form to the
''' WizardController, so that property must be assigned before any button is clicked. Load first
''' adds one filled row per existing account, then pads with blank rows to ten. The link appends
''' further blank rows.
''' </summary>
Public Class FrmSimpleSetupBankAccounts

    Dim objWizardController As WizardController

    Public Property WizardController() As WizardController
        Get
            Return objWizardController
        End Get
        Set(ByVal value As WizardController)
            objWizardController = value
        End Set
    End Property

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Me.WizardController.Next(Me)
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Me.WizardController.Back(Me)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.WizardController.Cancel(Me)
    End Sub

    Private Sub FrmSimpleSetupBankAccounts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' vbCrLf puts the start-of-period date on a second line under the caption.
        lblOpeningBalance.Text = "Opening Balance on" & vbCrLf & GlobalValues.CurrentEntity.StartOfPeriod.ToShortDateString

        Dim intCount As Integer = 0
        For Each objBankAccount As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items

            Dim uclBankLine As New uclBankAccountLine(objBankAccount)
            ' Each row is placed 26 pixels below the previous one. The offset comes from the
            ' panel's current control count, so this assumes the panel holds nothing but these
            ' rows.
            uclBankLine.Location = New Point(0, pnlBankAccounts.Controls.Count * 26)
            pnlBankAccounts.Controls.Add(uclBankLine)

            intCount = intCount + 1

        Next

        ' Pads the list to ten rows in total. For example, 3 accounts get 7 blank rows, while 12
        ' accounts get none.
        While intCount < 10

            Dim uclBankLine As New uclBankAccountLine
            uclBankLine.Location = New Point(0, pnlBankAccounts.Controls.Count * 26)
            pnlBankAccounts.Controls.Add(uclBankLine)

            intCount = intCount + 1

        End While

    End Sub


    Private Sub lnkAddMoreAccounts_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddMoreAccounts.LinkClicked
        ' Controls(0) needs at least one row to exist, which Load guarantees by always creating
        ' ten or more.
        pnlBankAccounts.Controls(0).Focus()

        Dim uclBankLine As New uclBankAccountLine
        ' With ten rows at Y 0 through 234, the new row lands at 260.
        uclBankLine.Location = New Point(0, pnlBankAccounts.Controls.Count * 26)
        pnlBankAccounts.Controls.Add(uclBankLine)
        uclBankLine.Focus()
    End Sub

End Class
