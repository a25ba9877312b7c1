''' <summary>
''' Tag must hold the ShortPositionClosing this row shows, since both links cast it directly.
''' </summary>
Public Class ShortPositionClosingDisplayLine

    Private Sub lnkView_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkView.LinkClicked
        'View the short position closure details record

        Using frmCloseShortPosition As New FrmCloseShortPosition(DirectCast(Me.Tag, ShortPositionClosing))
        Dim parent As FrmAddManageFinancialStandard

        ' The lists are reloaded only when the dialog returns OK, so a cancelled view leaves the
        ' form unchanged.
        If frmCloseShortPosition.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'The short position closually has been an aupdate has been performed.
            'Reload the short position closures
            parent = DirectCast(Me.FindForm, FrmAddManageFinancialStandard)
            ' The row must be hosted on a FrmAddManageFinancialStandard, because FindForm is cast
            ' straight to that type.
            parent.LoadShortPositionClosures()
            parent.LoadOwnershipRecords()
        End If
        End Using
    End Sub

    Private Sub lnkReverse_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkReverse.LinkClicked
        'Reverse the short position closure

        Dim i As Integer
        Dim parent As FrmAddManageFinancialStandard

        i = MessageBox.Show("Are you sure you wish to reverse this short position closure record?", "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        ' Reverse is called only after Yes.
        If i = Windows.Forms.DialogResult.Yes Then
            'reverse the short position closure
            DirectCast(Me.Tag, ShortPositionClosing).Reverse()

            'The short position closually has been an aupdate has been performed.
            'Reload the short position closures
            parent = DirectCast(Me.FindForm, FrmAddManageFinancialStandard)
            parent.LoadShortPositionClosures()
            parent.LoadOwnershipRecords()
        End If
    End Sub
End Class
