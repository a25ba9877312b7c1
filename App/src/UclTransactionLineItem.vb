''' <summary>
''' One bank line item on FrmBankReconciliation: date, memo, cash in (DR) or cash out (CR) and the
''' reconciled tick. Tag holds the LineItem. Ticking or unticking recalculates the form's
''' difference.
''' </summary>
Public Class UclTransactionLineItem

    Private dteReconDate As Date
    Private frmOwner As FrmBankReconciliation

    Public Property ReconDate() As Date
        Get
            Return dteReconDate
        End Get
        Set(ByVal Value As Date)
            dteReconDate = Value
            lblDate.Text = Utilities.FormatDateAsString(Value)
        End Set
    End Property

    Public Property Description() As String
        Get
            Return lblDescription.Text
        End Get
        Set(ByVal Value As String)
            lblDescription.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' The cash-in amount as shown, or an empty string when the line is cash out.
    ''' </summary>
    Public Property DR() As String
        Get
            Return lblDR.Text
        End Get
        Set(ByVal Value As String)
            lblDR.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' The cash-out amount as shown, or an empty string when the line is cash in.
    ''' </summary>
    Public Property CR() As String
        Get
            Return lblCR.Text
        End Get
        Set(ByVal Value As String)
            lblCR.Text = Value
        End Set
    End Property

    Public Property Reconciled() As Boolean
        Get
            Return ChkBxReconciled.Checked
        End Get
        Set(ByVal Value As Boolean)
            ChkBxReconciled.Checked = Value
        End Set
    End Property

    Public Property OwnerForm() As FrmBankReconciliation
        Get
            Return frmOwner
        End Get
        Set(ByVal Value As FrmBankReconciliation)
            frmOwner = Value
        End Set
    End Property

    ''' <summary>
    ''' Difference = ledger balance - unticked cash in + unticked cash out - statement balance, the
    ''' same sum the form makes when the statement balance changes. Called by the form with Nothing
    ''' for both arguments after it lists the lines.
    ''' </summary>
    Public Sub ChkBxReconciled_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBxReconciled.CheckedChanged
        If frmOwner Is Nothing Then Exit Sub
        Dim SumOfSlctdLnIts As Decimal
        For Each ln As UclTransactionLineItem In frmOwner.PnlLineItems.Controls
            If Not ln.ChkBxReconciled.Checked Then
                If Not ln.DR.Equals("") Then
                    SumOfSlctdLnIts -= CDec(ln.DR)
                ElseIf Not ln.CR.Equals("") Then
                    SumOfSlctdLnIts += CDec(ln.CR)
                End If
            End If
        Next
        frmOwner.CurBxDifference.DecimalValue = frmOwner.CurBxManageInvestBnkStmtBalance.DecimalValue + SumOfSlctdLnIts - frmOwner.CurBxBnkStmtBalance.DecimalValue
    End Sub

End Class
