' Shows where the current entity's money came from and where it went, and offers links that open
' the cash payment, cash receipt, general journal and bank reconciliation forms. On load,
' LoadCharts walks the transactions of GlobalValues.CurrentEntity and sums line amounts into two
' tables keyed by each transaction's PaymentReceiptJournalType. It then turns each table into
' Category objects whose Name carries that type's share of its side's total. Those lists are bound
' to chrtIncome and chrtSpending, and a side with no entries hides its chart, legend, detail link
' and caption. The transaction links rely on the panel's form having an FrmMain as its MdiParent.
Imports DravoTec.WinForms
Imports DravoTec.WinForms.Adornments
Imports DravoTec.WinForms.DataProviders

Public Class ManageCashPanel
    ''' <summary>
    ''' Row bound to a chart: Value holds the summed amount for one type and Name holds the legend
    ''' text with the percentage already appended.
    ''' </summary>
    Public Class Category
        Private decValue As Decimal
        Private strName As String

        Public Property Value() As Decimal
            Get
                Return decValue
            End Get
            Set(ByVal Value As Decimal)
                decValue = Value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return strName
            End Get
            Set(ByVal Value As String)
                strName = Value
            End Set
        End Property

        Public Sub New(ByVal argValue As Decimal, ByVal argName As String)
            Value = argValue
            Name = argName
        End Sub
    End Class

    ''' <summary>
    ''' LoadCharts is called only from this handler, so the charts reflect the transactions present
    ''' when the panel loads.
    ''' </summary>
    Private Sub ManageCashPanel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadCharts()
    End Sub

    Private Sub lnkBack_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' Replaces this panel with a FrontPanel through the hosting FrmMainMenu; DirectCast throws
        ' InvalidCastException if the panel sits on any other form type.
        DirectCast(FindForm(), FrmMainMenu).ShowTopic(New FrontPanel)
    End Sub

    Private Sub lnkCashPayments_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
    Handles lnkCashPayments.LinkClicked
        ' Each new entry form is handed to FrmMain.ShowChild, so FindForm().MdiParent must be an
        ' FrmMain or the cast throws.
        Dim frmNewCP As New FrmCashPayment("")
        DirectCast(FindForm.MdiParent, FrmMain).ShowChild(frmNewCP)
    End Sub

    Private Sub lnkCashReceipts_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
    Handles lnkCashReceipts.LinkClicked
        Dim frmNewCR As New FrmCashReceipt("")
        DirectCast(FindForm.MdiParent, FrmMain).ShowChild(frmNewCR)
    End Sub

    Private Sub lnkJournalProcessing_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
    Handles lnkJournalProcessing.LinkClicked
        Dim frmNewGJ As New FrmGeneralJournal("")
        DirectCast(FindForm.MdiParent, FrmMain).ShowChild(frmNewGJ)
    End Sub

    Private Sub lnkBatchJournals_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
    Handles lnkBatchJournals.LinkClicked

    End Sub

    Private Sub lnkBankReconciliation_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBankReconciliation.LinkClicked
        ' Unlike the other entry forms, this one takes no constructor argument.
        Dim frmReconcile As New FrmBankReconciliation()
        DirectCast(FindForm.MdiParent, FrmMain).ShowChild(frmReconcile)
    End Sub

    Private Sub LoadCharts()
        ' Clearing first keeps data from a previous load out of the newly bound series.
        chrtIncome.Data.Clear()
        chrtSpending.Data.Clear()

        ' Each side's total is the denominator for its categories' percentages.
        Dim decTotalDebit As Decimal
        Dim decTotalCredit As Decimal

        Dim categoryCredit As New ArrayList
        Dim categoryDebit As New ArrayList

        ' Keys are PaymentReceiptJournalType values and values are boxed running Decimal sums for
        ' that type.
        Dim htDebits As New Hashtable
        Dim htCredits As New Hashtable

        Dim descCategory As String
        Dim creditCategory As String
        Dim debitCategory As String

        Dim eachTransaction As Transaction
        For Each eachTransaction In GlobalValues.CurrentEntity.TransactionCollection.Items
            ' Reversed transactions and the entries produced by reversing them are both excluded,
            ' so a reversal pair adds nothing to either chart.
            If Not eachTransaction.Reversed AndAlso _
                Not eachTransaction.IsProductOfReversal Then
                Dim eachLineItem As LineItem
                Dim oAccount As Account
                For Each eachLineItem In eachTransaction.LineItems.Items
                    oAccount = GlobalValues.CurrentEntity.AccountCollection.GetAccount(eachLineItem.AccountNumber)
                    ' The first test wins: every credit on an income or expense account lands here,
                    ' and debits on those accounts go to spending. Lines on other account types are
                    ' skipped.
                    If (oAccount.Type = AccountType.Income AndAlso eachLineItem.LineItemType = LineItemType.Credit) OrElse (oAccount.Type = AccountType.Expense AndAlso eachLineItem.LineItemType = LineItemType.Credit) Then
                        ' The first amount for a type adds the key, and later amounts are unboxed
                        ' with CDec and added on. For example, lines of 40 and 60 under the same
                        ' type store 100.
                        If Not htCredits.ContainsKey(eachTransaction.PaymentReceiptJournalType) Then
                            htCredits.Add(eachTransaction.PaymentReceiptJournalType, eachLineItem.Amount)
                        Else
                            htCredits(eachTransaction.PaymentReceiptJournalType) = CDec(htCredits(eachTransaction.PaymentReceiptJournalType)) + eachLineItem.Amount
                        End If
                        decTotalCredit += eachLineItem.Amount
                    ElseIf oAccount.Type = AccountType.Expense OrElse (oAccount.Type = AccountType.Income AndAlso eachLineItem.LineItemType = LineItemType.Debit) Then
                        If Not htDebits.ContainsKey(eachTransaction.PaymentReceiptJournalType) Then
                            htDebits.Add(eachTransaction.PaymentReceiptJournalType, eachLineItem.Amount)
                        Else
                            htDebits(eachTransaction.PaymentReceiptJournalType) = CDec(htDebits(eachTransaction.PaymentReceiptJournalType)) + eachLineItem.Amount
                        End If
                        decTotalDebit += eachLineItem.Amount
                    End If
                Next
            End If
        Next

        ' The label is the type followed by its share in the "p" format. For example, 25 out of a
        ' credit total of 200 is 0.125, which shows as roughly 12.50 % depending on the current
        ' culture. Hashtable key order is not defined, so legend order can vary between loads.
        For Each descCategory In htCredits.Keys
            creditCategory = descCategory & " " & (CDec(htCredits(descCategory)) / decTotalCredit).ToString("p")
            categoryCredit.Add(New Category(CType(htCredits(descCategory), Decimal), creditCategory))
        Next

        For Each descCategory In htDebits.Keys
            debitCategory = descCategory & " " & (CDec(htDebits(descCategory)) / decTotalDebit).ToString("p")
            categoryDebit.Add(New Category(CType(htDebits(descCategory), Decimal), debitCategory))
        Next

        ' With no qualifying credits, the chart, legend, detail link and caption are hidden
        ' instead of drawing an empty chart.
        If categoryCredit.Count > 0 Then
            chrtIncome.Data.Series = 1
            Dim collectCredit As New ListProvider(categoryCredit.ToArray)
            chrtIncome.DataSource = collectCredit
            chrtIncome.LegendBox.Visible = True
            chrtIncome.Visible = True
            lnkMoreDetailIncome.Visible = True
            lblSources.Visible = True
        Else
            chrtIncome.LegendBox.Visible = False
            chrtIncome.Visible = False
            lnkMoreDetailIncome.Visible = False
            lblSources.Visible = False
        End If

        ' The spending side mirrors the income side, using the debit categories.
        If categoryDebit.Count > 0 Then
            chrtSpending.Data.Series = 1
            Dim collectDebit As New ListProvider(categoryDebit.ToArray)
            chrtSpending.DataSource = collectDebit
            chrtSpending.LegendBox.Visible = True
            chrtSpending.Visible = True
            lnkMoreDetailSpending.Visible = True
            lblDestinations.Visible = True
        Else
            chrtSpending.LegendBox.Visible = False
            chrtSpending.Visible = False
            lnkMoreDetailSpending.Visible = False
            lblDestinations.Visible = False
        End If

    End Sub
End Class
