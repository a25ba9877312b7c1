Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' Share prices fetched from the price service revalue the financial assets, and the Report
''' Tool's batch report runs the ticked reports over the chosen entities, shows them and exports
''' them, each from its screen.
''' </summary>
Public Class WebReportJobsTests
    Implements IClassFixture(Of WebServicesFixture)

    Public Sub New(ByVal argFixture As WebServicesFixture)
    End Sub


    ''' <summary>An entity with a bank account, a share class and the accounts its postings use, kept in a folder of its own.</summary>
    Private Shared Function NewEntity(ByVal argName As String) As Entity
        Dim objEntity As New Entity
        GlobalValues.CurrentEntity = objEntity
        objEntity.Name = argName
        objEntity.CultureInfo = New Globalization.CultureInfo("en-AU")
        objEntity.BaseCurrencyCode = "AUD"
        objEntity.DateFormed = #1/1/2020#
        objEntity.StartOfPeriod = #7/1/2026#
        objEntity.EndOfPeriod = #6/30/2027#
        objEntity.AccountCollection.Add(New Account("10000", "", "Assets", AccountType.Asset, True))
        objEntity.AccountCollection.Add(New Account("11010", "", "Cash at Bank", AccountType.Asset, True, Nothing, Nothing, Nothing, objEntity.AccountCollection.GetAccount("10000")))
        objEntity.AccountCollection.Add(New Account("41010", "", "Dividends Received", AccountType.Income, False))
        objEntity.AccountCollection.Add(New Account("51000", "", "Bank Fees", AccountType.Expense, False))
        objEntity.BankAccountCollection.Add(New BankAccount("Test Bank", "123", "Main", "", "", "", ""))
        objEntity.AssetAllocationTable = New AssetAllocationTable
        objEntity.AssetClassCollection.Add(New AssetClass("501", "Shares", False, "13000", AssetClassType.StandardFinancial))
        GlobalValues.EntitySourceFolder = NewFolder()
        GlobalValues.EntityFileName = argName & ".minv"
        Return objEntity
    End Function

    Private Shared Sub Save()
        Controller.SaveCurrentEntity(False)
        Dim datGiveUp As Date = Now.AddSeconds(20)
        While Not Controller.SafeToExit AndAlso Now < datGiveUp
            Threading.Thread.Sleep(50)
        End While
    End Sub

    Private Shared Function Share(ByVal argEntity As Entity, ByVal argCode As String, ByVal argExchange As Exchange) As FinancialStandard
        Dim objShare As New FinancialStandard("501", True)
        objShare.Code = argCode
        objShare.ShortName = argCode
        objShare.PurchaseDate = #11/2/2026#
        objShare.NumberOfUnitsPurchased = 100D
        objShare.OwnershipRecord.Add(objShare.PurchaseDate, 100D)
        objShare.ExchangeID = If(argExchange Is Nothing, "", argExchange.ID)
        argEntity.AssetCollection.Add(objShare)
        objShare.RevaluationCollection.AssetID = objShare.ID
        Return objShare
    End Function

    Private Shared Function ValueOn(ByVal argAsset As Asset, ByVal argDate As Date) As Object
        Dim objRevaluation As Revaluation = CType(argAsset.RevaluationCollection.GetAll()(argDate), Revaluation)
        Return If(objRevaluation Is Nothing, Nothing, CObj(objRevaluation.NewValue))
    End Function

    <Fact>
    Public Sub RevaluationFetchesClosingPricesBetweenDatesAndForADayConvertingForeignListings()
        Dim objEntity As Entity = NewEntity("Revaluation Test")
        Dim objAsx As New Exchange("Australia", "Australian Securities Exchange", ".AX", "AUD", ",")
        Dim objLse As New Exchange("United Kingdom", "London Stock Exchange", ".L", "GBP", ",")
        objEntity.ExchangeCollection.Add(objAsx)
        objEntity.ExchangeCollection.Add(objLse)
        Dim objBhp As FinancialStandard = Share(objEntity, "BHP", objAsx)
        Dim objVod As FinancialStandard = Share(objEntity, "VOD", objLse)
        Dim objUnlisted As FinancialStandard = Share(objEntity, "XYZ", Nothing)

        Using frm As New FrmFinancialAssetRevaluation
            frm.Show()
            Find(Of DateControl)(frm, "DctFrom").DateValue = #12/10/2026#
            Find(Of DateControl)(frm, "DctTo").DateValue = #12/1/2026#
            Using dlg As New Dialogs(DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnRevalueBetweenDates").PerformClick()
                Assert.Equal({"Invalid Date Range"}, dlg.Seen)
            End Using
            Find(Of DateControl)(frm, "DctFrom").DateValue = #12/1/2026#
            Find(Of DateControl)(frm, "DctTo").DateValue = #12/10/2026#
            Using dlg As New Dialogs(DialogResult.Yes, DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnRevalueBetweenDates").PerformClick()
                Assert.Equal({"Confirm Revaluation", "Revaluation Successful"}, dlg.Seen)
            End Using

            ' The closing prices of the trading days up to the day before the last; the London
            ' price in Australian dollars at that day's rate (1.715908 for one pound on 1 December).
            Assert.Equal(45.05D, ValueOn(objBhp, #12/1/2026#))
            Assert.Equal(46.75D, ValueOn(objBhp, #12/9/2026#))
            Assert.Null(ValueOn(objBhp, #12/5/2026#))
            Assert.Null(ValueOn(objBhp, #12/10/2026#))
            Assert.Equal(7, objBhp.RevaluationCollection.GetAll().Count)
            Assert.Equal(1.352135504D, ValueOn(objVod, #12/1/2026#))
            Assert.Empty(objUnlisted.RevaluationCollection.GetAll())

            Find(Of MonthCalendar)(frm, "MctSelectedDates").SetDate(#12/11/2026#)
            Using dlg As New Dialogs(DialogResult.Yes, DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnRevalueForGivenDate").PerformClick()
                Assert.Equal({"Confirm Revaluation", "Successfully Revalued"}, dlg.Seen)
            End Using
            Assert.Equal(46.93D, ValueOn(objBhp, #12/11/2026#))
            Assert.Equal(46.93D, objBhp.RevaluationCollection.MostRecent.NewValue)
        End Using

        ' The revaluations were saved with the entity.
        Dim objSaved As Entity = DataController.LoadEntityFromFile(Path.Combine(GlobalValues.EntitySourceFolder, GlobalValues.EntityFileName))
        Assert.Equal(8, CType(objSaved.AssetCollection.GetObjectById(objBhp.ID), Asset).RevaluationCollection.GetAll().Count)
    End Sub

    <Fact>
    Public Sub BatchReportRunsTheTickedReportsForEachIncludedEntityShowsAndExportsThem()
        Dim colDefinitions As New List(Of EntityDefinition)
        For Each decFee As Decimal In {10D, 25D}
            Dim objEntity As Entity = NewEntity("Batch " & decFee)
            If decFee = 10D Then objEntity.CultureInfo = New Globalization.CultureInfo("en-GB")
            Dim objBank As BankAccount = CType(objEntity.BankAccountCollection.Items(0), BankAccount)
            Dim objFee As New Transaction
            objFee.DateCreated = #9/1/2026#
            objFee.DateMarked = #9/1/2026#
            objFee.Type = TransactionType.CashPayment
            objFee.Memo = "Fees"
            objFee.AddLineItem(New LineItem("51000", decFee, LineItemType.Debit))
            objFee.AddLineItem(New LineItem(objBank.GLAccountNumber, decFee, LineItemType.Credit))
            Assert.True(objFee.Process())
            Save()
            colDefinitions.Add(New EntityDefinition(objEntity.Name, Path.Combine(GlobalValues.EntitySourceFolder, GlobalValues.EntityFileName)))
        Next
        Dim objRegistry As EntityRegistry = GlobalValues.EntityRegistry
        GlobalValues.EntityRegistry = New EntityRegistry
        colDefinitions.ForEach(Sub(d) GlobalValues.EntityRegistry.Add(d))
        Dim strExport As String = NewFolder()
        ' The open entity's culture, as opening it sets it.
        Threading.Thread.CurrentThread.CurrentCulture = GlobalValues.CurrentEntity.CultureInfo

        Using frm As New FrmReportTool
            frm.Show()
            ' The open entity is included; the other one is added from the list of the others.
            Find(Of TabControl)(frm, "tbcReports").SelectedTab = Find(Of TabPage)(frm, "tbpSelectEntities")
            Find(Of ListBox)(frm, "lstAvailable").SelectedItem = colDefinitions(0)
            Find(Of Button)(frm, "btnInclude").PerformClick()
            Find(Of CheckBox)(frm, "chkProfitAndLoss").Checked = True
            Find(Of CheckBox)(frm, "chkCashFlowReport").Checked = True
            Find(Of CheckBox)(frm, "ChkViewScreen").Checked = False
            Using dlg As New Dialogs(DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnGenerateReports").PerformClick()
                Assert.Equal({"No Display Option Selected"}, dlg.Seen)
            End Using
            ' An export that cannot be written is reported, once for each entity.
            Find(Of CheckBox)(frm, "ChkExportFiles").Checked = True
            Find(Of TextBox)(frm, "TxtFileDestination").Text = Path.Combine(strExport, "missing")
            Using dlg As New Dialogs() With {.Otherwise = DialogResult.OK}
                Find(Of Button)(frm, "btnGenerateReports").PerformClick()
                Assert.Equal({"Export Failed", "Export Failed"}, dlg.Seen)
            End Using
            Find(Of CheckBox)(frm, "ChkViewScreen").Checked = True
            Find(Of CheckBox)(frm, "ChkExportFiles").Checked = True
            Find(Of TextBox)(frm, "TxtFileDestination").Text = strExport
            Using dlg As New Dialogs() With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnGenerateReports").PerformClick()
                Assert.Empty(dlg.Seen)
            End Using
        End Using

        GlobalValues.EntityRegistry = objRegistry
        ' Loading the other entity, of the United Kingdom, for the run leaves the culture the open one's.
        Assert.Equal("en-AU", Threading.Thread.CurrentThread.CurrentCulture.Name)
        Dim colViews As List(Of FrmReportView) = Application.OpenForms.OfType(Of FrmReportView).ToList
        Assert.Equal(2, colViews.Count)
        colViews.ForEach(Sub(f) f.Close())
        For Each decFee As Decimal In {10D, 25D}
            Dim strFile As String = Assert.Single(Directory.GetFiles(strExport, "Batch Report - Batch " & decFee & "-*.pdf"))
            Dim colLines As List(Of String) = File.ReadAllLines(strFile).ToList
            ' Each entity's own fee in its profit and loss, and both reports in the table of contents.
            Assert.Contains(Utilities.FormatNumberForAccounting(decFee), colLines.Single(Function(l) l.Contains("51000 : Bank Fees")))
            Assert.Contains("[Cash Flow Report: CashFlow]", colLines)
            Assert.Equal({"Profit and Loss Report,", "Cash Flow Report,"}, colLines.SkipWhile(Function(l) l <> "[Table Of Contents: TableOfContents]").Skip(2).Take(2))
        Next
    End Sub

End Class
