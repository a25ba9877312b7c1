Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' Cash, banking, journal and ledger jobs (C1-C7, J1-J11), each run through the program's own
''' screens and controllers on an entity made the way the create-entity wizard makes one.
''' </summary>
Public Class CashJobsTests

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
    End Sub

    <Fact>
    Public Sub Scratch()
        Dim lst As New List(Of String)
        lst.Add("accounts " & objEntity.AccountCollection.Items.Count & " banks " & String.Join(",", objEntity.BankAccountCollection.Items.Cast(Of BankAccount).Select(Function(b) b.GLAccountNumber)))
        Dim mk As New List(Of Func(Of Form)) From {
            Function() New FrmCashReceipt(""), Function() New FrmCashPayment(""), Function() New FrmGeneralJournal(""),
            Function() New BatchJournalEntry, Function() New FrmTransactionTemplates, Function() New FrmBankAccounts,
            Function() New FrmNotesToAccounts, Function() New FrmBankTransfer,
            Function() New FrmBankReconciliation, Function() New FrmTransactionReporter, Function() New FrmAccountReferenceTable,
            Function() New FrmReverseEndOfPeriod, Function() New FrmGeneralLedger, Function() New FrmCompleteDetails, Function() New FrmLedger, Function() New FrmOpeningBalances}
        For Each f In mk
            Try
                Dim frm As Form = f()
                frm.Show()
                Application.DoEvents()
                For i = 1 To 20 : Application.DoEvents() : Threading.Thread.Sleep(50) : Next
                lst.Add("OK " & frm.GetType.Name & " " & frm.Text)
                frm.Close()
            Catch ex As Exception
                lst.Add("FAIL " & ex.ToString)
            End Try
            File.WriteAllLines("/tmp/jobscash/scratch.txt", lst)
        Next
        File.WriteAllLines("/tmp/jobscash/scratch.txt", lst)
    End Sub

End Class
