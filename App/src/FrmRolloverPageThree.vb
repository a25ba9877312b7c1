Option Strict On
Option Explicit On
Public Class FrmRolloverPageThree

    Private objWizardController As WizardController
    Private objRefTotalLine As InvestorAllocationLine
    Private objEndOfPeriod As EndOfPeriod

    Public ReadOnly Property TotalAvailableForDistribution() As Decimal
        Get
            Try
                ' The total comes from the second wizard page. If that page is missing or of
                ' another type, this reads 0 instead of throwing, and every amount becomes zero.
                Return CType(Me.WizardController.Pages(1), FrmRolloverPageTwo).TotalAvailableForDistribution
            Catch ex As Exception
                Return 0S
            End Try
        End Get
    End Property

    Public Property WizardController() As WizardController
        Get
            Return Me.objWizardController
        End Get
        Set(ByVal Value As WizardController)
            Me.objWizardController = Value
        End Set
    End Property

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        'check total is zero
        Dim trns As Transaction
        Me.btnBack.Enabled = False
        Me.btnCancel.Enabled = False
        Me.btnNext.Enabled = False
        Try
            trns = Me.CreateTransaction
        Finally
            Me.btnBack.Enabled = True
            Me.btnCancel.Enabled = True
            Me.btnNext.Enabled = True
        End Try
        Dim totDebit As Decimal = 0S
        Dim totCredit As Decimal = 0S
        For Each line As LineItem In trns.LineItems.Items
            Select Case line.LineItemType
                Case LineItemType.Debit : totDebit += line.Amount
                Case LineItemType.Credit : totCredit += line.Amount
            End Select
        Next
        ' The entry is checked again before the user is asked to confirm, so an unbalanced entry
        ' is never stored or passed on.
        If totDebit <> totCredit Then
            MessageBox.Show("The transaction generated is out of balance." & vbCrLf & vbCrLf & _
                "End of period processing cannot continue.", _
                "Transaction out of balance.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim strTransactionAsString As String = trns.FullDisplayString
        ' Long entries are shown only as a line count so the confirmation dialog stays readable.
        If trns.LineItems.Items.Count > 30 Then
            strTransactionAsString = "(number of lines: " & trns.LineItems.Items.Count & ")"
        End If

        Select Case MessageBox.Show( _
            "The following transaction has been created to allocate profits:" & vbCrLf & vbCrLf & _
            strTransactionAsString & vbCrLf & vbCrLf & _
            "Continue?", "Profits allocated", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            Case Windows.Forms.DialogResult.Yes
                'add the transaction to the end of the period object
                Me.objEndOfPeriod.ProfitAllocationTransaction = trns
                ' The transaction is stored only on Yes, before moving to the next page. Any other
                ' answer stays on this page.
                Me.WizardController.Next(Me)
            Case Else

        End Select

    End Sub

    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Me.WizardController.Back(Me)

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.WizardController.Cancel(Me)
    End Sub

    Private Sub LoadData()

        '###
        '   Fill in the table
        '###
        Me.BringToFront()
        Me.prbLoading.Value = 0
        Me.prbLoading.Visible = True
        Me.prbLoading.Refresh()
        Me.lblLoading.Visible = True

        ' Buttons stay disabled while rows load, because DoEvents inside the loop lets clicks run
        ' before the table is complete.
        Me.btnBack.Enabled = False
        Me.btnCancel.Enabled = False
        Me.btnNext.Enabled = False

        Me.LoadInvestorAllocationTable()

        Me.btnBack.Enabled = True
        Me.btnCancel.Enabled = True
        Me.btnNext.Enabled = True

        Me.prbLoading.Visible = False
        Me.lblLoading.Visible = False

    End Sub

    Private Sub LoadInvestorAllocationTable()

        'clear the table
        Me.pnlInvestorAllocationTable.Controls.Clear()

        'get the reference to the shareholder profit account
        Dim strParentAccountNumber As String = _
            CType(GlobalValues.CurrentEntity.AccountReferences("SHRPROF-INV"), String)

        'add a row for each investor (create row in panel and load it into the table?)
        For Each bc As BusinessCard In GlobalValues.CurrentEntity.BusinessCardCollection.InvestorsOnly
            ' This keeps the loading indicator painting, but it also lets other queued events run
            ' while rows are being added.
            System.Windows.Forms.Application.DoEvents()
            Dim newLine As New InvestorAllocationLine
            With newLine
                .lblItemName.Text = bc.ToString & " (" & bc.ID & ")"
                .MoneyAmount = 0S
                ' Each row's position comes from the control count before it is added, so rows
                ' stack 25 pixels apart. Odd positions get the alternate shading.
                .Location = New Point(0, (Me.pnlInvestorAllocationTable.Controls.Count * 25))
                If (Me.pnlInvestorAllocationTable.Controls.Count Mod 2) = 1 Then .BackColor = SystemColors.ControlLight
                .AccountNumber = strParentAccountNumber & "-" & bc.ID
            End With
            Me.pnlInvestorAllocationTable.Controls.Add(newLine)

            'add an event handler to track changes to the allocations
            AddHandler newLine.dtxAllocation.TextChanged, AddressOf Me.UpdateTotals
        Next

        'add a total row
        Dim totalLine As New InvestorAllocationLine
        With totalLine
            .Location = New Point(0, (Me.pnlInvestorAllocationTable.Controls.Count * 25))
            .lblItemName.Text = "Total Allocated"
            .lblItemName.Font = New Font(.Font, FontStyle.Bold)
            .MoneyAmount = 0S
            .lblAmount.Font = New Font(.Font, FontStyle.Bold)
            .dtxAllocation.Font = New Font(.Font, FontStyle.Bold)
            .dtxAllocation.ReadOnly = True
        End With
        Me.pnlInvestorAllocationTable.Controls.Add(totalLine)
        ' The total row is added last and kept so the totals code can tell it apart from investor
        ' rows.
        Me.objRefTotalLine = totalLine

    End Sub

    Private Sub UpdateTotals(ByVal sender As Object, ByVal e As EventArgs)

        '###
        '   Update the totals when an investor amount is changed
        '###

        'get percentage and amount total
        Dim decPercentageTotal As Decimal = 0S
        Dim decAmountTotal As Decimal = 0S
        ' Every control in the panel must be an InvestorAllocationLine or this cast fails, so
        ' nothing else may be added to the table.
        For Each line As InvestorAllocationLine In Me.pnlInvestorAllocationTable.Controls
            If line IsNot Me.objRefTotalLine Then
                ' The line amount is the distributable total times the entered percentage, with no
                ' scaling here. The total row is skipped so it is not counted twice.
                Dim decLineValue As Decimal = Me.TotalAvailableForDistribution * line.PercentageAmount
                line.MoneyAmount = decLineValue
                decPercentageTotal += line.PercentageAmount
                decAmountTotal += line.MoneyAmount
            End If
        Next

        'set these totals on the table bottom
        Me.objRefTotalLine.PercentageAmount = decPercentageTotal
        ' This is the total times the summed percentage, not the sum of the line amounts. The
        ' check below makes the lines agree with it.
        Me.objRefTotalLine.MoneyAmount = Me.TotalAvailableForDistribution * decPercentageTotal

        '###
        '   Ensure that the amounts allocated equal the percentage
        '   How could it not be otherwise?
        '###

        '     get the total distribution amount
        Dim decAmountTotalPostAdjustment As Decimal = 0S
        For Each line As InvestorAllocationLine In Me.pnlInvestorAllocationTable.Controls
            If line IsNot Me.objRefTotalLine Then
                decAmountTotalPostAdjustment += line.MoneyAmount
            End If
        Next
        ' Line amounts are set one by one, while the total is the full sum times the summed
        ' percentage, so they can differ. Any gap goes onto the last line with a nonzero
        ' percentage. If every percentage is zero, no line is corrected.
        If decAmountTotalPostAdjustment <> Me.objRefTotalLine.MoneyAmount Then
            'a rounding error exists -- the amount post adjustement in investor lines
            '   does not equal the amount available for adjustement in total
            '   find a line to fix and correct it
            Dim decRoundingError As Decimal = decAmountTotalPostAdjustment - Me.objRefTotalLine.MoneyAmount
            Dim lineToCorrect As InvestorAllocationLine = Nothing
            For Each line As InvestorAllocationLine In Me.pnlInvestorAllocationTable.Controls
                If line IsNot Me.objRefTotalLine AndAlso line.PercentageAmount <> 0S Then
                    lineToCorrect = line
                End If
            Next
            If lineToCorrect IsNot Nothing Then lineToCorrect.MoneyAmount -= decRoundingError
        End If

    End Sub

    Private Function CreateTransaction() As Transaction

        Dim trns As New Transaction
        With trns
            .DateCreated = System.DateTime.Today
            .DateMarked = GlobalValues.CurrentEntity.EndOfPeriod
            .IsProductOfReversal = False
            .Memo = "End of period rollover: allocation profits of " & Me.TotalAvailableForDistribution
            .Type = TransactionType.GeneralJournal
            .PaymentReceiptJournalType = "Neither"
            .AdditionalInfoType = AdditionalInfoType.EndOfPeriodProcessing

            'debit the profit and loss account
            Dim debitLine As New LineItem( _
                CType(GlobalValues.CurrentEntity.AccountReferences("PRFLOSS"), String), _
                Me.TotalAvailableForDistribution, LineItemType.Debit, Nothing, "", "", False, False)
            .LineItems.Add(debitLine)

            'credit all of the investors
            For Each line As InvestorAllocationLine In Me.pnlInvestorAllocationTable.Controls
                System.Windows.Forms.Application.DoEvents()
                ' Only investor rows get an AccountNumber in LoadInvestorAllocationTable, so this
                ' test keeps the total row out of the credits.
                If Not line.AccountNumber Is Nothing AndAlso line.AccountNumber.Trim.Length <> 0 Then
                    .LineItems.Add(New LineItem(line.AccountNumber, line.MoneyAmount, LineItemType.Credit, Nothing, "", "", False, False))
                End If
            Next

            'what is the difference between the balance (ie, what has the yet to be allocated)
            Dim totalDebits As Decimal = 0S
            Dim totalCredits As Decimal = 0S
            For Each line As LineItem In .LineItems.Items
                Select Case line.LineItemType
                    Case LineItemType.Debit : totalDebits += line.Amount
                    Case LineItemType.Credit : totalCredits += line.Amount
                End Select
            Next
            ' Whatever the investors do not take goes to UNALLOC, which forces the entry to
            ' balance. For example, a 1000 debit with 600 credited leaves a 400 credit to UNALLOC.
            Dim decResidual As Decimal = totalDebits - totalCredits

            'if there is a difference, debit the difference (by entering a credit to the UNALLOC account)
            If decResidual <> 0S Then
                Dim strUnallocatedAccountNumber As String = CType(GlobalValues.CurrentEntity.AccountReferences("UNALLOC"), String)
                .LineItems.Add(New LineItem(strUnallocatedAccountNumber, decResidual, LineItemType.Credit, Nothing, "", "", False, False))
            End If

        End With

        Return trns

    End Function

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub New(ByRef argEndOfPeriod As EndOfPeriod)

        'called only by the end of period extended controls
        'pass a reference to the end of period object to set the period identifier with

        InitializeComponent()
        ' cmdNext_Click writes to this object, so the form must be built with this constructor
        ' before Next is used.
        Me.objEndOfPeriod = argEndOfPeriod

    End Sub

    Private Sub FrmRolloverPageThree_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "Rollovers.htm")
        ' The amount is formatted as currency in the entity's own culture.
        Me.lblInfo.Text = "Please enter the percentage of the " & _
            Me.TotalAvailableForDistribution.ToString("c", GlobalValues.CurrentEntity.CultureInfo) & _
            " you would like to allocate to each investor in this entity."
        Me.LoadData()
    End Sub

End Class
