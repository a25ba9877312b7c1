' Turns the percentage typed into a split row into a currency share of the owning form's amount to
' split, and keeps the form's total percentage in step with every row in its investors panel.
' ReferenceForm must be assigned before the percentage box loses focus.
Option Explicit On
Option Strict On
Imports Microsoft.Practices.EnterpriseLibrary.Logging

Public Class InvestorSplitLine

    Private objReferenceForm As FrmMarkToMarketPageThree
    Public Property ReferenceForm() As FrmMarkToMarketPageThree
        Get
            Return objReferenceForm
        End Get
        Set(ByVal Value As FrmMarkToMarketPageThree)
            objReferenceForm = Value
        End Set
    End Property

    Private Sub decPercentage_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles decPercentage.Leave
        Dim decDollars As Decimal
        Dim decTotalAmount As Decimal
        Dim decTotalPercentage As Decimal = 0
        Dim objSplitLine As InvestorSplitLine

        decTotalAmount = objReferenceForm.AmountToSplit
        If CDec(Me.decPercentage.Text) <= 100 Then
            ' For example, 25 against an amount of 2000 gives 500; exactly 100 passes the check.
            decDollars = decTotalAmount * (CDec(Me.decPercentage.Text) / 100)
            Me.lblAmount.Text = Utilities.FormatAsLocalCurrency(decDollars, 2)

            ' Every control in the panel is cast to a split line, this row included, so the sum
            ' reflects the value just entered.
            For Each objSplitLine In objReferenceForm.pnlInvestors.Controls
                decTotalPercentage += CDec(objSplitLine.decPercentage.Text)
            Next
            objReferenceForm.decTotalPercentage.Text = decTotalPercentage.ToString
        Else
            ' decDollars is still zero here, so the label shows a zero amount and the total is
            ' rebuilt without the rejected value.
            Me.decPercentage.Text = "0.00"
            Me.lblAmount.Text = Utilities.FormatAsLocalCurrency(decDollars, 2)
            For Each objSplitLine In objReferenceForm.pnlInvestors.Controls
                decTotalPercentage += CDec(objSplitLine.decPercentage.Text)
            Next
            objReferenceForm.decTotalPercentage.Text = decTotalPercentage.ToString
            MessageBox.Show("Percentage must be less than 100. Please try again.", "Mark to Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

End Class
