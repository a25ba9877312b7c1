' Computes an imputation credit from an amount received, a corporate tax rate and a franked
' percentage, and shows it in cbxImputationCredit. The form recalculates whenever any of the three
' inputs changes, because Load attaches InfoChanged to their TextChanged events. A caller can pass
' a CurrencyBox through SetReferencedControl before showing the form, and OK copies the result
' into it.
Option Strict On
Option Explicit On 
Public Class FrmImputationCreditCalc
    ' Define the object where we can bring back our result
    Private objReferencedControl As CurrencyBox
    Public Sub SetReferencedControl(ByRef argBox As CurrencyBox)
        objReferencedControl = argBox
    End Sub

    Private Sub btnCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim decAmountReceived As Decimal = cbxAmountReceived.DecimalValue
        ' Both rates are typed as percentages, so 30 becomes 0.30.
        Dim decCorpTax As Decimal = CDec(dtxCorporateTaxRate.Text) / 100
        Dim decPercentFranked As Decimal = CDec(dtxPercentFranked.Text) / 100
        Dim decImputationCredit As Decimal

        decImputationCredit = (((decAmountReceived / (1 - decCorpTax)) - decAmountReceived) * decPercentFranked)

        cbxImputationCredit.DecimalValue = decImputationCredit

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The three handlers are detached while it recalculates and reattached at the end, so text
    ''' events raised during the work do not re-enter it.
    ''' </summary>
    Private Sub InfoChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Turn off the event handler
        RemoveHandler cbxAmountReceived.TextChanged, AddressOf InfoChanged
        RemoveHandler dtxCorporateTaxRate.TextChanged, AddressOf InfoChanged
        RemoveHandler dtxPercentFranked.TextChanged, AddressOf InfoChanged

        Try

            ' If we have an error, we don't want to see it any more
            cbxImputationCredit.Visible = True

            Dim decAmountReceived As Decimal = cbxAmountReceived.DecimalValue
            Dim decCorpTax As Decimal = CDec(dtxCorporateTaxRate.Text) / 100
            Dim decPercentFranked As Decimal = CDec(dtxPercentFranked.Text) / 100
            Dim decImputationCredit As Decimal

            ' Grosses the amount up at the tax rate and keeps the franked share of the difference:
            ' 70 at 30% gives 70 / 0.7 = 100, minus 70 = 30, and at 100% franked the credit is 30.
            decImputationCredit = (((decAmountReceived / (1 - decCorpTax)) - decAmountReceived) * decPercentFranked)
            ' A tax rate above 100 makes the divisor negative, so the result is zeroed and hidden.
            If decImputationCredit < 0 Then
                decImputationCredit = 0D
                cbxImputationCredit.Visible = False
            End If
            cbxImputationCredit.DecimalValue = decImputationCredit

        Catch
            ' Non-numeric rate text, or a rate of exactly 100 (division by zero), lands here.
            cbxImputationCredit.DecimalValue = 0D
            cbxImputationCredit.Visible = False
        End Try

        ' Re-enable the event handler
        AddHandler cbxAmountReceived.TextChanged, AddressOf InfoChanged
        AddHandler dtxCorporateTaxRate.TextChanged, AddressOf InfoChanged
        AddHandler dtxPercentFranked.TextChanged, AddressOf InfoChanged

    End Sub


    Private Sub FrmImputationCreditCalc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "Dividends.htm")
        AddHandler cbxAmountReceived.TextChanged, AddressOf InfoChanged
        AddHandler dtxCorporateTaxRate.TextChanged, AddressOf InfoChanged
        AddHandler dtxPercentFranked.TextChanged, AddressOf InfoChanged
    End Sub

    Private Sub cbxAmountReceived_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Carry the value back to the original screen
        If objReferencedControl IsNot Nothing Then
            objReferencedControl.DecimalValue = cbxImputationCredit.DecimalValue
        End If
        ' Close the screen
        Me.Close()
    End Sub
End Class
