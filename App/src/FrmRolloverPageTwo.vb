Imports MI.Entity

Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.Threading
Imports System.Windows.Forms

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared


''' <summary>
''' Second rollover page. It shows the profit and loss for GlobalValues.CurrentEntity and, on Next,
''' builds and confirms the income and expense clearing journal.
''' </summary>
Public Class FrmRolloverPageTwo

#Region "  Declarations  "
    'Wizard controller
    Private objWizardController As WizardController

    'The End of Period object
    Private objEndOfPeriod As EndOfPeriod

    ' associated account information
    Private decTotalAvailableForDistribution As Decimal
    ''' <summary>
    ''' These lines are created by LoadProfitAndLossData and stay Nothing until it has run; the
    ''' recalculation handlers read them.
    ''' </summary>
    Private ctrProfitBeforeTax As ProfitAndLossItemLine
    Private ctrProvisionForTax As ProfitAndLossItemLine
    Private colTaxCreditsControls As ArrayList
    Private ctrTaxPayable As ProfitAndLossItemLine
    Private ctrAvailableForDistribution As ProfitAndLossItemLine

    ' profit/ loss stuff
    Private HshIncome As Hashtable
    Private HshExpense As Hashtable
#End Region

#Region "  Properties  "
    ''' <summary>
    ''' Profit before tax less provision, refreshed on every recalculation. It reflects the screen
    ''' only after LoadProfitAndLossData has run.
    ''' </summary>
    Public ReadOnly Property TotalAvailableForDistribution() As Decimal
        Get
            Return decTotalAvailableForDistribution
        End Get
    End Property

    Public Property WizardController() As WizardController
        Get
            Return objWizardController
        End Get
        Set(ByVal Value As WizardController)
            objWizardController = Value
        End Set
    End Property
#End Region

#Region "  Events  "
    ' VIEW CONTROL SUBS: --------------------------------------------------------------------------

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        'Call sub from a thread to maintain ui thread
        Dim thdChecking As New System.Threading.Thread(AddressOf StartNext)
        ' StartNext marshals itself straight back to the UI thread, so all of its work runs there.
        ' The new thread only waits inside Invoke until it finishes, which lets this click handler
        ' return first.
        thdChecking.Start()
    End Sub

    Private Sub StartNext()
        ' Get updates to UI performed on UI thread
        If InvokeRequired Then
            Dim objDelegate As New UpdateUI(AddressOf StartNext)
            Invoke(objDelegate)
            Return
        End If

        ' The message boxes below pump messages, so the buttons are disabled to stop a second
        ' Next, a Back or a Cancel while they are open.
        btnBack.Enabled = False
        btnCancel.Enabled = False
        btnNext.Enabled = False

        ' ensure that there are no changes still focused
        ' from the controls still being focused
        For Each ctrInputBox As Control In pnlProfitAndLoss.Controls
            Application.DoEvents()

            If TypeOf ctrInputBox Is ProfitAndLossItemLine Then
                CType(ctrInputBox, ProfitAndLossItemLine).cbxAmount.ReadOnly = True
            End If
        Next

        ' run the command and generate a transaction
        Dim objTransaction As Transaction = CreateClearingTransaction()

        ' check the transaction balances
        Dim decTotalCredit As Decimal = 0
        Dim decTotalDebit As Decimal = 0
        For Each objLineItem As LineItem In objTransaction.LineItems.Items
            Select Case objLineItem.LineItemType
                Case LineItemType.Credit
                    decTotalCredit += objLineItem.Amount
                Case LineItemType.Debit
                    decTotalDebit += objLineItem.Amount
            End Select
        Next

        ' Worked example of a balanced journal: income of 1000 is debited 1000. Expenses of 400,
        ' tax credits of 30 and tax payable of 150 (provision 180 less credits 30) are credited,
        ' and the profit or loss line is credited 420 (profit 600 less provision 180). Debits
        ' total 1000 and credits 400 + 30 + 150 + 420 = 1000. Amounts are summed as given, sign
        ' included.
        If decTotalDebit <> decTotalCredit Then
            MessageBox.Show("The transaction generated does not balance and cannot be processed." + vbCrLf + vbCrLf + _
                            "End of period rollover cannot continue.", "Unbalanced transaction", MessageBoxButtons.OK, MessageBoxIcon.Error)

            MessageBox.Show("Total Debits: " & decTotalDebit & vbCrLf & _
                            "Total Credits: " & decTotalCredit)

            ' The provision and tax credits are open to correction again.
            ctrProvisionForTax.cbxAmount.ReadOnly = False
            For Each ctrTaxCredit As ProfitAndLossItemLine In colTaxCreditsControls
                ctrTaxCredit.cbxAmount.ReadOnly = False
            Next
            btnBack.Enabled = True
            btnCancel.Enabled = True
            btnNext.Enabled = True
            Exit Sub
        End If

        ' Show the transaction to the user confirming with them whether they wish to process
        Dim strTransactionString As String = objTransaction.FullDisplayString

        ' check for large transactions; if they are large, show only the number of lines
        If objTransaction.LineItems.Items.Count > 30 Then
            strTransactionString = "(number of lines: " & objTransaction.LineItems.Items.Count & ")"

        End If

        If MessageBox.Show("The following transaction has been created to clear income and expenses" + vbCrLf + vbCrLf + _
                     "in preparation for the new financial period and enable distribution to investors." + vbCrLf + vbCrLf + _
                    strTransactionString + vbCrLf + vbCrLf + _
                    "Would you like to continue?" + vbCrLf + vbCrLf + _
                     "Yes - process tranaction and continue to next step" + vbCrLf + _
                     "No - do not process transaction, stay on this screen", _
                     "Process?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            ' The transaction is saved into objEndOfPeriod only after Next returns, so during Next
            ' the end-of-period object still holds whatever it held before.
            objWizardController.Next(Me)

            ' save transaction in end of period object
            objEndOfPeriod.IncomeAndExpenseClearingTransaction = objTransaction
        End If

        ' The provision and tax credits are open to correction again, on No or on coming Back.
        ctrProvisionForTax.cbxAmount.ReadOnly = False
        For Each ctrTaxCredit As ProfitAndLossItemLine In colTaxCreditsControls
            ctrTaxCredit.cbxAmount.ReadOnly = False
        Next
        btnBack.Enabled = True
        btnCancel.Enabled = True
        btnNext.Enabled = True

    End Sub

    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        objWizardController.Back(Me)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        objWizardController.Cancel(Me)
    End Sub

    Private Sub FrmRolloverPageTwo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' show the help for this form
        Utilities.CascadeHelp(Me, "Rollovers.htm")

        ' set the label to include the name of the entity for which the form is being displayed
        lblProfitAndLossInfoLabel.Text = "Profit/ loss calculation for " & GlobalValues.CurrentEntity.Name

        ' load the profit and loss data for the entity
        LoadData()
    End Sub

    ' PROPERTY CONTROL SUBS: ----------------------------------------------------------------------
    Private Delegate Sub UpdateUI()
    Private Delegate Sub UpdateUIProgress(ByVal ArgValue As Integer)

    ' Get updates to UI performed on UI thread
    Private Sub UpdateProgressValue(ByVal ArgValue As Integer)
        If Me.InvokeRequired Then

            Dim objArgValue
            Dim objDelegate As New UpdateUIProgress(AddressOf UpdateProgressValue)
            objArgValue = ArgValue

            Me.Invoke(objDelegate, New Object() {objArgValue})
        Else
            prbLoading.Value = ArgValue
            prbLoading.Refresh()
        End If
    End Sub
#End Region

#Region "  Methods  "
    ' HELPER SUBS: --------------------------------------------------------------------------------
    Private Sub LoadData()
        prbLoading.Value = 0
        prbLoading.Visible = True
        prbLoading.Refresh()
        lblLoading.Visible = True

        btnBack.Enabled = False
        btnCancel.Enabled = False
        btnNext.Enabled = False

        ' load the profit & loss statements
        LoadProfitAndLossData()

        btnBack.Enabled = True
        btnCancel.Enabled = True
        btnNext.Enabled = True

        prbLoading.Visible = False
        lblLoading.Visible = False
    End Sub

    Private Sub GetIncomeAndExpense()
        ' initialise the hashtables
        HshIncome = New Hashtable
        HshExpense = New Hashtable

        ' holder for the account balance
        Dim decAccountBalance As Decimal

        ' Needs at least one account; with an empty collection this Decimal division throws on the
        ' worker thread. For example, 4 accounts give a step of 25, reporting 0, 25, 50 and 75.
        Dim decProgressStep As Decimal = (100D / GlobalValues.CurrentEntity.AccountCollection.Items.Count)
        Dim decTotalProgress As Decimal = 0

        ' add the accounts to the hashtables
        For Each objAccount As Account In GlobalValues.CurrentEntity.AccountCollection.Items

            ' Show stage progress
            If decTotalProgress < 100 Then
                UpdateProgressValue(CInt(decTotalProgress))
                decTotalProgress += decProgressStep
            End If

            ' work only with profit & loss accounts
            If Not objAccount.IsSummary AndAlso (objAccount.Type = AccountType.Income OrElse objAccount.Type = AccountType.Expense) _
            AndAlso objAccount.RollToAccountNumber.Equals(GlobalValues.CurrentEntity.AccountReferences("PRFLOSS")) Then

                ' get the balance
                decAccountBalance = objAccount.BalanceOn(GlobalValues.CurrentEntity.EndOfPeriod, True)

                If decAccountBalance <> 0 Then

                    Select Case objAccount.Type

                        Case AccountType.Income
                            ' check that the account doesn't previously or subsequently exist
                            ' in the other hashtable; if so, remove it
                            If HshIncome.ContainsKey(objAccount.Number) Then HshIncome.Remove(objAccount.Number)

                            HshIncome.Add(objAccount.Number, objAccount.BalanceOn(GlobalValues.CurrentEntity.EndOfPeriod, True))

                        Case AccountType.Expense
                            ' check that the account doesn't previously or subsequently exist
                            ' in the other hashtable; if so, remove it
                            If HshExpense.ContainsKey(objAccount.Number) Then HshIncome.Remove(objAccount.Number)

                            HshExpense.Add(objAccount.Number, objAccount.BalanceOn(GlobalValues.CurrentEntity.EndOfPeriod, True))

                    End Select
                End If
            End If
        Next
    End Sub

    Private Sub LoadProfitAndLossData()
        ' holder for the account balance
        Dim decAccountBalance As Decimal

        ' ProfitAndLossDetails collection, which controls the profit and loss control collection
        Dim decTotalIncome As Decimal = 0
        Dim decTotalExpense As Decimal = 0

        ' progress tracking holders
        Dim decProgressStep As Decimal = 100
        Dim decHalfProgress As Decimal = 50
        Dim decTotalProgress As Decimal = 0

        pnlProfitAndLoss.Controls.Clear()

        prbLoading.Value = 0
        prbLoading.Refresh()

        ' GetIncomeAndExpense reports progress through Invoke, which waits for this thread to
        ' handle it. The DoEvents loop keeps messages flowing so those calls complete, where a
        ' plain Join would leave both threads waiting on each other. HshIncome and HshExpense are
        ' only complete once the thread has ended.
        Dim thdIncomeExpense As New Thread(AddressOf GetIncomeAndExpense)
        thdIncomeExpense.Start()

        ' wait
        While thdIncomeExpense.IsAlive
            Application.DoEvents()
        End While

        ' ADD CONTROLS TO THE ARRAY AND SCREEN: --------------------------------------------------

        ' Add income label
        Dim lblIncomeLabel As New Label
        lblIncomeLabel.Text = "Income"
        lblIncomeLabel.Height = 20
        lblIncomeLabel.Font = New Font(lblIncomeLabel.Font.FontFamily, lblIncomeLabel.Font.SizeInPoints, FontStyle.Bold)
        lblIncomeLabel.Location = New Point(0, 6)
        pnlProfitAndLoss.Controls.Add(lblIncomeLabel)

        ' sort the income accounts
        Dim arlIncomeAccounts As New ArrayList(HshIncome.Keys)
        ' Keys are sorted as strings, not numbers, so "10" sorts before "9".
        arlIncomeAccounts.Sort()

        ' add the accounts to the control collection
        For Each strAccountNumber As String In arlIncomeAccounts

            Dim ctrItemLine As New ProfitAndLossItemLine
            ctrItemLine.lblItemName.Text = GlobalValues.CurrentEntity.AccountCollection.GetAccount(strAccountNumber).ToString
            ctrItemLine.cbxAmount.DecimalValue = CDec(HshIncome(strAccountNumber))
            ' Each row's top is the number of controls already in the panel times 25, so the order
            ' of the Add calls fixes the layout. Headings and blank labels also take a slot and
            ' sit a further 6 pixels down.
            ctrItemLine.Location = New Point(3, pnlProfitAndLoss.Controls.Count * 25)

            ' set AccountNumber value in the control to hold the Account Number internally
            ctrItemLine.AccountNumber = strAccountNumber

            ' set the even control back colors to give the lines alternating colors
            If pnlProfitAndLoss.Controls.Count Mod 2 = 1 Then
                ctrItemLine.BackColor = SystemColors.ControlLight
            End If

            ' add the balance line and increment the total
            pnlProfitAndLoss.Controls.Add(ctrItemLine)
            decTotalIncome += CDec(HshIncome(strAccountNumber))

        Next

        ' add the total line
        Dim ctrIncomeTotalLine As New ProfitAndLossItemLine
        ctrIncomeTotalLine.lblItemName.Text = "Total Income"
        ctrIncomeTotalLine.lblItemName.Font = New Font(ctrIncomeTotalLine.lblItemName.Font.FontFamily, _
                                                       ctrIncomeTotalLine.lblItemName.Font.Size, FontStyle.Bold)

        ctrIncomeTotalLine.cbxAmount.DecimalValue = decTotalIncome
        ctrIncomeTotalLine.Location = New Point(3, pnlProfitAndLoss.Controls.Count * 25)
        pnlProfitAndLoss.Controls.Add(ctrIncomeTotalLine)

        ' add blank, to space out
        Dim lblBlank1 As New Label
        lblBlank1.Text = ""
        lblBlank1.Height = 20
        lblBlank1.Location = New Point(3, pnlProfitAndLoss.Controls.Count * 25 + 6)
        pnlProfitAndLoss.Controls.Add(lblBlank1)

        ' add expense label
        Dim lblExpenseLabel As New Label
        lblExpenseLabel.Text = "Expense"
        lblExpenseLabel.Height = 20
        lblExpenseLabel.Font = New Font(lblIncomeLabel.Font.FontFamily, lblIncomeLabel.Font.SizeInPoints, FontStyle.Bold)
        lblExpenseLabel.Location = New Point(3, pnlProfitAndLoss.Controls.Count * 25 + 6)
        pnlProfitAndLoss.Controls.Add(lblExpenseLabel)

        ' sort the expense accounts
        Dim arlExpenseAccounts As New ArrayList(HshExpense.Keys)
        arlExpenseAccounts.Sort()

        ' Loop through any expense accounts
        For Each strAccountNumber As String In arlExpenseAccounts

            Dim ctrItemLine As New ProfitAndLossItemLine
            ctrItemLine.lblItemName.Text = GlobalValues.CurrentEntity.AccountCollection.GetAccount(strAccountNumber).ToString
            ctrItemLine.cbxAmount.DecimalValue = CDec(HshExpense(strAccountNumber))
            ctrItemLine.Location = New Point(3, pnlProfitAndLoss.Controls.Count * 25)

            ' set AccountNumber value in the control to hold the Account Number internally
            ctrItemLine.AccountNumber = strAccountNumber

            ' set the even control back colors to give the lines alternating colors
            If pnlProfitAndLoss.Controls.Count Mod 2 = 1 Then
                ctrItemLine.BackColor = SystemColors.ControlLight
            End If

            ' add the balance line and increment the total
            pnlProfitAndLoss.Controls.Add(ctrItemLine)
            decTotalExpense += CDec(HshExpense(strAccountNumber))

        Next

        ' add the total line
        Dim ctrExpenseTotalLine As New ProfitAndLossItemLine
        ctrExpenseTotalLine.lblItemName.Text = "Total Expense"
        ctrExpenseTotalLine.lblItemName.Font = New Font(ctrExpenseTotalLine.lblItemName.Font.FontFamily, _
                                                        ctrExpenseTotalLine.lblItemName.Font.Size, FontStyle.Bold)

        ctrExpenseTotalLine.cbxAmount.DecimalValue = decTotalExpense
        ctrExpenseTotalLine.Location = New Point(3, pnlProfitAndLoss.Controls.Count * 25)
        pnlProfitAndLoss.Controls.Add(ctrExpenseTotalLine)

        ' add blank, to space out
        Dim lblBlank As New Label
        lblBlank.Text = ""
        lblBlank.Height = 20
        lblBlank.Location = New Point(3, pnlProfitAndLoss.Controls.Count * 25 + 6)
        pnlProfitAndLoss.Controls.Add(lblBlank)

        Dim lblProfitBeforeTax As New Label
        lblProfitBeforeTax.Text = "Profit before tax"
        lblProfitBeforeTax.Height = 20
        lblProfitBeforeTax.Font = New Font(lblProfitBeforeTax.Font.FontFamily, lblProfitBeforeTax.Font.SizeInPoints, FontStyle.Bold)
        lblProfitBeforeTax.Location = New Point(3, pnlProfitAndLoss.Controls.Count * 25 + 6)
        pnlProfitAndLoss.Controls.Add(lblProfitBeforeTax)

        ' add the profit before tax line
        Dim ctrProfitBeforeTaxLine As New ProfitAndLossItemLine
        ctrProfitBeforeTaxLine.lblItemName.Text = "Profit before tax"

        ctrProfitBeforeTaxLine.cbxAmount.DecimalValue = (decTotalIncome) - (decTotalExpense)
        ctrProfitBeforeTaxLine.Location = New Point(3, pnlProfitAndLoss.Controls.Count * 25)
        ctrProfitBeforeTaxLine.AccountNumber = ""
        pnlProfitAndLoss.Controls.Add(ctrProfitBeforeTaxLine)

        ' add a reference to this work in the form
        ctrProfitBeforeTax = ctrProfitBeforeTaxLine

        Dim lblProvisionForTax As New Label
        lblProvisionForTax.Text = "Provision for tax"
        lblProvisionForTax.Height = 20
        lblProvisionForTax.Font = New Font(lblProvisionForTax.Font.FontFamily, lblProvisionForTax.Font.SizeInPoints, FontStyle.Bold)
        lblProvisionForTax.Location = New Point(3, pnlProfitAndLoss.Controls.Count * 25 + 6)
        pnlProfitAndLoss.Controls.Add(lblProvisionForTax)

        ' next, calculate the provision for tax
        Dim decProvisionForTax As Decimal = 0
        Dim decDeductible As Decimal = 0

        ProfitAndLossInfo.GetEntityTaxableAmounts(GlobalValues.CurrentEntity, GlobalValues.CurrentEntity.StartOfPeriod, _
                                                  GlobalValues.CurrentEntity.EndOfPeriod, Date.MinValue, _
                                                  Date.MinValue, decProvisionForTax, decDeductible)

        ' add the provision for tax control
        Dim ctrProvisionForTaxLine As New ProfitAndLossItemLine
        ctrProvisionForTaxLine.lblItemName.Text = "Provision for tax"

        ctrProvisionForTaxLine.cbxAmount.DecimalValue = decProvisionForTax
        ctrProvisionForTaxLine.cbxAmount.ReadOnly = False
        ctrProvisionForTaxLine.Location = New Point(3, pnlProfitAndLoss.Controls.Count * 25)
        ctrProvisionForTaxLine.AccountNumber = "" ' no account number link
        pnlProfitAndLoss.Controls.Add(ctrProvisionForTaxLine)

        ' add a reference into the form for this control
        ctrProvisionForTax = ctrProvisionForTaxLine

        ' add event handler so that if the control value changes, the items that depend on it will recalculate
        AddHandler ctrProvisionForTaxLine.cbxAmount.TextChanged, AddressOf TaxCreditTextChanged

        ' Add the tax credits, reading them from the account reference section of the database
        ' build the list of accounts to check
        Dim ArrTaxCreditRefs As String() = {"WTAXPAID", "FORTAXCRED-CO", "TAX-REBATES", "IMPCRED", _
                                            "FORTAXCRED", "OTHERTAXREBATE"}

        Dim arlTaxCreditRefs As ArrayList = New ArrayList(ArrTaxCreditRefs)
        colTaxCreditsControls = New ArrayList

        For Each strTaxCreditRef As String In arlTaxCreditRefs

            ' get the account number
            Dim strAccountNumber As String = GlobalValues.CurrentEntity.AccountReferences(strTaxCreditRef)

            ' get the account
            Dim objTaxCreditAccount As Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(strAccountNumber)

            ' for all tax credits add them, but less the other amount
            Dim ctrTaxCredit As New ProfitAndLossItemLine
            ctrTaxCredit.lblItemName.Text = "    Less: " & objTaxCreditAccount.Name

            ' The end-of-period balance is shown negated; for example, a balance of -30 appears as
            ' 30 and is subtracted from the provision to give tax payable.
            ctrTaxCredit.cbxAmount.DecimalValue = objTaxCreditAccount.BalanceOn(GlobalValues.CurrentEntity.EndOfPeriod, True) * -1

            ctrTaxCredit.cbxAmount.ReadOnly = False
            ctrTaxCredit.Location = New Point(3, pnlProfitAndLoss.Controls.Count * 25)
            ctrTaxCredit.AccountNumber = strAccountNumber

            ' set the even control back colors to give the lines alternating colors
            If pnlProfitAndLoss.Controls.Count Mod 2 = 1 Then
                ctrTaxCredit.BackColor = SystemColors.ControlLight
            End If

            ' add event handler so that if the control value changes, the items that depend on it will recalculate
            AddHandler ctrTaxCredit.cbxAmount.TextChanged, AddressOf TaxCreditTextChanged

            ' add the control to the form
            pnlProfitAndLoss.Controls.Add(ctrTaxCredit)

            ' add the control to the tax credit tracking list
            colTaxCreditsControls.Add(ctrTaxCredit)

        Next

        ' add the tax payable line
        Dim ctrTaxPayableLine As New ProfitAndLossItemLine
        ctrTaxPayableLine.lblItemName.Text = "Tax payable"
        ctrTaxPayableLine.cbxAmount.DecimalValue = 0

        ctrTaxPayableLine.Location = New Point(3, pnlProfitAndLoss.Controls.Count * 25)
        ctrTaxPayableLine.AccountNumber = "" ' no account number link
        pnlProfitAndLoss.Controls.Add(ctrTaxPayableLine)

        ' add a reference to this work in the form
        ctrTaxPayable = ctrTaxPayableLine

        Dim lblTotalAvailable As New Label
        lblTotalAvailable.Text = "Total available"
        lblTotalAvailable.Height = 20
        lblTotalAvailable.Font = New Font(lblIncomeLabel.Font.FontFamily, lblIncomeLabel.Font.SizeInPoints, FontStyle.Bold)
        lblTotalAvailable.Location = New Point(3, pnlProfitAndLoss.Controls.Count * 25 + 6)
        pnlProfitAndLoss.Controls.Add(lblTotalAvailable)


        ' add the total available for distribution
        Dim ctrTotalAvailableLine As New ProfitAndLossItemLine
        ctrTotalAvailableLine.lblItemName.Text = "Total available for distribution"
        Dim decAvailableForDistribution As Decimal = ctrProfitBeforeTax.cbxAmount.DecimalValue - ctrTaxPayable.cbxAmount.DecimalValue
        ctrTotalAvailableLine.cbxAmount.DecimalValue = decAvailableForDistribution
        decTotalAvailableForDistribution = decAvailableForDistribution

        ctrTotalAvailableLine.Location = New Point(3, pnlProfitAndLoss.Controls.Count * 25 + 6)
        ' The total line is the only computed line linked to an account, the PRFLOSS reference,
        ' and the journal's profit or loss line takes its amount from it.
        ctrTotalAvailableLine.AccountNumber = GlobalValues.CurrentEntity.AccountReferences("PRFLOSS")

        ' add the event handler
        AddHandler ctrTotalAvailableLine.cbxAmount.TextChanged, AddressOf UpdateTotalAvailable
        pnlProfitAndLoss.Controls.Add(ctrTotalAvailableLine)

        ctrAvailableForDistribution = ctrTotalAvailableLine

        ' This recalculation replaces the total set above, which used a tax payable still at zero,
        ' with profit before tax less provision, and fills in tax payable from the current
        ' credits.
        TaxCreditTextChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Total available is profit before tax less the full provision, not less tax payable, because
    ''' the tax credits and tax payable are journalled as separate credits; that is what keeps the
    ''' clearing journal balanced. This also handles the total line's own TextChanged, so a hand
    ''' edit of that box is recomputed back to this figure.
    ''' </summary>
    Private Sub UpdateTotalAvailable(ByVal sender As Object, ByVal e As EventArgs)
        Dim decAvailableForDistribution As Decimal = ctrProfitBeforeTax.cbxAmount.DecimalValue - ctrProvisionForTax.cbxAmount.DecimalValue
        decTotalAvailableForDistribution = decAvailableForDistribution
        ctrAvailableForDistribution.cbxAmount.DecimalValue = decAvailableForDistribution
    End Sub

    Private Sub TaxCreditTextChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' get the total tax credits
        Dim decTaxCredits As Decimal = 0

        For Each ctrTaxCredit As ProfitAndLossItemLine In colTaxCreditsControls
            decTaxCredits += ctrTaxCredit.cbxAmount.DecimalValue
        Next

        ' get the provision for tax
        Dim decProvisionForTax = ctrProvisionForTax.cbxAmount.DecimalValue

        ' set the taxpayable amount (provision less credits)
        ctrTaxPayable.cbxAmount.DecimalValue = decProvisionForTax - decTaxCredits

        ' update the total available for distribution
        UpdateTotalAvailable(Nothing, Nothing)
    End Sub

    Private Function CreateClearingTransaction() As Transaction
        ' Ensure that the total available is set 
        UpdateTotalAvailable(Nothing, Nothing)

        'Put up the message to show the user
        lblLoading.Text = "Creating transaction"
        lblLoading.Visible = True
        lblLoading.Refresh()
        prbLoading.Value = 0
        prbLoading.Visible = True
        prbLoading.Refresh()

        ' set up and create a transaction, based on the controls created on the parent form
        Dim objTransaction As New Transaction

        ' add the transaction details to the object
        With objTransaction
            .DateCreated = Today
            .DateMarked = GlobalValues.CurrentEntity.EndOfPeriod
            .IsProductOfReversal = False
            .Memo = "End of period rollover: clearing income and expenses"
            .Type = TransactionType.GeneralJournal
            .PaymentReceiptJournalType = "Neither"
            .AdditionalInfoType = AdditionalInfoType.EndOfPeriodProcessing
        End With

        ' Sort the accounts and add the lineitems to the transaction accordingly
        Dim arlSortedAccounts As New ArrayList(GlobalValues.CurrentEntity.AccountCollection.Items)
        ' Relies on Account being comparable; line items are added in this sorted order.
        arlSortedAccounts.Sort()

        Dim decTotalCredit As Decimal = 0
        Dim decTotalDebit As Decimal = 0
        Dim decAccountBalance As Decimal
        ' Get the account numbers from the control and create the line items
        Dim decProgressStep As Decimal = (100D / arlSortedAccounts.Count)
        Dim decTotalProgress As Decimal = 0
        For Each objAccount As Account In arlSortedAccounts

            ' Show stage progress
            Application.DoEvents()
            ' The value is taken before the step is added, so the last account shows (n-1)/n of
            ' 100 and never passes the bar's maximum of 100. An empty account collection makes the
            ' step division above throw.
            prbLoading.Value = CInt(decTotalProgress)
            prbLoading.Visible = True
            prbLoading.Refresh()
            decTotalProgress += decProgressStep

            ' for each account work out the effect of clearing its balance
            If Not objAccount.IsSummary Then
                If objAccount.Type = AccountType.Income Then
                    decAccountBalance = objAccount.BalanceOn(GlobalValues.CurrentEntity.EndOfPeriod, True)
                    If decAccountBalance <> 0 Then
                        objTransaction.LineItems.Add(New LineItem(objAccount.Number, decAccountBalance, LineItemType.Debit, Nothing, "", "", False, False))
                        decTotalDebit += decAccountBalance
                    End If

                ElseIf objAccount.Type = AccountType.Expense Then

                    decAccountBalance = objAccount.BalanceOn(GlobalValues.CurrentEntity.EndOfPeriod, True)
                    If decAccountBalance <> 0 Then
                        objTransaction.LineItems.Add(New LineItem(objAccount.Number, decAccountBalance, LineItemType.Credit, Nothing, "", "", False, False))
                        decTotalCredit += decAccountBalance
                    End If

                End If
            End If
        Next

        ' Update the tax credit accounts
        Dim decTaxCredits As Decimal = 0
        For Each ctrTaxCredit As ProfitAndLossItemLine In colTaxCreditsControls
            ' Tax credit lines with a zero amount are left out, whereas the tax payable line below
            ' is always added, even at zero.
            If Not ctrTaxCredit.cbxAmount.DecimalValue = 0 Then
                Dim objLineItem As New LineItem(ctrTaxCredit.AccountNumber, ctrTaxCredit.cbxAmount.DecimalValue, LineItemType.Credit, Nothing, "", "", False, False)
                objTransaction.LineItems.Add(objLineItem)
            End If
        Next

        ' Update the tax payable account
        Dim strTaxPayableAccountNumber As String = GlobalValues.CurrentEntity.AccountReferences("ITXPYBL")

        ' generate the line item
        Dim objLineItemTaxPayable As New LineItem(strTaxPayableAccountNumber, ctrTaxPayable.cbxAmount.DecimalValue, _
                                          LineItemType.Credit, Nothing, "", "", False, False)

        ' add the line item to the transaction
        objTransaction.LineItems.Add(objLineItemTaxPayable)

        ' Update the profit or loss account
        Dim decAvailableForDistribution As Decimal = ctrAvailableForDistribution.cbxAmount.DecimalValue
        Dim strPrflossAccountNumber As String = GlobalValues.CurrentEntity.AccountReferences("PRFLOSS")

        ' use the enumerators to decide whether a debit or credit is required
        Dim objPRFLOSSLineItemType As LineItemType = LineItemType.Credit

        ' The sign of the total available picks the side of the profit or loss line, which carries
        ' the amount without its sign.
        If decAvailableForDistribution < 0 Then
            objPRFLOSSLineItemType = LineItemType.Debit
        End If

        ' generate the line item
        Dim objLineItemPRFLOSS As New LineItem(strPrflossAccountNumber, Math.Abs(decAvailableForDistribution), _
                                          objPRFLOSSLineItemType, Nothing, "", "", False, False)

        ' add the line item to the transaction
        objTransaction.LineItems.Add(objLineItemPRFLOSS)

        ' Remove the loading label
        lblLoading.Text = ""
        lblLoading.Visible = False
        prbLoading.Value = 0
        prbLoading.Visible = False
        prbLoading.Refresh()

        Return objTransaction

    End Function
#End Region

#Region "  Constructors  "
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Only the reference passed in is kept. The Yes path of StartNext writes the clearing
    ''' transaction to this object, and the parameterless constructor leaves it Nothing.
    ''' </summary>
    Public Sub New(ByRef argEndOfPeriod As EndOfPeriod)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        objEndOfPeriod = argEndOfPeriod
    End Sub
#End Region

End Class
