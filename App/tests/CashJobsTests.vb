Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' Cash, banking, journal and ledger jobs, each run through the program's own
''' screens and controllers on an entity made the way the create-entity wizard makes one.
''' </summary>
Public Class CashJobsTests
    Implements IDisposable

    Private ReadOnly cltBefore As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
    Private ReadOnly objEntity As Entity
    Private ReadOnly datStart As Date

    Public Sub New()
        ManageInvestRegistry.FilesPath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "files")
        objEntity = New Entity
        GlobalValues.CurrentEntity = objEntity
        objEntity.Name = "Cash Jobs"
        ' A whole year that has already passed, so no date in it is in the future.
        datStart = New Date(Today.Year - 1, Today.Month, 1)
        objEntity.DateFormed = datStart.AddYears(-1)
        objEntity.CultureInfo = New Globalization.CultureInfo("en-AU")
        objEntity.EntityType = "Company"
        objEntity.BaseCurrencyCode = "AUD"
        objEntity.StartOfPeriod = datStart
        objEntity.EndOfPeriod = datStart.AddYears(1).AddDays(-1)
        Dim objCard As New Company
        objCard.CardName = objEntity.Name
        ' The wizard makes the entity's own card its investor when none is given.
        objCard.IsInvestor = True
        objEntity.CardID = objEntity.BusinessCardCollection.Add(objCard).ID
        ' The create-entity wizard's steps (pages three to six).
        SetupUtilities.MakeDefaultAssetAllocationCategories(objEntity.CultureInfo)
        SetupUtilities.MakeDefaultAccountReferenceTable(objEntity.CultureInfo)
        SetupUtilities.MakeDefaultAssetClasses(objEntity.CultureInfo)
        SetupUtilities.MakeDefaultPaymentReceiptTypes(objEntity.CultureInfo)
        SetupUtilities.MakeDefaultTaxes(objEntity.CultureInfo)
        SetupUtilities.MakeDefaultIncomeTaxes(objEntity.CultureInfo)
        SetupUtilities.MakeDefaultAccounts(objEntity.CultureInfo)
        SetupUtilities.MakeDynamicAccounts(objEntity.CultureInfo)
        SetupUtilities.MakeCapitalGainRules(objEntity.CultureInfo)
        SetupUtilities.AssignRolloverAccounts()
        Dim objMain As New BankAccount("First Bank", "111", "Cheque", "Town", "0000", "", "")
        objMain.IsPrimary = True
        objEntity.BankAccountCollection.Add(objMain)
        objEntity.BankAccountCollection.Add(New BankAccount("Second Bank", "222", "Savings", "Town", "0000", "", ""))
        objEntity.ExchangeCollection = New ExchangeCollection
        SetupUtilities.MakeDefaultExchanges(objEntity.CultureInfo)
        SetupUtilities.MakeDefaultGICSTable()
        objEntity.AssetCollection.Add(New Cash())
        GlobalValues.EntitySourceFolder = NewFolder()
        GlobalValues.EntityFileName = objEntity.Name & ".minv"
        ' As when the entity is opened from its file (DataController): its culture for the screens.
        Threading.Thread.CurrentThread.CurrentCulture = objEntity.CultureInfo
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Threading.Thread.CurrentThread.CurrentCulture = cltBefore
    End Sub


    Private Function Account(ByVal argNumber As String) As Account
        Return objEntity.AccountCollection.GetAccount(argNumber)
    End Function

    Private Function Bank(ByVal argIndex As Integer) As BankAccount
        Return CType(objEntity.BankAccountCollection.Items(argIndex), BankAccount)
    End Function

    ''' <summary>Fills the first receipt or payment lines of a cash form: an account number and an amount each.</summary>
    Private Sub FillLines(ByVal argForm As Form, ByVal ParamArray argLines() As Object)
        Dim pnlLines As Panel = Find(Of Panel)(argForm, "pnlLines")
        For intLine As Integer = 0 To argLines.Length \ 2 - 1
            Dim ctlLine As Control = pnlLines.Controls(intLine)
            Find(Of AccountLine)(ctlLine, "aclAccount").Account = Account(CStr(argLines(2 * intLine)))
            Find(Of CurrencyBox)(ctlLine, "cbxAmount").DecimalValue = CDec(argLines(2 * intLine + 1))
        Next
    End Sub

    <Fact>
    Public Sub CashReceiptPostsItsLinesToTheBankAndTheIncomeAccounts()
        Using frm As New FrmCashReceipt("")
            frm.Show()
            Find(Of Button)(frm, "btnAddNew").PerformClick()
            Find(Of TextBox)(frm, "txtReferenceNumber").Text = "R1"
            Find(Of DateControl)(frm, "dctDate").DateValue = datStart.AddDays(10)
            Find(Of ComboBox)(frm, "cmbBankAccount").SelectedItem = Bank(1)
            Find(Of ComboBox)(frm, "cmbReceiptType").SelectedItem = "Interest"
            Find(Of TextBox)(frm, "txtMemo").Text = "Interest and other"
            ' An empty amount is refused first.
            Using dlg As New Dialogs(DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnProcess").PerformClick()
                Assert.Equal({"Empty Cash Receipt"}, dlg.Seen)
            End Using
            Assert.Empty(objEntity.TransactionCollection.Items)
            Find(Of CurrencyBox)(frm, "cbxTotalIncTax").DecimalValue = 150D
            FillLines(frm, "43000", 100D, "46000", 50D)

            Using dlg As New Dialogs(DialogResult.Yes) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnProcess").PerformClick()
                Assert.Equal({"Please confirm"}, dlg.Seen)
            End Using
            ' A changed receipt whose save is declined keeps the screen open on Exit.
            Dim trvReceipts As TreeView = Find(Of TreeView)(frm, "trvCashReceipts")
            trvReceipts.SelectedNode = trvReceipts.Nodes(0).Nodes(0)
            Find(Of DateControl)(frm, "dctDate").DateValue = datStart.AddDays(11)
            Using dlg As New Dialogs(DialogResult.Yes, DialogResult.No)
                Find(Of Button)(frm, "btnExit").PerformClick()
                Assert.Equal({"Save?", "Significant Difference", "Not Saved"}, dlg.Seen)
            End Using
            Assert.True(frm.Visible)
        End Using

        Dim objReceipt As Transaction = Assert.Single(objEntity.TransactionCollection.Items.Cast(Of Transaction))
        Assert.Equal(TransactionType.CashReceipt, objReceipt.Type)
        Assert.Equal("Interest", objReceipt.PaymentReceiptJournalType)
        ' Lines left without an asset are tagged to none.
        Assert.All(objReceipt.LineItems.Items.Cast(Of LineItem), Sub(l) Assert.Null(l.AssetIDList))
        Assert.Equal(150D, Bank(1)(datStart.AddDays(10)))
        Assert.Equal(100D, Account("43000").BalanceOn(datStart.AddDays(10)))
        Assert.Equal(50D, Account("46000").BalanceOn(datStart.AddDays(10)))
    End Sub

    <Fact>
    Public Sub CashPaymentWithTaxPostsAndIsSavedAsATemplate()
        Dim objGST As ConsumptionTax = CType(objEntity.ConsumptionTaxCollection.Items(0), ConsumptionTax)
        Using frm As New FrmCashPayment("")
            frm.Show()
            Find(Of Button)(frm, "btnAddNew").PerformClick()
            Find(Of TextBox)(frm, "txtReferenceNumber").Text = "P1"
            Find(Of DateControl)(frm, "dctDate").DateValue = datStart.AddDays(20)
            Find(Of ComboBox)(frm, "cmbBankAccount").SelectedItem = Bank(0)
            Find(Of ComboBox)(frm, "cmbPaymentType").SelectedItem = "Cheque"
            Find(Of TextBox)(frm, "txtMemo").Text = "Fees"
            Find(Of CurrencyBox)(frm, "cbxTotalIncTax").DecimalValue = 130D
            FillLines(frm, "51000", 20D, "52000", 110D)
            Find(Of ComboBox)(Find(Of Panel)(frm, "pnlLines").Controls(1), "cboTax").SelectedItem = objGST
            Find(Of CheckBox)(frm, "chkSaveTemplate").Checked = True

            Using dlg As New Dialogs(DialogResult.Yes, New Action(Of Form)(Sub(frmName)
                                                                             Find(Of TextBox)(frmName, "txtTemplateName").Text = "Monthly fees"
                                                                             Find(Of Button)(frmName, "btnOK").PerformClick()
                                                                         End Sub)) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnProcess").PerformClick()
                Assert.Equal({"Please confirm", "Save as Template"}, dlg.Seen)
            End Using
        End Using

        Dim datPaid As Date = datStart.AddDays(20)
        Dim objPayment As Transaction = Assert.Single(objEntity.TransactionCollection.Items.Cast(Of Transaction))
        Assert.Equal(TransactionType.CashPayment, objPayment.Type)
        Assert.Equal(-130D, Bank(0)(datPaid))
        Assert.Equal(20D, Account("51000").BalanceOn(datPaid))
        Assert.Equal(100D, Account("52000").BalanceOn(datPaid))
        Assert.Equal(10D, Account(objGST.PaidAccountNumber).BalanceOn(datPaid))
        Dim objTemplate As Template = Assert.Single(objEntity.TemplateCollection.Items.Cast(Of Template))
        Assert.Equal("Monthly fees", objTemplate.Name)
        Assert.Equal(objPayment.ID, Assert.Single(objTemplate.ProcessedIDs.Cast(Of String)))
        Assert.Equal(130D, objTemplate.TotalAmount)
    End Sub

    <Fact>
    Public Sub BankTransferMovesMoneyBetweenTheTwoBankAccounts()
        Using frm As New FrmBankTransfer
            frm.Show()
            Find(Of ComboBox)(frm, "cboTransferFrom").SelectedItem = Bank(0)
            Find(Of ComboBox)(frm, "cboTransferTo").SelectedItem = Bank(1)
            Find(Of DateControl)(frm, "dtcTransferDate").DateValue = datStart.AddDays(5)
            Using dlg As New Dialogs(DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnTransfer").PerformClick()
                Assert.Equal({"Zero Amount"}, dlg.Seen)
            End Using
            Find(Of CurrencyBox)(frm, "ctxAmount").DecimalValue = 75D
            Using dlg As New Dialogs(DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnTransfer").PerformClick()
                Assert.Equal({"Transfer complete"}, dlg.Seen)
            End Using
        End Using

        Dim objTransfer As Transaction = Assert.Single(objEntity.TransactionCollection.Items.Cast(Of Transaction))
        Assert.Equal(TransactionType.GeneralJournal, objTransfer.Type)
        Assert.Equal(-75D, Bank(0)(datStart.AddDays(5)))
        Assert.Equal(75D, Bank(1)(datStart.AddDays(5)))
    End Sub

    <Fact>
    Public Sub BankAccountsAreAddedWithTheirLedgerAccountRenamedAndRemoved()
        Using frm As New FrmBankAccounts
            frm.Show()
            Find(Of Button)(frm, "btnAddNew").PerformClick()
            Find(Of TextBox)(frm, "txtFinancialInstitutionName").Text = "Third Bank"
            Find(Of TextBox)(frm, "txtAccountName").Text = "Term deposit"
            Find(Of TextBox)(frm, "txtAccountNumber").Text = "333"
            Using dlg As New Dialogs(DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnAdd").PerformClick()
                Assert.Equal({"No Branch Name Entered."}, dlg.Seen)
            End Using
            Find(Of TextBox)(frm, "txtBranch").Text = "City"
            Using dlg As New Dialogs(DialogResult.Yes) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnAdd").PerformClick()
                Assert.Equal({"Add Card?"}, dlg.Seen)
            End Using
            Dim objThird As BankAccount = Bank(2)
            Assert.Equal("11010-" & objThird.IdNo, objThird.GLAccountNumber)
            Assert.Equal("11010", Account(objThird.GLAccountNumber).ParentNumber)
            Assert.Equal("Third Bank", objEntity.BusinessCardCollection.GetCardByID(objThird.BusinessCardID).CardName)

            ' Edit: the ledger account takes the bank account's new name.
            Dim lstBanks As ListBox = Find(Of ListBox)(frm, "lstBankAccounts")
            lstBanks.SelectedIndex = 2
            Find(Of TextBox)(frm, "txtAccountNumber").Text = "334"
            Find(Of Button)(frm, "btnSave").PerformClick()
            Assert.Equal("334", Bank(2).AccountNumber)
            Assert.Equal("Third Bank : 334", Account(objThird.GLAccountNumber).Name)

            ' Remove: the bank account goes with its ledger account.
            lstBanks.SelectedIndex = 2
            Using dlg As New Dialogs(DialogResult.Yes) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnRemove").PerformClick()
                Assert.Equal({"Please Confirm"}, dlg.Seen)
            End Using

            ' A bank account whose ledger account is gone is still shown.
            objEntity.AccountCollection.Remove(Account(Bank(1).GLAccountNumber))
            lstBanks.SelectedIndex = 1
            Assert.Equal(Bank(1).AccountNumber, Find(Of TextBox)(frm, "txtAccountNumber").Text)
        End Using
        Assert.Equal(2, objEntity.BankAccountCollection.Items.Count)
        Assert.DoesNotContain(objEntity.AccountCollection.Items.Cast(Of Account), Function(a) a.Number = "11010-00003")
    End Sub

    ''' <summary>A holding of shares in the Australian Shares class, paid from the primary bank account.</summary>
    Private Function BuyShares(ByVal argCode As String, ByVal argUnits As Decimal, ByVal argDate As Date) As FinancialStandard
        Dim objShare As New FinancialStandard("501", True)
        objShare.Code = argCode
        objShare.Name = argCode
        objShare.ShortName = argCode
        objShare.PurchaseDate = argDate
        objShare.CostPerUnit = 2D
        objShare.NumberOfUnitsPurchased = argUnits
        objShare.TotalPurchaseCost = argUnits * 2D
        objShare.CostBasePerUnit = 2D
        objShare.OwnershipRecord.Add(argDate, argUnits)
        objEntity.AssetCollection.Add(objShare)
        objShare.AccountNumber = "13001 - " & objShare.ID
        objEntity.AccountCollection.Add(New Account(objShare.AccountNumber, "", objShare.ToString, AccountType.Asset, False, Nothing, objShare, Nothing, Account("13001"), True, False))
        Assert.True(AssetPurchaseHelper.CreatePurchaseTransaction(TransactionType.CashPayment, objShare, Bank(0), False))
        Return objShare
    End Function

    <Fact>
    Public Sub DividendWithAFrankingCreditIsRecordedFromACashReceipt()
        Dim objShare As FinancialStandard = BuyShares("ABC", 1000D, datStart.AddDays(1))
        Dim datPaid As Date = datStart.AddDays(40)
        Dim actWorkDividend As New Action(Of Form)(
            Sub(frmDividend)
                frmDividend.BeginInvoke(New MethodInvoker(
                    Sub()
                        ' No asset chosen yet: refused.
                        Find(Of Button)(frmDividend, "btnProcess").PerformClick()
                        Find(Of ComboBox)(frmDividend, "cmbAssetClass").DroppedDown = False
                        Find(Of ComboBox)(frmDividend, "cmbAssetClass").SelectedItem = objEntity.AssetClassCollection.GetByTypeNumber("501")
                        Find(Of ComboBox)(frmDividend, "cmbAsset").SelectedItem = "ABC"
                        Dim ctlComponent As ComponentLineControl = CType(Find(Of Panel)(frmDividend, "pnlDistributionComponents").Controls(0), ComponentLineControl)
                        ctlComponent.NameText = "Franked dividend"
                        ctlComponent.IncomeAccountNumber = "41010"
                        ctlComponent.Amount = 70D
                        Dim ctlCredit As TaxCreditLineControl = CType(Find(Of Panel)(frmDividend, "pnlTaxCredits").Controls(0), TaxCreditLineControl)
                        ctlCredit.NameText = "Imputation Credit"
                        ctlCredit.LiabilityAccountNumber = "24030"
                        ctlCredit.IncomeAccountNumber = "41010"
                        ctlCredit.Amount = 30D
                        Find(Of Button)(frmDividend, "btnProcess").PerformClick()
                    End Sub))
            End Sub)

        Using frm As New FrmCashReceipt("")
            frm.Show()
            Find(Of Button)(frm, "btnAddNew").PerformClick()
            Find(Of DateControl)(frm, "dctDate").DateValue = datPaid
            Find(Of ComboBox)(frm, "cmbBankAccount").SelectedItem = Bank(0)
            Find(Of CurrencyBox)(frm, "cbxTotalIncTax").DecimalValue = 70D
            Using dlg As New Dialogs(actWorkDividend, DialogResult.OK, DialogResult.Yes, DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                Find(Of ComboBox)(frm, "cmbReceiptType").SelectedItem = "Dividend"
                Assert.Equal({"Dividend", "No Asset Class Selected", "Create Transaction?", "Dividend successful"}, dlg.Seen)
            End Using
        End Using

        Dim objReceipt As Transaction = objEntity.TransactionCollection.Items.Cast(Of Transaction).Single(Function(t) t.DividendTagID IsNot Nothing)
        Dim objDividend As Dividend = CType(objEntity.DividendCollection.GetObjectById(objReceipt.DividendTagID), Dividend)
        Assert.Equal(objShare.ID, Assert.Single(objDividend.AssetIDs.Cast(Of String)))
        Assert.Equal(100D, objDividend.TotalIncome)
        Assert.Equal(70D, Bank(0)(datPaid) - Bank(0)(datStart.AddDays(1)))
        Assert.Equal(100D, Account("41010").BalanceOn(datPaid))
        Assert.Equal(-30D, Account("24030").BalanceOn(datPaid))
        ' A tax-deferred line of 70 over the 1000 units lowers their cost base by 0.07 a unit.
        Dim objDeferred As New Dividend(datPaid, DividendDistributionType.Distribution, "501", "ABC", False, False, 0D, "", "")
        objDeferred.AssetIDs.Add(objShare.ID)
        objDeferred.ComponentLines.Add(New ComponentLine("Tax Deferred Amount", "", True, 70D))
        objDeferred.ProcessCostBaseReductions()
        Assert.Equal(1.93D, CType(objEntity.AssetCollection.GetObjectById(objShare.ID), FinancialStandard).CostBasePerUnit)
        ' Reversing one with two tax-deferred lines brings back the 1.93 it started from.
        Dim objTwoLines As New Dividend(datPaid, DividendDistributionType.Distribution, "501", "ABC", False, False, 0D, "", "")
        objTwoLines.AssetIDs.Add(objShare.ID)
        objTwoLines.ComponentLines.Add(New ComponentLine("Tax Deferred Amount", "", True, 70D))
        objTwoLines.ComponentLines.Add(New ComponentLine("Tax Deferred Amount", "", True, 30D))
        objTwoLines.ProcessCostBaseReductions()
        objTwoLines.ReverseCostBaseReductions()
        Assert.Equal(1.93D, CType(objEntity.AssetCollection.GetObjectById(objShare.ID), FinancialStandard).CostBasePerUnit)
    End Sub

    <Fact>
    Public Sub ImputationCreditCalculatorCarriesBackOnlyTheCreditItShows()
        Dim cbxCredit As New CurrencyBox
        Using frm As New FrmImputationCreditCalc
            frm.SetReferencedControl(cbxCredit)
            frm.Show()
            Find(Of CurrencyBox)(frm, "cbxAmountReceived").DecimalValue = 70D
            Find(Of DecimalTextBox)(frm, "dtxCorporateTaxRate").Text = "30"
            Find(Of DecimalTextBox)(frm, "dtxPercentFranked").Text = "100"
            Assert.Equal(30D, Find(Of CurrencyBox)(frm, "cbxImputationCredit").DecimalValue)
            ' A 100% rate has no credit: the screen shows n/a, and OK carries back none.
            Find(Of DecimalTextBox)(frm, "dtxCorporateTaxRate").Text = "100"
            Find(Of Button)(frm, "btnOk").PerformClick()
        End Using
        Assert.Equal(0D, cbxCredit.DecimalValue)
    End Sub

    <Fact>
    Public Sub ComponentsOfAPastDividendReplaceItsLumpSum()
        BuyShares("ABC", 1000D, datStart.AddDays(1))
        Dim datPaid As Date = datStart.AddDays(40)
        ' A dividend recorded with its details left for later: a lump sum to Other Income.
        Using frm As New FrmDividend
            frm.DividendDistribution = DividendDistributionType.Dividend
            frm.Date = datPaid
            frm.BankAccountID = Bank(0).ID
            frm.TotalDividendAmount = 70D
            frm.Show()
            Find(Of ComboBox)(frm, "cmbAssetClass").SelectedItem = objEntity.AssetClassCollection.GetByTypeNumber("501")
            Find(Of ComboBox)(frm, "cmbAsset").SelectedItem = "ABC"
            Find(Of CheckBox)(frm, "chkDetailsLater").Checked = True
            Find(Of CurrencyBox)(frm, "cbxAmountReceived").DecimalValue = 70D
            Find(Of AccountLine)(frm, "aclDetailsLaterAccount").AccountNumber = "46000"
            ' Declined at the confirmation: no dividend is left behind.
            Using dlg As New Dialogs(DialogResult.No) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnProcess").PerformClick()
                Assert.Equal({"Create Transaction?"}, dlg.Seen)
            End Using
            Assert.Empty(objEntity.DividendCollection.Items)
            Using dlg As New Dialogs(DialogResult.Yes, DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnProcess").PerformClick()
            End Using
        End Using
        Dim objLumpSum As Dividend = CType(Assert.Single(objEntity.DividendCollection.Items), Dividend)
        Assert.True(objLumpSum.DetailsLater)
        Assert.Equal(70D, Account("46000").BalanceOn(datPaid))

        Using frm As New FrmCompleteDetails
            frm.DividendDistribution = DividendDistributionType.Dividend
            frm.BankAccountID = Bank(0).ID
            frm.Show()
            Find(Of ComboBox)(frm, "cmbAssetClass").SelectedItem = objEntity.AssetClassCollection.GetByTypeNumber("501")
            Find(Of ComboBox)(frm, "cmbAsset").SelectedItem = "ABC"
            Assert.Equal(objLumpSum, Assert.Single(Find(Of CheckedListBox)(frm, "chlItemsToInclude").CheckedItems.Cast(Of Dividend)))
            ' Unticking the record, as with the keyboard, takes it out of the total to allocate.
            Find(Of CheckedListBox)(frm, "chlItemsToInclude").SetItemChecked(0, False)
            Assert.Equal(0D, Find(Of CurrencyBox)(frm, "cbxTotalToAllocate").DecimalValue)
            Find(Of CheckedListBox)(frm, "chlItemsToInclude").SetItemChecked(0, True)
            Dim pnlComponents As Panel = Find(Of Panel)(frm, "pnlDistributionComponents")
            CType(pnlComponents.Controls(0), ComponentLineControl).IncomeAccountNumber = "41010"
            CType(pnlComponents.Controls(0), ComponentLineControl).Amount = 50D
            CType(pnlComponents.Controls(1), ComponentLineControl).IncomeAccountNumber = "42040"
            CType(pnlComponents.Controls(1), ComponentLineControl).Amount = 10D
            Using dlg As New Dialogs(DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnProcess").PerformClick()
                Assert.Equal({"Allocation Mismatch"}, dlg.Seen)
            End Using
            CType(pnlComponents.Controls(1), ComponentLineControl).Amount = 20D
            ' The franking credit comes on top of the cash received.
            Dim ctlCredit As TaxCreditLineControl = CType(Find(Of Panel)(frm, "pnlTaxCredits").Controls(0), TaxCreditLineControl)
            ctlCredit.LiabilityAccountNumber = "24030"
            ctlCredit.IncomeAccountNumber = "41010"
            ctlCredit.Amount = 30D
            Using dlg As New Dialogs(DialogResult.OK, DialogResult.OK, DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnProcess").PerformClick()
                Assert.Equal({"Update successful.", "Success", "Entry Processed"}, dlg.Seen)
            End Using
        End Using

        Dim objComplete As Dividend = CType(Assert.Single(objEntity.DividendCollection.Items), Dividend)
        Assert.False(objComplete.DetailsLater)
        Assert.Equal(datPaid, objComplete.Date)
        Assert.Equal(2, objComplete.ComponentLines.Count)
        Assert.Equal(0D, Account("46000").BalanceOn(datPaid))
        Assert.Equal(80D, Account("41010").BalanceOn(datPaid))
        Assert.Equal(20D, Account("42040").BalanceOn(datPaid))
        Assert.Equal(-30D, Account("24030").BalanceOn(datPaid))
        Assert.Equal(70D, Bank(0)(datPaid) - Bank(0)(datStart.AddDays(1)))

        ' Two lump sums of 100 and 200 completed together: a third and two thirds of each line,
        ' rounded to cents, still add up to each lump sum.
        For intDay As Integer = 1 To 2
            Using frm As New FrmDividend
                frm.DividendDistribution = DividendDistributionType.Dividend
                frm.Date = datPaid.AddDays(intDay)
                frm.BankAccountID = Bank(0).ID
                frm.TotalDividendAmount = 100D * intDay
                frm.Show()
                Find(Of ComboBox)(frm, "cmbAssetClass").SelectedItem = objEntity.AssetClassCollection.GetByTypeNumber("501")
                Find(Of ComboBox)(frm, "cmbAsset").SelectedItem = "ABC"
                Find(Of CheckBox)(frm, "chkDetailsLater").Checked = True
                Find(Of CurrencyBox)(frm, "cbxAmountReceived").DecimalValue = 100D * intDay
                Find(Of AccountLine)(frm, "aclDetailsLaterAccount").AccountNumber = "46000"
                Using dlg As New Dialogs(DialogResult.Yes, DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                    Find(Of Button)(frm, "btnProcess").PerformClick()
                End Using
            End Using
        Next
        Using frm As New FrmCompleteDetails
            frm.DividendDistribution = DividendDistributionType.Dividend
            frm.BankAccountID = Bank(0).ID
            frm.Show()
            Find(Of ComboBox)(frm, "cmbAssetClass").SelectedItem = objEntity.AssetClassCollection.GetByTypeNumber("501")
            Find(Of ComboBox)(frm, "cmbAsset").SelectedItem = "ABC"
            Dim pnlComponents As Panel = Find(Of Panel)(frm, "pnlDistributionComponents")
            For Each objLine In {Tuple.Create(0, "41010", 1.01D), Tuple.Create(1, "42040", 1.01D), Tuple.Create(2, "41010", 297.98D)}
                CType(pnlComponents.Controls(objLine.Item1), ComponentLineControl).IncomeAccountNumber = objLine.Item2
                CType(pnlComponents.Controls(objLine.Item1), ComponentLineControl).Amount = objLine.Item3
            Next
            Using dlg As New Dialogs() With {.Otherwise = DialogResult.OK}
                Find(Of Button)(frm, "btnProcess").PerformClick()
                Assert.Equal({"Update successful.", "Success", "Entry Processed", "Update successful.", "Success", "Entry Processed"}, dlg.Seen)
            End Using
        End Using
        Assert.Equal(0D, Account("46000").BalanceOn(datPaid.AddDays(2)))
        Assert.Equal(400D, Account("41010").BalanceOn(datPaid.AddDays(2)) + Account("42040").BalanceOn(datPaid.AddDays(2)))
    End Sub

    ''' <summary>Fills the first lines of a general journal: an account number, a debit and a credit each.</summary>
    Private Sub FillJournalLines(ByVal argForm As Form, ByVal ParamArray argLines() As Object)
        Dim pnlLines As Panel = Find(Of Panel)(argForm, "pnlLines")
        For intLine As Integer = 0 To argLines.Length \ 3 - 1
            Dim ctlLine As Control = pnlLines.Controls(intLine)
            Find(Of AccountLine)(ctlLine, "aclAccount").Account = Account(CStr(argLines(3 * intLine)))
            Find(Of CurrencyBox)(ctlLine, "cbxDebit").DecimalValue = CDec(argLines(3 * intLine + 1))
            Find(Of CurrencyBox)(ctlLine, "cbxCredit").DecimalValue = CDec(argLines(3 * intLine + 2))
        Next
    End Sub

    <Fact>
    Public Sub GeneralJournalPostsBalancedLinesAndIsReversedFromItsTree()
        Dim datJournal As Date = datStart.AddDays(30)
        Using frm As New FrmGeneralJournal("")
            frm.Show()
            Find(Of Button)(frm, "btnAddNew").PerformClick()
            Find(Of TextBox)(frm, "txtReferenceNumber").Text = "J1"
            Find(Of DateControl)(frm, "dctDate").DateValue = datJournal
            Find(Of TextBox)(frm, "txtMemo").Text = "Fees paid by the bank"
            Find(Of CurrencyBox)(frm, "cbxTotalIncTax").DecimalValue = 120D
            FillJournalLines(frm, "52000", 100D, 0D, "51000", 20D, 0D, Bank(0).GLAccountNumber, 0D, 110D)
            Using dlg As New Dialogs(DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnProcess").PerformClick()
                Assert.Equal({"Unbalanced Transaction."}, dlg.Seen)
            End Using
            ' A purchase whose credit line carries a tax without a collected account is refused after a warning.
            Find(Of ComboBox)(frm, "cmbJournalType").SelectedItem = "Purchase"
            FillJournalLines(frm, "52000", 100D, 0D, "51000", 20D, 0D, Bank(0).GLAccountNumber, 0D, 120D)
            Dim objTax As ConsumptionTax = CType(objEntity.ConsumptionTaxCollection.Items(0), ConsumptionTax)
            objTax.CollectedAccountNumber = ""
            Find(Of ComboBox)(Find(Of Panel)(frm, "pnlLines").Controls(2), "cboTax").SelectedItem = objTax
            Using dlg As New Dialogs(DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnProcess").PerformClick()
                Assert.Equal({""}, dlg.Seen)
            End Using
            Assert.Empty(objEntity.TransactionCollection.Items)
            Find(Of ComboBox)(frm, "cmbJournalType").SelectedItem = "Neither"
            FillJournalLines(frm, "52000", 100D, 0D, "51000", 20D, 0D, Bank(0).GLAccountNumber, 0D, 120D)
            ' A debit cleared back to zero unbalances the lines, so the allocated total drops to zero.
            Assert.Equal(120D, Find(Of CurrencyBox)(frm, "cbxAllocated").DecimalValue)
            Find(Of CurrencyBox)(Find(Of Panel)(frm, "pnlLines").Controls(1), "cbxDebit").DecimalValue = 0D
            Assert.Equal(0D, Find(Of CurrencyBox)(frm, "cbxAllocated").DecimalValue)
            FillJournalLines(frm, "52000", 100D, 0D, "51000", 20D, 0D, Bank(0).GLAccountNumber, 0D, 120D)
            Using dlg As New Dialogs(DialogResult.Yes) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnProcess").PerformClick()
                Assert.Equal({"Please confirm"}, dlg.Seen)
            End Using
            Dim objJournal As Transaction = Assert.Single(objEntity.TransactionCollection.Items.Cast(Of Transaction))
            Assert.Equal(TransactionType.GeneralJournal, objJournal.Type)
            Assert.Equal(-120D, Bank(0)(datJournal))
            Assert.Equal(100D, Account("52000").BalanceOn(datJournal))

            ' Reverse it from the list of journals.
            Dim trvJournals As TreeView = Find(Of TreeView)(frm, "trvJournals")
            trvJournals.SelectedNode = trvJournals.Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(n) n.Tag Is objJournal)
            ' Leaving with a new date, whose reposting is declined: the screen stays open.
            Find(Of DateControl)(frm, "dctDate").DateValue = datJournal.AddDays(1)
            Using dlg As New Dialogs(DialogResult.Yes, DialogResult.No, DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnExit").PerformClick()
                Assert.Equal({"Save?", "Significant Difference", "Not Saved"}, dlg.Seen)
            End Using
            Assert.True(frm.Visible)
            Using dlg As New Dialogs(DialogResult.Yes) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnReverse").PerformClick()
                Assert.Equal({"Reverse?"}, dlg.Seen)
            End Using
            Assert.True(objJournal.Reversed)
        End Using
        Assert.Equal(2, objEntity.TransactionCollection.Items.Count)
        Assert.Equal(0D, Bank(0)(datJournal))
        Assert.Equal(0D, Account("52000").BalanceOn(datJournal))
    End Sub

    <Fact>
    Public Sub BatchJournalsPostEachCompleteEntryAgainstTheBank()
        Dim datEntry As Date = datStart.AddDays(50)
        Using frm As New BatchJournalEntry
            frm.Show()
            Find(Of ComboBox)(frm, "cmbBankAccount").SelectedItem = Bank(1)
            Dim colEntries As List(Of JournalEntry) = Find(Of Panel)(frm, "pnlJournals").Controls.Cast(Of JournalEntry).ToList
            Dim actFill = Sub(argEntry As JournalEntry, argAccount As String, argDebit As Decimal, argCredit As Decimal)
                              Find(Of DateControl)(argEntry, "dteTransDate").DateValue = datEntry
                              Find(Of ComboBox)(argEntry, "cmbTransType").SelectedItem = If(argDebit > 0, "Purchase", "Neither")
                              Find(Of AccountLine)(argEntry, "account").AccountNumber = argAccount
                              Find(Of CurrencyBox)(argEntry, "curDebit").DecimalValue = argDebit
                              Find(Of CurrencyBox)(argEntry, "curCredit").DecimalValue = argCredit
                          End Sub
            actFill(colEntries(0), "52000", 55D, 0D)
            actFill(colEntries(1), "43000", 0D, 40D)
            ' No account: this entry is refused and stays on the screen.
            actFill(colEntries(2), "", 5D, 0D)
            ' Dated before the period: it fails to process and stays on the screen too.
            actFill(colEntries(3), "52000", 7D, 0D)
            Find(Of DateControl)(colEntries(3), "dteTransDate").DateValue = datStart.AddDays(-1)
            Using dlg As New Dialogs(DialogResult.OK, DialogResult.Yes, DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnProcess").PerformClick()
                Assert.Equal({"Incorrectly filled entry", "Confirm", "Processing Transaction Failure", "Summary Processing Errors", "Summary Entry Errors", "Processing Complete"}, dlg.Seen)
            End Using
            Assert.Null(Find(Of AccountLine)(colEntries(0), "account").Account)
            Assert.Equal(5D, Find(Of CurrencyBox)(colEntries(2), "curDebit").DecimalValue)
            Assert.Equal(7D, Find(Of CurrencyBox)(colEntries(3), "curDebit").DecimalValue)
        End Using

        Assert.Equal(2, objEntity.TransactionCollection.Items.Count)
        Assert.Equal(-15D, Bank(1)(datEntry))
        Assert.Equal(55D, Account("52000").BalanceOn(datEntry))
        Assert.Equal(40D, Account("43000").BalanceOn(datEntry))
    End Sub

    <Fact>
    Public Sub TemplateIsScheduledLoadedIntoItsFormAndItsDueDatesPosted()
        Dim objTemplate As New Template
        objTemplate.Name = "Account keeping fee"
        objTemplate.Type = TransactionType.GeneralJournal
        objTemplate.PaymentReceiptJournalType = "Neither"
        objTemplate.Memo = "Monthly fee"
        objTemplate.DateMarked = datStart.AddDays(3)
        objTemplate.AddLineItem(New LineItem("51000", 12D, LineItemType.Debit))
        objTemplate.AddLineItem(New LineItem(Bank(0).GLAccountNumber, 12D, LineItemType.Credit))
        Assert.True(objTemplate.Process())
        Dim datFirst As Date = objEntity.EndOfPeriod.AddMonths(-4)

        Using frm As New FrmTransactionTemplates
            frm.Show()
            Dim trvItems As TreeView = Find(Of TreeView)(frm, "trvItems")
            Dim nodTemplate As TreeNode = trvItems.Nodes(0).Nodes(0).Nodes(0)
            Assert.Same(objTemplate, nodTemplate.Tag)
            trvItems.SelectedNode = nodTemplate
            Find(Of CheckBox)(frm, "chkRegularTrans").Checked = True
            Find(Of DateControl)(frm, "dteStart").DateValue = datFirst
            Find(Of DateControl)(frm, "dteEnd").DateValue = Today.AddDays(60)
            Find(Of TextBox)(frm, "txtFreqNum").Text = "1"
            Using dlg As New Dialogs(DialogResult.Yes, DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnSaveTemplate").PerformClick()
                Assert.Equal({"Save Template", "Fields Not Filled"}, dlg.Seen)
            End Using
            Find(Of ComboBox)(frm, "cmbFreqPeriod").SelectedItem = "Quarters"
            Using dlg As New Dialogs(DialogResult.Yes, DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnSaveTemplate").PerformClick()
                Assert.Equal({"Save Template", "Saved"}, dlg.Seen)
            End Using
            Assert.True(objTemplate.IsScheduled)
            Assert.Equal(datFirst.AddMonths(3), objTemplate.DatesToProcess(1))
            ' Once every 2 quarters steps six months; then it is set back to every quarter.
            For Each strNumber As String In {"2", "1"}
                Find(Of TextBox)(frm, "txtFreqNum").Text = strNumber
                Using dlg As New Dialogs(DialogResult.Yes, DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                    Find(Of Button)(frm, "btnSaveTemplate").PerformClick()
                    Assert.Equal({"Save Template", "Saved"}, dlg.Seen)
                End Using
                Assert.Equal(datFirst.AddMonths(3 * CInt(strNumber)), objTemplate.DatesToProcess(1))
            Next

            ' Load opens the template in the general journal, ready to post.
            Find(Of Button)(frm, "btnLoad").PerformClick()
            Dim frmJournal As FrmGeneralJournal = Application.OpenForms.OfType(Of FrmGeneralJournal).Single
            Find(Of DateControl)(frmJournal, "dctDate").DateValue = datStart.AddDays(3)
            Using dlg As New Dialogs(DialogResult.Yes, DialogResult.No) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frmJournal, "btnProcess").PerformClick()
                Assert.Equal({"Please confirm", "Save Template"}, dlg.Seen)
            End Using
            frmJournal.Close()
        End Using
        Assert.Equal("Monthly fee", Assert.Single(objEntity.TransactionCollection.Items.Cast(Of Transaction)).Memo)

        ' The scheduled dates that have passed are posted, those in the current period.
        Using dlg As New Dialogs(DialogResult.Yes) With {.Otherwise = DialogResult.Cancel}
            DataController.ScheduledTransactions()
            Assert.Equal({"Scheduled Transactions"}, dlg.Seen)
        End Using
        Dim colScheduled = objEntity.TransactionCollection.Items.Cast(Of Transaction).Where(Function(t) t.TemplateName = objTemplate.Name).ToList
        Assert.Equal({datFirst, datFirst.AddMonths(3)}, colScheduled.Select(Function(t) t.DateMarked))
        Assert.Equal(-36D, Bank(0)(objEntity.EndOfPeriod))
        Assert.True(CDate(objTemplate.DatesToProcess(0)) >= Today)

        ' Saved again to end today: every date up to then is posted, so none is left to process.
        Using frm As New FrmTransactionTemplates
            frm.Show()
            Dim trvItems As TreeView = Find(Of TreeView)(frm, "trvItems")
            trvItems.SelectedNode = trvItems.Nodes(0).Nodes(0).Nodes(0)
            Find(Of DateControl)(frm, "dteEnd").DateValue = Today
            Using dlg As New Dialogs(DialogResult.Yes, DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnSaveTemplate").PerformClick()
                Assert.Equal({"Save Template", "Saved"}, dlg.Seen)
            End Using
        End Using
        Assert.Empty(objTemplate.DatesToProcess)

        ' Renamed to the name of a template later in the list and left for it: only the renamed one is saved.
        Dim objOther As New Template With {.Name = "Bank fee", .Type = TransactionType.GeneralJournal, .DateMarked = datStart.AddDays(5)}
        objEntity.TemplateCollection.Add(objOther)
        Using frm As New FrmTransactionTemplates
            frm.Show()
            Dim trvItems As TreeView = Find(Of TreeView)(frm, "trvItems")
            ' Not scheduled, it is renamed and saved without schedule fields.
            trvItems.SelectedNode = trvItems.Nodes(0).Nodes(0).Nodes(1)
            Find(Of TextBox)(frm, "txtName").Text = "Bank fees"
            Using dlg As New Dialogs(DialogResult.Yes, DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnSaveTemplate").PerformClick()
                Assert.Equal({"Save Template", "Saved"}, dlg.Seen)
            End Using
            Assert.Equal("Bank fees", objOther.Name)
            trvItems.SelectedNode = trvItems.Nodes(0).Nodes(0).Nodes(0)
            ' Monthly from a 31 January: the 31st comes back in March.
            Dim datJan As New Date(Today.Year + 1, 1, 31)
            Find(Of DateControl)(frm, "dteStart").DateValue = datJan
            Find(Of DateControl)(frm, "dteEnd").DateValue = datJan.AddMonths(2)
            Find(Of ComboBox)(frm, "cmbFreqPeriod").SelectedItem = "Months"
            Using dlg As New Dialogs(DialogResult.Yes, DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnSaveTemplate").PerformClick()
                Assert.Equal({"Save Template", "Saved"}, dlg.Seen)
            End Using
            Assert.Equal(datJan.AddMonths(2), objTemplate.DatesToProcess(2))
            Find(Of TextBox)(frm, "txtName").Text = "Bank fees"
            Using dlg As New Dialogs(DialogResult.Yes) With {.Otherwise = DialogResult.Cancel}
                trvItems.SelectedNode = trvItems.Nodes(0).Nodes(0).Nodes(1)
                Assert.Equal({"Template Changed"}, dlg.Seen)
            End Using
        End Using
        Assert.Equal("Bank fees", objTemplate.Name)
        Assert.False(objOther.IsScheduled)
    End Sub

    ''' <summary>
    ''' The main window, shown as the program starts it (the licence check refuses the expired trial,
    ''' whose message is answered), with the trial screen closed: the screens opened from here are its
    ''' MDI children.
    ''' </summary>
    Private Function ShowMain() As FrmMain
        Dim frmMain As New FrmMain
        ' The program starts before any entity is opened, in the machine's culture.
        Threading.Thread.CurrentThread.CurrentCulture = cltBefore
        Using dlg As New Dialogs(DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
            frmMain.Show()
        End Using
        Threading.Thread.CurrentThread.CurrentCulture = objEntity.CultureInfo
        For Each frmChild As Form In frmMain.MdiChildren
            frmChild.Close()
        Next
        Return frmMain
    End Function

    ''' <summary>A balanced two-line transaction posted through Transaction.Process, as the cash screens do.</summary>
    Private Function Posted(ByVal argType As TransactionType, ByVal argDate As Date, ByVal argDebit As String, ByVal argCredit As String, ByVal argAmount As Decimal, ByVal argMemo As String, Optional ByVal argCreditAsset As Asset = Nothing) As Transaction
        Dim objTransaction As New Transaction
        objTransaction.DateCreated = Today
        objTransaction.DateMarked = argDate
        objTransaction.Type = argType
        objTransaction.Memo = argMemo
        objTransaction.PaymentReceiptJournalType = If(argType = TransactionType.CashReceipt, "Interest", "Neither")
        objTransaction.BankAccountID = Bank(0).ID
        ' The bank line is marked as the cash screens mark it.
        objTransaction.AddLineItem(New LineItem(argDebit, argAmount, LineItemType.Debit, Nothing, "", "", False, argDebit = Bank(0).GLAccountNumber))
        objTransaction.AddLineItem(New LineItem(argCredit, argAmount, LineItemType.Credit, If(argCreditAsset Is Nothing, Nothing, New ArrayList From {argCreditAsset.ID}), "", "", False, argCredit = Bank(0).GLAccountNumber))
        Assert.True(objTransaction.Process())
        Return objTransaction
    End Function

    <Fact>
    Public Sub TransactionReporterFindsViewsEditsReversesAndPrintsATransaction()
        ' Interest earned by the entity's cash: the income line is tagged to that asset.
        Dim objCash As Asset = objEntity.AssetCollection.Items.OfType(Of Cash).Single
        Dim objReceipt As Transaction = Posted(TransactionType.CashReceipt, datStart.AddDays(7), Bank(0).GLAccountNumber, "43000", 80D, "Term deposit interest", objCash)
        Posted(TransactionType.GeneralJournal, datStart.AddDays(8), "52000", Bank(0).GLAccountNumber, 25D, "Advice fee")
        Using frmMain As FrmMain = ShowMain()
            Dim frm As New FrmTransactionReporter
            frm.MdiParent = frmMain
            frm.Show()
            Dim trvTransactions As TreeView = Find(Of TreeView)(frm, "trvTransactions")
            Find(Of ComboBox)(frm, "cbxPrimaryCategory").SelectedItem = "Entity"
            Assert.Equal(2, trvTransactions.Nodes.Count)
            Find(Of ComboBox)(frm, "cbxSecondaryCategory").SelectedItem = "Cash Receipt"
            Assert.Same(objReceipt, Assert.Single(trvTransactions.Nodes.Cast(Of TreeNode)).Tag)
            Assert.Equal(2, trvTransactions.Nodes(0).Nodes.Count)

            Using dlg As New Dialogs(DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnReverse").PerformClick()
                Assert.Equal({"No Transaction Selected."}, dlg.Seen)
            End Using
            trvTransactions.SelectedNode = trvTransactions.Nodes(0)

            ' View and edit: the receipt opens in its own screen, where the memo is changed.
            Find(Of Button)(frm, "btnViewEdit").PerformClick()
            Dim frmReceipt As FrmCashReceipt = frmMain.MdiChildren.OfType(Of FrmCashReceipt).Single
            Assert.Equal(objReceipt.ID, Find(Of TextBox)(frmReceipt, "txtReceiptID").Text)
            Find(Of TextBox)(frmReceipt, "txtMemo").Text = "Interest on the term deposit"
            Using dlg As New Dialogs(DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frmReceipt, "btnSave").PerformClick()
                Assert.Equal({"Cash Receipt Saved"}, dlg.Seen)
            End Using
            Assert.Equal("Interest on the term deposit", objReceipt.Memo)
            frmReceipt.Close()
            ' Coming back to the reporter redraws its tree: the receipt is selected again.
            Application.DoEvents()
            trvTransactions.SelectedNode = trvTransactions.Nodes(0)

            ' Print: the report viewer shows the receipt's two lines.
            Find(Of Button)(frm, "btnPrint").PerformClick()
            Dim frmView As FrmReportView = Application.OpenForms.OfType(Of FrmReportView).Single
            Dim tabReport As TabControl = CType(Find(Of Control)(frmView, "crvViewer").Controls(0), TabControl)
            Assert.EndsWith("(2)", tabReport.TabPages(1).Text)
            frmView.Close()
            Application.DoEvents()
            trvTransactions.SelectedNode = trvTransactions.Nodes(0)

            Using dlg As New Dialogs(DialogResult.Yes) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnReverse").PerformClick()
                Assert.Equal({"Reverse?"}, dlg.Seen)
            End Using
            Assert.Empty(trvTransactions.Nodes)
        End Using
        Assert.True(objReceipt.Reversed)
        Assert.Equal(0D, Account("43000").BalanceOn(datStart.AddDays(7)))
    End Sub

    ''' <summary>Clicks a link label as the user does.</summary>
    Private Shared Sub ClickLink(ByVal argLink As LinkLabel)
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(argLink, {New LinkLabelLinkClickedEventArgs(argLink.Links(0))})
    End Sub

    ''' <summary>Waits for the chart of accounts, which is built on another thread, and selects an account in it.</summary>
    Private Shared Function SelectAccount(ByVal argForm As FrmGeneralLedger, ByVal argNumber As String) As TreeNode
        Dim trvLedger As TreeView = Find(Of TreeView)(argForm, "trvGeneralLedger")
        Dim datGiveUp As Date = Now.AddSeconds(20)
        Do
            Application.DoEvents()
        Loop Until (trvLedger.Nodes.Count > 0 AndAlso Not trvLedger.Nodes.Cast(Of TreeNode).Any(Function(n) n.Tag Is Nothing)) OrElse Now > datGiveUp
        Dim nodFound As TreeNode = Nothing
        Dim colToVisit As New Stack(Of TreeNode)(trvLedger.Nodes.Cast(Of TreeNode))
        While colToVisit.Count > 0
            Dim nod As TreeNode = colToVisit.Pop
            If TypeOf nod.Tag Is Account AndAlso CType(nod.Tag, Account).Number = argNumber Then nodFound = nod
            For Each nodChild As TreeNode In nod.Nodes : colToVisit.Push(nodChild) : Next
        End While
        trvLedger.SelectedNode = nodFound
        Return nodFound
    End Function

    <Fact>
    Public Sub ChartOfAccountsAddsEditsRemovesAndPrintsAccounts()
        Using frm As New FrmGeneralLedger
            frm.Show()
            Assert.NotNull(SelectAccount(frm, "57000"))
            Dim actAdd As New Action(Of Form)(
                Sub(frmAccount)
                    Find(Of TextBox)(frmAccount, "txtAccountNumber").Text = "571"
                    Find(Of TextBox)(frmAccount, "txtAccountName").Text = "Audit Fees"
                    Find(Of TextBox)(frmAccount, "txtParentAccNumber").Tag = Account("50000")
                    Find(Of TextBox)(frmAccount, "txtAccountType").Text = "Expense"
                    frmAccount.BeginInvoke(New MethodInvoker(
                        Sub()
                            Find(Of Button)(frmAccount, "btnSave").PerformClick()
                            Find(Of TextBox)(frmAccount, "txtAccountNumber").Text = "57100"
                            Find(Of Button)(frmAccount, "btnSave").PerformClick()
                        End Sub))
                End Sub)
            Using dlg As New Dialogs(actAdd, DialogResult.OK, DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                ClickLink(Find(Of LinkLabel)(frm, "lnkAddAccount"))
                Assert.Equal({"Add New Account", "Invalid Account Number.", "Account Added."}, dlg.Seen)
            End Using
            Dim objAdded As Account = Account("57100")
            Assert.Equal(AccountType.Expense, objAdded.Type)
            Assert.Contains(objAdded, Account("50000").Children.Cast(Of Account))

            ' Edit: the new name shows in the chart.
            SelectAccount(frm, "57100")
            Dim actEdit As New Action(Of Form)(
                Sub(frmAccount)
                    Find(Of TextBox)(frmAccount, "txtAccountName").Text = "Audit and Accounting Fees"
                    frmAccount.BeginInvoke(New MethodInvoker(
                        Sub()
                            ' A number another account has is refused.
                            Find(Of TextBox)(frmAccount, "txtAccountNumber").Text = "57000"
                            Find(Of Button)(frmAccount, "btnSave").PerformClick()
                            Find(Of TextBox)(frmAccount, "txtAccountNumber").Text = "57100"
                            Find(Of Button)(frmAccount, "btnSave").PerformClick()
                        End Sub))
                End Sub)
            Using dlg As New Dialogs(actEdit, DialogResult.OK, DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                ClickLink(Find(Of LinkLabel)(frm, "lnkEditAccount"))
                Assert.Equal({"Edit Account", "Duplicate.", "Account Modified."}, dlg.Seen)
            End Using
            Assert.EndsWith(": Audit and Accounting Fees", SelectAccount(frm, "57100").Text)

            ' Print the structure with balances.
            Using dlg As New Dialogs(DialogResult.No, DialogResult.Yes) With {.Otherwise = DialogResult.Cancel}
                ClickLink(Find(Of LinkLabel)(frm, "lnkPrintAccountStructure"))
                Assert.Equal({"Include Inactive?", "Include Balances?"}, dlg.Seen)
            End Using
            Dim frmView As FrmReportView = Application.OpenForms.OfType(Of FrmReportView).Single
            Dim tabReport As TabControl = CType(Find(Of Control)(frmView, "crvViewer").Controls(0), TabControl)
            Assert.EndsWith("(" & objEntity.AccountCollection.Items.Cast(Of Account).Count(Function(a) a.Active) & ")", tabReport.TabPages(1).Text)
            frmView.Close()

            ' Remove: gone from the chart, and its number can be used again. The inactive
            ' accounts shown stay shown.
            Account("57000").Active = False
            Find(Of CheckBox)(frm, "chkShowHiddenAccounts").Checked = True
            SelectAccount(frm, "57100")
            Using dlg As New Dialogs(DialogResult.Yes) With {.Otherwise = DialogResult.Cancel}
                ClickLink(Find(Of LinkLabel)(frm, "lnkRemove"))
                Assert.Equal({"Are you sure?"}, dlg.Seen)
            End Using
            Assert.DoesNotContain(objAdded, objEntity.AccountCollection.Items.Cast(Of Account))
            Assert.Null(Account("57100"))
            Assert.Null(SelectAccount(frm, "57100"))
            Assert.NotNull(SelectAccount(frm, "57000"))
        End Using
    End Sub

    <Fact>
    Public Sub AccountLedgerListsTheAccountsPostingsBetweenItsBalancesAndPrints()
        Posted(TransactionType.GeneralJournal, datStart.AddDays(9), "52000", Bank(0).GLAccountNumber, 30D, "Advice fee")
        Posted(TransactionType.GeneralJournal, datStart.AddDays(19), "52000", Bank(0).GLAccountNumber, 45D, "Research subscription")
        Dim colRows As New List(Of String)
        Dim tabReport As TabControl = Nothing
        Using frm As New FrmGeneralLedger
            frm.Show()
            SelectAccount(frm, "50000")
            Using dlg As New Dialogs(DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "Button1").PerformClick()
                Assert.Equal({"Summary account selected"}, dlg.Seen)
            End Using
            SelectAccount(frm, "52000")
            Dim actLedger As New Action(Of Form)(
                Sub(frmLedger)
                    For Each rowLine As DataGridViewRow In Find(Of DataGridView)(frmLedger, "dtgDetails").Rows
                        colRows.Add(String.Join("|", rowLine.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value))))
                    Next
                    Find(Of Button)(frmLedger, "btnPrint").PerformClick()
                    Dim frmView As FrmReportView = Application.OpenForms.OfType(Of FrmReportView).Single
                    tabReport = CType(Find(Of Control)(frmView, "crvViewer").Controls(0), TabControl)
                    colRows.Add(tabReport.TabPages(1).Text)
                    frmView.Close()
                    frmLedger.Close()
                End Sub)
            Using dlg As New Dialogs(actLedger) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "Button1").PerformClick()
                Assert.Equal({"Ledger Window"}, dlg.Seen)
            End Using
        End Using

        Assert.Equal(5, colRows.Count)
        Assert.EndsWith("Starting Balance|" & Utilities.FormatAsLocalCurrency(0D, 2) & "|-", colRows(0))
        Assert.EndsWith("Advice fee|" & Utilities.FormatAsLocalCurrency(30D, 2) & "|-", colRows(1))
        Assert.EndsWith("Research subscription|" & Utilities.FormatAsLocalCurrency(45D, 2) & "|-", colRows(2))
        Assert.EndsWith("Ending Balance|" & Utilities.FormatAsLocalCurrency(75D, 2) & "|-", colRows(3))
        Assert.EndsWith("(3)", colRows(4))
    End Sub

    ''' <summary>Waits for the opening balance screen's account lines, which are made on another thread.</summary>
    Private Shared Function OpeningLines(ByVal argForm As FrmOpeningBalances) As List(Of LoadOpeningBalanceLine)
        Dim datGiveUp As Date = Now.AddSeconds(20)
        Dim colLines As New List(Of LoadOpeningBalanceLine)
        Do
            Application.DoEvents()
            colLines = {"pnlAssets", "pnlLiabilities", "pnlEquity"}.SelectMany(Function(p) Find(Of Panel)(argForm, p).Controls.OfType(Of LoadOpeningBalanceLine)).ToList
        Loop Until colLines.Count > 0 OrElse Now > datGiveUp
        Return colLines
    End Function

    Private Shared Sub SetOpening(ByVal argLines As List(Of LoadOpeningBalanceLine), ByVal argNumber As String, ByVal argBox As String, ByVal argAmount As Decimal)
        Find(Of CurrencyBox)(argLines.Single(Function(l) l.AccountNumber = argNumber), argBox).DecimalValue = argAmount
    End Sub

    <Fact>
    Public Sub OpeningBalancesAreSavedReloadedAndProcessedWhenTheyBalance()
        ' The investor's share capital account.
        Dim strCapital As String = "31000-" & objEntity.CardID
        Using frm As New FrmOpeningBalances
            frm.Show()
            ' While the lines are still loading, Process does nothing.
            Find(Of Button)(frm, "btnProcess").PerformClick()
            Dim colLines As List(Of LoadOpeningBalanceLine) = OpeningLines(frm)
            SetOpening(colLines, Bank(0).GLAccountNumber, "ctxDR", 1000D)
            SetOpening(colLines, "25000", "ctxCR", 400D)
            SetOpening(colLines, strCapital, "ctxCR", 500D)
            Using dlg As New Dialogs(DialogResult.OK, DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnProcess").PerformClick()
                Find(Of Button)(frm, "btnSave").PerformClick()
                Assert.Equal({"Unbalanced Transaction", "Save Opening Balances"}, dlg.Seen)
            End Using
        End Using
        Assert.Empty(objEntity.TransactionCollection.Items)

        ' Opened again, the screen shows what was saved; completed, it posts one transaction.
        Using frm As New FrmOpeningBalances
            Dim colLines As List(Of LoadOpeningBalanceLine)
            Using dlg As New Dialogs(DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                frm.Show()
                colLines = OpeningLines(frm)
                Application.DoEvents()
                Assert.Equal({"Saved Transaction"}, dlg.Seen)
            End Using
            Assert.Equal(400D, Find(Of CurrencyBox)(colLines.Single(Function(l) l.AccountNumber = "25000"), "ctxCR").DecimalValue)
            SetOpening(colLines, strCapital, "ctxCR", 600D)
            Using dlg As New Dialogs(DialogResult.Yes, DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnProcess").PerformClick()
                Assert.Equal({"Proceed?", "Processed."}, dlg.Seen)
            End Using
        End Using

        Dim objOpening As Transaction = Assert.Single(objEntity.TransactionCollection.Items.Cast(Of Transaction))
        Assert.Equal(TransactionType.OpeningBalance, objOpening.Type)
        Assert.Equal(objEntity.StartOfPeriod, objOpening.DateMarked)
        Assert.Null(objEntity.OpeningBalanceSave)
        Assert.Equal(1000D, Bank(0)(objEntity.StartOfPeriod))
        Assert.Equal(400D, Account("25000").BalanceOn(objEntity.StartOfPeriod))
        Assert.Equal(600D, Account(strCapital).BalanceOn(objEntity.StartOfPeriod))
    End Sub

    <Fact>
    Public Sub AccountReferenceTableMapsARoleToAnotherAccountAndIsRefreshedFromFile()
        ' A reference to an account that is not in the ledger is kept as it is.
        objEntity.AccountReferences("OLDREF") = "99999"
        Using frm As New FrmAccountReferenceTable
            frm.Show()
            Dim colLines As List(Of AccountReferenceLine) = Find(Of Panel)(frm, "pnlLines").Controls.Cast(Of AccountReferenceLine).ToList
            Assert.Equal(objEntity.AccountReferences.Count, colLines.Count)
            Dim ctlDividends As AccountReferenceLine = colLines.Single(Function(l) CStr(Find(Of Label)(l, "lblReferenceName").Tag) = "DVR-REC")
            Find(Of AccountLine)(ctlDividends, "aclAccount").Account = Account("46000")
            ' Leaving with the change unsaved asks first; Cancel stays.
            Using dlg As New Dialogs(DialogResult.Cancel) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnExit").PerformClick()
                Assert.Equal({"Save Changes?"}, dlg.Seen)
            End Using
            Assert.Equal("41010", objEntity.AccountReferences("DVR-REC"))
            Using dlg As New Dialogs(DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnSave").PerformClick()
                Assert.Equal({"Saved."}, dlg.Seen)
            End Using
            Assert.Equal("46000", objEntity.AccountReferences("DVR-REC"))
            Assert.Equal("34000", objEntity.AccountReferences("PRFLOSS"))
            Assert.Equal("99999", objEntity.AccountReferences("OLDREF"))

            Using dlg As New Dialogs(DialogResult.Yes) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnRefreshFromFile").PerformClick()
                Assert.Equal({"Please Confirm"}, dlg.Seen)
            End Using
            Assert.Equal("41010", objEntity.AccountReferences("DVR-REC"))
        End Using
    End Sub

    <Fact>
    Public Sub NotesToTheAccountsAreAddedEditedAndRemovedFromTheirAccounts()
        Using frm As New FrmNotesToAccounts
            frm.Show()
            Dim actAdd = Sub(argNumber As String, argShortName As String, argText As String)
                             Find(Of Button)(frm, "btnAddNew").PerformClick()
                             Find(Of TextBox)(frm, "txtNumber").Text = argNumber
                             Find(Of TextBox)(frm, "txtShortName").Text = argShortName
                             Find(Of RichTextBox)(frm, "rtbText").Text = argText
                             Find(Of Button)(frm, "btnAdd").PerformClick()
                         End Sub
            Using dlg As New Dialogs(DialogResult.OK, DialogResult.OK, DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                actAdd("1", "", "Basis of preparation")
                Find(Of TextBox)(frm, "txtShortName").Text = "Basis"
                Find(Of Button)(frm, "btnAdd").PerformClick()
                Find(Of Button)(frm, "btnCancel").PerformClick()
                actAdd("2", "Fees", "Fees are expensed when paid.")
                Assert.Equal({"Enter Short Name", "Note Added", "Note Added"}, dlg.Seen)
            End Using
            Dim colNotes As List(Of Note) = objEntity.NotesCollection.Items.Cast(Of Note).ToList
            Assert.Equal({"Basis", "Fees"}, colNotes.Select(Function(n) n.ShortName))
            Dim objFees As Note = colNotes(1)
            Account("52000").NoteCollection = New ArrayList From {objFees}

            ' Edit the second note's text.
            Dim trvItems As TreeView = Find(Of TreeView)(frm, "trvItems")
            trvItems.SelectedNode = trvItems.Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(n) n.Tag Is objFees)
            Find(Of RichTextBox)(frm, "rtbText").Text = "Fees are expensed when they are paid."
            Find(Of Button)(frm, "btnSave").PerformClick()
            Assert.Equal("Fees are expensed when they are paid.", objFees.Text)

            ' Remove it: the account it was attached to loses it too.
            trvItems.SelectedNode = trvItems.Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(n) n.Tag Is objFees)
            Using dlg As New Dialogs(DialogResult.Yes) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnRemove").PerformClick()
                Assert.Equal({"Confirm Remove Note"}, dlg.Seen)
            End Using
        End Using
        Assert.Equal("Basis", Assert.Single(objEntity.NotesCollection.Items.Cast(Of Note)).ShortName)
        Assert.Empty(Account("52000").NoteCollection)
    End Sub

    ''' <summary>The menu item of the main window's menu bar with this text.</summary>
    Private Shared Function MenuItemNamed(ByVal argItems As Menu.MenuItemCollection, ByVal argText As String) As MenuItem
        For Each itmMenu As MenuItem In argItems
            If itmMenu.Text = argText Then Return itmMenu
            Dim itmFound As MenuItem = MenuItemNamed(itmMenu.MenuItems, argText)
            If itmFound IsNot Nothing Then Return itmFound
        Next
        Return Nothing
    End Function

    Private Shared Function WaitForChild(Of T As Form)(ByVal argMain As FrmMain) As T
        Dim datGiveUp As Date = Now.AddSeconds(20)
        Do
            Application.DoEvents()
        Loop Until argMain.MdiChildren.OfType(Of T).Any(Function(f) f.Visible) OrElse Now > datGiveUp
        Return argMain.MdiChildren.OfType(Of T).First(Function(f) f.Visible)
    End Function

    <Fact>
    Public Sub RolloverWizardClosesThePeriodAndItsReversalOpensItAgain()
        Dim datEnd As Date = objEntity.EndOfPeriod
        Posted(TransactionType.CashReceipt, datStart.AddDays(7), Bank(0).GLAccountNumber, "43000", 500D, "Interest")
        Posted(TransactionType.GeneralJournal, datStart.AddDays(8), "52000", Bank(0).GLAccountNumber, 120D, "Advice fee")
        Dim strInvestorProfit As String = "33000-" & objEntity.CardID
        Using frmMain As FrmMain = ShowMain()
            ' Behind the check, the home screen and the menu bar, as an opened entity has them.
            Dim frmHome As New FrmMainMenuClassic(frmMain)
            frmHome.MdiParent = frmMain
            frmHome.Show()
            frmMain.Menu = New ManageInvestMenu(frmMain)
            MenuItemNamed(frmMain.Menu.MenuItems, "Rollover").PerformClick()

            Dim frmOne As FrmRolloverPageOne = WaitForChild(Of FrmRolloverPageOne)(frmMain)
            Assert.Equal(datEnd.AddDays(1), Find(Of DateControl)(frmOne, "dtcNextPeriodStart").DateValue)
            Find(Of DateControl)(frmOne, "dtcNextPeriodEnd").DateValue = datEnd.AddDays(1)
            Using dlg As New Dialogs(DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frmOne, "btnNext").PerformClick()
                Assert.Equal({"Invalid date range"}, dlg.Seen)
            End Using
            Find(Of DateControl)(frmOne, "dtcNextPeriodEnd").DateValue = datEnd.AddYears(1)
            Find(Of Button)(frmOne, "btnNext").PerformClick()

            ' Profit: 500 interest less 120 fees, less the tax provided for on it.
            Dim frmTwo As FrmRolloverPageTwo = WaitForChild(Of FrmRolloverPageTwo)(frmMain)
            Dim decAvailable As Decimal = frmTwo.TotalAvailableForDistribution
            Assert.InRange(decAvailable, 1D, 379D)
            Dim frmThree As FrmRolloverPageThree
            Using dlg As New Dialogs(DialogResult.Yes) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frmTwo, "btnNext").PerformClick()
                frmThree = WaitForChild(Of FrmRolloverPageThree)(frmMain)
                Assert.Equal({"Process?"}, dlg.Seen)
            End Using
            Dim ctlInvestor As InvestorAllocationLine = Find(Of Panel)(frmThree, "pnlInvestorAllocationTable").Controls.OfType(Of InvestorAllocationLine).First
            Assert.Equal(strInvestorProfit, ctlInvestor.AccountNumber)
            ctlInvestor.PercentageAmount = 1D
            Dim frmFour As FrmRolloverPageFour
            Using dlg As New Dialogs(DialogResult.Yes) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frmThree, "btnNext").PerformClick()
                frmFour = WaitForChild(Of FrmRolloverPageFour)(frmMain)
                Assert.Equal({"Profits allocated"}, dlg.Seen)
            End Using
            Using dlg As New Dialogs(DialogResult.Yes, DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frmFour, "btnComplete").PerformClick()
                Assert.Equal({"Process final rollover", "Rollover complete"}, dlg.Seen)
            End Using
            Find(Of Button)(frmFour, "btnNext").PerformClick()
            Assert.NotNull(MenuItemNamed(frmMain.Menu.MenuItems, "Rollover"))

            Assert.Equal(datEnd.AddDays(1), objEntity.StartOfPeriod)
            Assert.Equal(datEnd.AddYears(1), objEntity.EndOfPeriod)
            Assert.Single(objEntity.EndOfPeriodCollection.Items)
            Assert.Equal(0D, Account("43000").BalanceOn(datEnd, True))
            Assert.Equal(0D, Account("34000").BalanceOn(datEnd, True))
            Assert.Equal(decAvailable, Account(strInvestorProfit).BalanceOn(datEnd, True))
            Assert.Equal(380D - decAvailable, Account("24010").BalanceOn(datEnd, True))
            Assert.Equal(500D, Account("43000").BalanceOn(datEnd, False))

            ' Rollover Reversals: the period and the balances are as before the rollover.
            MenuItemNamed(frmMain.Menu.MenuItems, "Rollover Reversals").PerformClick()
            Dim frmReverse As FrmReverseEndOfPeriod = WaitForChild(Of FrmReverseEndOfPeriod)(frmMain)
            Dim ctlRollover As ReverseEndOfPeriodRolloverLine = Find(Of Panel)(frmReverse, "pnlRollovers").Controls.OfType(Of ReverseEndOfPeriodRolloverLine).Single
            Using dlg As New Dialogs(DialogResult.Yes, DialogResult.OK, DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(ctlRollover, "btnReverse").PerformClick()
                ' Once dismissed, that message is not shown again each time the screen is active.
                frmHome.Activate()
                frmReverse.Activate()
                Application.DoEvents()
                Assert.Equal({"Reverse rollover", "Rollover reversed", "No rollovers to reverse"}, dlg.Seen)
            End Using
            frmReverse.Close()
        End Using
        Assert.Equal(datStart, objEntity.StartOfPeriod)
        Assert.Equal(datEnd, objEntity.EndOfPeriod)
        Assert.Empty(objEntity.EndOfPeriodCollection.Items)
        Assert.Equal(500D, Account("43000").BalanceOn(datEnd, True))
        Assert.Equal(0D, Account(strInvestorProfit).BalanceOn(datEnd, True))
        Assert.Equal(0D, Account("24010").BalanceOn(datEnd, True))
        Assert.Equal(380D, Bank(0)(datEnd))
    End Sub

    <Fact>
    Public Sub RolloverOfALossMakingPeriodClearsTheLossToProfitAndLoss()
        Posted(TransactionType.CashReceipt, datStart.AddDays(7), Bank(0).GLAccountNumber, "43000", 50D, "Interest")
        Posted(TransactionType.GeneralJournal, datStart.AddDays(8), "52000", Bank(0).GLAccountNumber, 200D, "Advice fee")
        Using frmMain As FrmMain = ShowMain()
            frmMain.Menu = New ManageInvestMenu(frmMain)
            Dim frmHome As New FrmMainMenuClassic(frmMain)
            frmHome.MdiParent = frmMain
            frmHome.Show()
            MenuItemNamed(frmMain.Menu.MenuItems, "Rollover").PerformClick()
            Find(Of Button)(WaitForChild(Of FrmRolloverPageOne)(frmMain), "btnNext").PerformClick()
            Dim frmTwo As FrmRolloverPageTwo = WaitForChild(Of FrmRolloverPageTwo)(frmMain)
            Assert.Equal(-150D, frmTwo.TotalAvailableForDistribution)
            ' Declined: the screen stays, with the provision and the tax credits open to correction.
            Dim colLines As List(Of ProfitAndLossItemLine) = Find(Of Panel)(frmTwo, "pnlProfitAndLoss").Controls.OfType(Of ProfitAndLossItemLine).ToList
            Dim intEditable As Integer = colLines.Where(Function(l) Not Find(Of CurrencyBox)(l, "cbxAmount").ReadOnly).Count
            Using dlg As New Dialogs(DialogResult.No) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frmTwo, "btnNext").PerformClick()
                Dim datGiveUp As Date = Now.AddSeconds(20)
                Do
                    Application.DoEvents()
                Loop Until dlg.Seen.Count > 0 OrElse Now > datGiveUp
                Assert.Equal({"Process?"}, dlg.Seen)
            End Using
            Assert.Equal(7, intEditable)
            Assert.Equal(intEditable, colLines.Where(Function(l) Not Find(Of CurrencyBox)(l, "cbxAmount").ReadOnly).Count)
            Dim frmThree As FrmRolloverPageThree
            Using dlg As New Dialogs(DialogResult.Yes) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frmTwo, "btnNext").PerformClick()
                frmThree = WaitForChild(Of FrmRolloverPageThree)(frmMain)
                Assert.Equal({"Process?"}, dlg.Seen)
            End Using
            Dim frmFour As FrmRolloverPageFour
            Using dlg As New Dialogs(DialogResult.Yes) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frmThree, "btnNext").PerformClick()
                frmFour = WaitForChild(Of FrmRolloverPageFour)(frmMain)
                Assert.Equal({"Profits allocated"}, dlg.Seen)
            End Using
            ' Declining the final journal leaves the wizard free to be cancelled.
            Using dlg As New Dialogs(DialogResult.No, DialogResult.OK, DialogResult.Yes) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frmFour, "btnComplete").PerformClick()
                Find(Of Button)(frmFour, "btnCancel").PerformClick()
                Assert.Equal({"Process final rollover", "Not Posted", "Cancel?"}, dlg.Seen)
            End Using
            Assert.True(frmFour.IsDisposed)
        End Using
    End Sub

    Private Shared Function AllControls(ByVal argParent As Control) As IEnumerable(Of Control)
        Return argParent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>Types a file name into the file dialog (Mono shows it as a form) and presses Open.</summary>
    Private Shared Function ChooseFile(ByVal argFile As String) As Action(Of Form)
        Return Sub(frmDialog)
                   AllControls(frmDialog).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = argFile
                   AllControls(frmDialog).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Open").PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub BankReconciliationTicksLinesMatchedFromAStatementAndByHand()
        Dim objInterest As Transaction = Posted(TransactionType.CashReceipt, datStart.AddDays(7), Bank(0).GLAccountNumber, "43000", 100D, "Interest")
        Dim objFee As Transaction = Posted(TransactionType.GeneralJournal, datStart.AddDays(8), "51000", Bank(0).GLAccountNumber, 12.5D, "Fee")
        Posted(TransactionType.GeneralJournal, datStart.AddDays(9), "52000", Bank(0).GLAccountNumber, 40D, "Advice")
        Dim strStatement As String = Path.Combine(NewFolder(), "statement.csv")
        File.WriteAllLines(strStatement, {datStart.AddDays(7).ToString("yyyy-MM-dd") & ",100.00,0", datStart.AddDays(20).ToString("yyyy-MM-dd") & ",0,99.00"})
        Using frm As New FrmBankReconciliation
            frm.Show()
            Find(Of Button)(frm, "btnAddNew").PerformClick()
            Find(Of ComboBox)(frm, "CbxBankAccounts").SelectedItem = Bank(0)
            Find(Of DateControl)(frm, "DCStartDate").DateValue = datStart
            Find(Of DateControl)(frm, "DCEndDate").DateValue = datStart.AddDays(30)
            Find(Of DateControl)(frm, "DCBankStmtDate").DateValue = datStart.AddDays(30)
            Find(Of Button)(frm, "BttnShowItems").PerformClick()
            Dim colLines As List(Of UclTransactionLineItem) = Find(Of Panel)(frm, "PnlLineItems").Controls.Cast(Of UclTransactionLineItem).ToList
            Assert.Equal(3, colLines.Count)

            ' The statement's interest line is ticked; its other line matches nothing.
            Using dlg As New Dialogs(ChooseFile(strStatement), DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnUpload").PerformClick()
                Assert.Equal("Unmatched Line Items", dlg.Seen.Last)
            End Using
            Assert.Equal({True, False, False}, colLines.Select(Function(l) l.Reconciled))
            colLines(1).Reconciled = True
            Find(Of CurrencyBox)(frm, "CurBxBnkStmtBalance").DecimalValue = -12.5D - 40D + 100D
            Find(Of Button)(frm, "btnAdd").PerformClick()
        End Using

        Dim objReconciliation As Reconciliation = CType(Assert.Single(objEntity.BankReconciliationCollection.Items), Reconciliation)
        Assert.Equal(3, objReconciliation.ReconciliationItemsList.Count)
        Assert.True(objInterest.LineItems.Items.Cast(Of LineItem).Single(Function(l) l.AccountNumber = Bank(0).GLAccountNumber).Reconciled)
        Assert.True(objFee.LineItems.Items.Cast(Of LineItem).Single(Function(l) l.AccountNumber = Bank(0).GLAccountNumber).Reconciled)

        ' Reopened, it shows the difference as when the balance is typed: the advice is unticked.
        ' Removed, it unticks its own lines only, not another transaction's line of the same ID.
        Dim objLater As LineItem = Posted(TransactionType.CashReceipt, datStart.AddDays(40), Bank(0).GLAccountNumber, "43000", 50D, "Later").LineItems.Items.Cast(Of LineItem).Single(Function(l) l.AccountNumber = Bank(0).GLAccountNumber)
        objLater.Reconciled = True
        Using frm As New FrmBankReconciliation
            frm.Show()
            Dim trvItems As TreeView = Find(Of TreeView)(frm, "trvItems")
            trvItems.SelectedNode = trvItems.Nodes.Cast(Of TreeNode).SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)).Single(Function(n) n.Tag Is objReconciliation)
            Assert.Equal(40D, Find(Of CurrencyBox)(frm, "CurBxDifference").DecimalValue)
            ' Exit with Yes to save an edit that fails its check keeps the screen and the edit.
            Find(Of DateControl)(frm, "DCEndDate").DateValue = Date.MinValue
            Using dlg As New Dialogs(DialogResult.Yes)
                Find(Of Button)(frm, "btnExit").PerformClick()
                Assert.Equal({"Save?", "Invalid Date Supplied"}, dlg.Seen)
            End Using
            Assert.True(frm.Visible)
            Using dlg As New Dialogs(DialogResult.Yes)
                Find(Of Button)(frm, "btnRemove").PerformClick()
            End Using
        End Using
        Assert.False(objInterest.LineItems.Items.Cast(Of LineItem).Single(Function(l) l.AccountNumber = Bank(0).GLAccountNumber).Reconciled)
        Assert.True(objLater.Reconciled)
    End Sub


End Class
