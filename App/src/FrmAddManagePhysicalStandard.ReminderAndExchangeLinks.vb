' Gives the physical asset form three handlers: one adds a renewal-date reminder to the current
' entity's calendar, one opens a foreign exchange window, and one shows the asset's value on its
' acquisition date as currency.
Imports Microsoft.Practices.EnterpriseLibrary.Logging
Imports ManageInvest.Business
Imports System.Windows.Forms
Imports ManageInvest.REST

Partial Public Class FrmAddManagePhysicalStandard
    Inherits System.Windows.Forms.Form

#Region "2. Physical Asset Information"

#Region "General"

    Private Sub LnkLblAddreminder_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkLblAddreminder.LinkClicked
        'ADD A REMINDER
        If _DCPolicyRenewalDate.DateValue <> Nothing Then

            Dim reminder As New CalendarEvent(_DCPolicyRenewalDate.DateValue, Nothing)
            ' Tags the reminder with the card from BusinessCardLine2 before it is stored.
            reminder.Tag = BusinessCardLine2.Card
            GlobalValues.CurrentEntity.CalendarEvents.Add(reminder)

            MessageBox.Show("Reminder successfully added.", "Add Reminder", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Else
            MessageBox.Show("Please enter a renewal date for this reminder and try again.", "Add Reminder", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Dim Exchange As New FrmForeignExchange()
        ' Show is modeless, so each click opens another window while this form stays usable.
        Exchange.Show()
    End Sub

#End Region

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs)
        ' The "C" format uses the current culture's currency symbol and decimals.
        MessageBox.Show(Me.ClassVariableobjCurrentAsset.GetValueOn(Me.ClassVariableobjCurrentAsset.AcquisitionDate).NewValue.ToString("C"))
    End Sub

#End Region

End Class
