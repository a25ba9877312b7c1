Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Some screens read Application.StartupPath\files (the currency list of Controller.LoadCurrencyCodes),
''' which in a test run is the test runner's folder: the shipped files folder is copied there for
''' the run when it is missing, and removed again.
''' </summary>
Public Class RunnerFilesFixture
    Implements IDisposable

    Private ReadOnly strRunnerFiles As String = Path.Combine(Application.StartupPath, "files")
    Private ReadOnly blnCopied As Boolean

    Public Sub New()
        Dim strShipped As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "files")
        If Directory.Exists(strRunnerFiles) Then Return
        blnCopied = True
        CopyFolder(strShipped, strRunnerFiles)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If blnCopied Then Directory.Delete(strRunnerFiles, True)
    End Sub

End Class

''' <summary>
''' The analysis, import and export, setup and other jobs: each screen
''' is opened the way its menu entry opens it and worked as a user would, on an entity made by the
''' create-entity wizard's code from the shipped defaults (en-AU, Individual), with a bank account,
''' a deposit and a history of share trades imported through File > Import.
''' </summary>
Public Class OtherJobsTests
    Implements IClassFixture(Of RunnerFilesFixture), IClassFixture(Of WebServicesFixture)

    ''' <summary>Buys, dividends, a distribution, a dividend reinvestment and a sale, as a broker's CSV.</summary>
    Friend Const History As String =
        "Type, Code, Trade Value, Trade Qty, Trade Price, Brokerage, Transaction Time" & vbCrLf &
        "BUY,BHP,""-$4,020.00"",100,""$40.00"",""$20.00"",""1/08/2023""" & vbCrLf &
        "BUY,CBA,""-$10,019.95"",100,""$100.00"",""$19.95"",""15/08/2023""" & vbCrLf &
        "BUY,WBC,""-$2,010.00"",100,""$20.00"",""$10.00"",""1/09/2023""" & vbCrLf &
        "DV,BHP,""$150.00"",100,""$1.50"",""$0.00"",""20/09/2023""" & vbCrLf &
        "DV,CBA,""$210.00"",100,""$2.10"",""$0.00"",""28/09/2023""" & vbCrLf &
        "DS,WBC,""$80.00"",100,""$0.80"",""$0.00"",""15/12/2023""" & vbCrLf &
        "DVR,CBA,""$210.00"",2,""$105.00"",""$0.00"",""30/03/2024""" & vbCrLf &
        "SELL,WBC,""$1,190.00"",-50,""$24.00"",""$10.00"",""10/04/2024""" & vbCrLf

    Private ReadOnly objEntity As Entity
    Private ReadOnly objBank As BankAccount

    Public Sub New(ByVal argFiles As RunnerFilesFixture, ByVal argWebServices As WebServicesFixture)
        objEntity = NewEntity("Other Jobs")
        objBank = CType(objEntity.BankAccountCollection.Items(0), BankAccount)
    End Sub

    ''' <summary>
    ''' The create-entity wizard's steps (pages one to six) with the shipped defaults, a primary bank
    ''' account and a deposit of 20,000 from the investor on the first day of the period.
    ''' </summary>
    Friend Shared Function NewEntity(ByVal argName As String) As Entity
        ManageInvestRegistry.FilesPath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "files")
        Dim objNew As New Entity
        GlobalValues.CurrentEntity = objNew
        objNew.Name = argName
        objNew.DateFormed = #1/1/2020#
        objNew.CultureInfo = New CultureInfo("en-AU")
        ' As opening an entity does (FrmSelectEntity).
        Application.CurrentCulture = objNew.CultureInfo
        Threading.Thread.CurrentThread.CurrentCulture = objNew.CultureInfo
        objNew.EntityType = "Individual"
        objNew.BaseCurrencyCode = "AUD"
        Dim objCard As New Individual
        objCard.CardName = argName
        objCard.IsInvestor = True
        objNew.CardID = objNew.BusinessCardCollection.Add(objCard).ID
        SetupUtilities.MakeDefaultAssetAllocationCategories(objNew.CultureInfo)
        SetupUtilities.MakeDefaultAccountReferenceTable(objNew.CultureInfo)
        SetupUtilities.MakeDefaultAssetClasses(objNew.CultureInfo)
        SetupUtilities.MakeDefaultPaymentReceiptTypes(objNew.CultureInfo)
        SetupUtilities.MakeDefaultTaxes(objNew.CultureInfo)
        SetupUtilities.MakeDefaultIncomeTaxes(objNew.CultureInfo)
        SetupUtilities.MakeDefaultAccounts(objNew.CultureInfo)
        SetupUtilities.MakeDynamicAccounts(objNew.CultureInfo)
        SetupUtilities.MakeCapitalGainRules(objNew.CultureInfo)
        SetupUtilities.AssignRolloverAccounts()
        objNew.StartOfPeriod = #7/1/2023#
        objNew.EndOfPeriod = #6/30/2024#
        Dim objBank As New BankAccount("Test Bank", "123456", "Main", "001", "0000", "", "")
        objBank.IsPrimary = True
        objNew.BankAccountCollection.Add(objBank)
        objNew.ExchangeCollection = New ExchangeCollection
        SetupUtilities.MakeDefaultExchanges(objNew.CultureInfo)
        Dim strFolder As String = NewFolder()
        objNew.DataFolder = Path.Combine(strFolder, argName)
        objNew.AttachmentsFolder = Path.Combine(objNew.DataFolder, "Attachments")
        objNew.BackupFolder = Path.Combine(strFolder, argName & "-Backup")
        Directory.CreateDirectory(objNew.AttachmentsFolder)
        GlobalValues.EntitySourceFolder = objNew.DataFolder
        GlobalValues.EntityFileName = argName & ".minv"
        SetupUtilities.MakeDefaultGICSTable()
        objNew.AssetCollection.Add(New Cash())
        ' The investor's deposit, so the bank stays in credit after the purchases.
        Dim objDeposit As New Transaction
        objDeposit.DateCreated = #7/1/2023#
        objDeposit.DateMarked = #7/1/2023#
        objDeposit.Type = TransactionType.CashReceipt
        objDeposit.Memo = "Deposit"
        objDeposit.BankAccountID = objBank.ID
        objDeposit.AddLineItem(New LineItem(objBank.GLAccountNumber, 20000D, LineItemType.Debit, Nothing, "", "", False, True))
        Dim objContributions As Account = objNew.AccountCollection.Items.Cast(Of Account).First(Function(a) a.ParentNumber = "31000")
        objDeposit.AddLineItem(New LineItem(objContributions.Number, 20000D, LineItemType.Credit))
        Assert.True(objDeposit.Process())
        Controller.SaveCurrentEntity(False)
        WaitForSave()
        Return objNew
    End Function

    Friend Shared Sub WaitForSave()
        Dim intWait As Integer = 0
        While Not Controller.SafeToExit AndAlso intWait < 200
            Threading.Thread.Sleep(50)
            intWait += 1
        End While
    End Sub


    Friend Shared Function Invoke(ByVal argObject As Object, ByVal argMethod As String, ByVal ParamArray argArguments() As Object) As Object
        Return argObject.GetType().GetMethod(argMethod, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(argObject, argArguments)
    End Function

    ''' <summary>
    ''' File > Import: the file chosen with Browse is read into the grid; class 501, the ASX and all
    ''' of it in Australian Shares are chosen, and Import is clicked with the backup box left ticked.
    ''' Returns the captions of the dialogs the import showed.
    ''' </summary>
    Friend Shared Function Import(ByVal argCsv As String, ByVal argCurrency As String, ByVal ParamArray argAnswers() As Object) As List(Of String)
        Dim strFile As String = Path.Combine(NewFolder(), "history.csv")
        File.WriteAllText(strFile, argCsv)
        Using frm As New FrmImportExportTransactions
            frm.Show()
            Find(Of TextBox)(frm, "TxtFile").Text = strFile
            Using dlgRead As New Dialogs()
                Invoke(frm, "DrawDataGrid")
                If dlgRead.Seen.Count > 0 Then Return dlgRead.Seen
            End Using
            Find(Of ComboBox)(frm, "cboAssetClass").SelectedItem = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber("501")
            Find(Of ComboBox)(frm, "cboExchange").SelectedItem = GlobalValues.CurrentEntity.ExchangeCollection.Items.Cast(Of Exchange).Single(Function(x) x.Suffix = ".AX")
            Dim cmbCurrency As ComboBox = Find(Of ComboBox)(frm, "cmbBaseCurrency")
            cmbCurrency.SelectedItem = cmbCurrency.Items.Cast(Of Object).First(Function(c) c.ToString.StartsWith(argCurrency))
            For Each ctlLine As AllocationPercentageLine In Find(Of Panel)(frm, "pnlAssetAllocation").Controls
                If Find(Of Label)(ctlLine, "lblAllocationCategoryName").Text = "Australian Shares" Then Find(Of DecimalTextBox)(ctlLine, "vtxPercentage").Text = "100.00"
            Next
            Using dlgImport As New Dialogs(argAnswers)
                Find(Of Button)(frm, "BtnImport").PerformClick()
                For Each frmViewer As FrmReportView In Application.OpenForms.OfType(Of FrmReportView).ToList
                    frmViewer.Close()
                Next
                Return dlgImport.Seen
            End Using
        End Using
    End Function

    Private Function Balance(ByVal argAccountNumber As String, ByVal argDate As Date) As Decimal
        Return GlobalValues.CurrentEntity.AccountCollection.GetAccount(argAccountNumber).BalanceOn(argDate)
    End Function

    Private Function Holdings() As List(Of FinancialStandard)
        Return GlobalValues.CurrentEntity.AssetCollection.Items.OfType(Of FinancialStandard).Where(Function(a) Not TypeOf a Is Cash).ToList
    End Function

#Region "I1, I2 Import and export"

    <Fact>
    Public Sub ImportBacksUpTheEntityThenRecordsBuysDividendsReinvestmentsAndSales()
        ' A row with a date that is no date: the file is refused and nothing is read.
        Dim lstRefused As List(Of String) = Import(History.Replace("""10/04/2024""", """next week"""), "AUD")
        Assert.Equal({"Error"}, lstRefused)
        Assert.Empty(Holdings())

        Dim lstSeen As List(Of String) = Import(History, "AUD")

        Assert.Equal({"Report Exported"}, lstSeen)
        ' The backup of the entity folder was made first.
        Dim strZip As String = Assert.Single(Directory.GetFiles(objEntity.BackupFolder, "*.zip"))
        Dim strUnzipped As String = NewFolder()
        ZipUtility.UnzipBackedUpZipFile(strZip, strUnzipped)
        Assert.True(File.Exists(Path.Combine(strUnzipped, "Other Jobs", "Other Jobs.minv")))
        Dim objEntityNow As Entity = GlobalValues.CurrentEntity
        Dim lstHoldings As List(Of FinancialStandard) = Holdings()
        Assert.Equal({"BHP", "CBA", "WBC", "CBA"}, lstHoldings.Select(Function(a) a.Code))
        Assert.Equal({100D, 100D, 50D, 2D}, lstHoldings.Select(Function(a) a.NumberOfUnitsOwned(#6/30/2024#)))
        Assert.Equal(FinancialStandardPurchaseType.DividendReinvestment, lstHoldings(3).PurchaseType)
        Assert.Equal(100.1995D, lstHoldings(1).CostBasePerUnit)
        ' Dividends, the distribution and the reinvestment, each with its journal.
        Assert.Equal(4, objEntityNow.DividendCollection.Items.Count)
        Assert.Equal(360D, Balance("41010", #6/30/2024#))
        Assert.Equal(80D, Balance("42010", #6/30/2024#))
        Assert.Equal(210D, Balance("41020", #6/30/2024#))
        ' The sale of half the WBC: (24 - 10 / 50 - 20.10) x 50 taxable gain.
        Dim objSale As SaleRecord = Assert.Single(objEntityNow.SaleRecordCollection.Items.Cast(Of SaleRecord))
        Assert.Equal(185D, objSale.CapitalGainLossTotal)
        Assert.Equal(20000D - 4020D - 10019.95D - 2010D + 150D + 210D + 80D + 1190D, objBank(#6/30/2024#))
        ' A trade value over a million keeps its columns.
        Import("Type, Code" & vbCrLf & "BUY,BHP,""-$1,000,020.00"",25000,""$40.00"",""$20.00"",""1/05/2024""" & vbCrLf, "AUD")
        Assert.Equal(25000D, Holdings().Last.NumberOfUnitsOwned(#6/30/2024#))
        ' A sale on the last day of the period is journalled too: the rest of the WBC leaves its account.
        Import("Type, Code" & vbCrLf & "SELL,WBC,""$1,190.00"",-50,""$24.00"",""$10.00"",""30/06/2024""" & vbCrLf, "AUD")
        Assert.Equal(0D, Balance(lstHoldings(2).AccountNumber, #6/30/2024#))
    End Sub

    <Fact>
    Public Sub ImportThatCannotConvertTheFileCurrencyStopsAndReadsTheEntityBackFromItsFile()
        ' Rand prices: the exchange-rate service has no rand rates, so the conversion fails.
        Dim lstSeen As List(Of String) = Import(History, "ZAR", DialogResult.Yes)

        Assert.Equal("Currency Conversion", lstSeen(0))
        Assert.Equal("Exchange Rates", lstSeen(1))
        Assert.Single(Directory.GetFiles(objEntity.BackupFolder, "*.zip"))
        ' The entity in memory was dropped and read again from the file saved before the import.
        Assert.NotSame(objEntity, GlobalValues.CurrentEntity)
        Assert.Equal("Other Jobs", GlobalValues.CurrentEntity.Name)
        Assert.Empty(Holdings())
        Assert.Empty(GlobalValues.CurrentEntity.DividendCollection.Items)
    End Sub

    <Fact>
    Public Sub ImportSaysSoWhenItsReportCannotBeExported()
        ' The entity's data folder, where the report's PDF goes, is not there.
        objEntity.DataFolder = Path.Combine(objEntity.DataFolder, "gone")
        Assert.Equal({"Report Export"}, Import(History, "AUD"))
    End Sub

    ''' <summary>The entity's trades as text, one line each, in a fixed order.</summary>
    Private Shared Function Trades(ByVal argEntity As Entity) As List(Of String)
        Dim lstTrades As New List(Of String)
        For Each objHolding As FinancialStandard In argEntity.AssetCollection.Items.OfType(Of FinancialStandard).Where(Function(a) Not TypeOf a Is Cash)
            lstTrades.Add(String.Join(" ", objHolding.PurchaseType, objHolding.Code, objHolding.PurchaseDate.ToShortDateString, objHolding.NumberOfUnitsPurchased, objHolding.CostPerUnit, objHolding.BrokerageFee, objHolding.TotalPurchaseCost))
        Next
        For Each objDividend As Dividend In argEntity.DividendCollection.Items
            lstTrades.Add(String.Join(" ", objDividend.DividendDistributionType, objDividend.IsReinvestment, objDividend.AssetCode, objDividend.Date.ToShortDateString, objDividend.TotalComponents))
        Next
        For Each objSale As SaleRecord In argEntity.SaleRecordCollection.Items
            lstTrades.Add(String.Join(" ", "Sale", objSale.AssetCode, objSale.SaleDate.ToShortDateString, objSale.TotalNumberOfUnitsSold, objSale.SalePricePerUnit, objSale.CostOfSaleExTax, objSale.CapitalGainLossTotal))
        Next
        lstTrades.Sort()
        Return lstTrades
    End Function

    <Fact>
    Public Sub ExportedTransactionsImportIntoAnotherEntityAsTheSameTransactions()
        Import(History, "AUD")
        Dim strFile As String = Path.Combine(NewFolder(), "export.csv")
        Using frm As New FrmExportTransactions
            frm.Show()
            Find(Of TextBox)(frm, "TxtFile").Text = strFile
            ' An end date before the start date is refused.
            Find(Of DateControl)(frm, "DctTo").DateValue = #6/30/2023#
            Using dlg As New Dialogs()
                Find(Of Button)(frm, "BtnExport").PerformClick()
                Assert.Equal({"Error: Invalid Date"}, dlg.Seen)
            End Using
            Assert.False(File.Exists(strFile))
            Find(Of DateControl)(frm, "DctTo").DateValue = #6/30/2024#
            Using dlg As New Dialogs()
                Find(Of Button)(frm, "BtnExport").PerformClick()
                Assert.Equal({"Export Completed"}, dlg.Seen)
            End Using
            ' With distributions unticked, the dividends are exported without them.
            Dim strDividends As String = Path.Combine(NewFolder(), "dividends.csv")
            Find(Of TextBox)(frm, "TxtFile").Text = strDividends
            Find(Of CheckBox)(frm, "ChkDistributions").Checked = False
            Using dlg As New Dialogs()
                Find(Of Button)(frm, "BtnExport").PerformClick()
                Assert.Equal({"Export Completed"}, dlg.Seen)
            End Using
            Assert.Contains(File.ReadAllLines(strDividends), Function(r) r.StartsWith("DV,"))
            Assert.DoesNotContain(File.ReadAllLines(strDividends), Function(r) r.StartsWith("DS,"))
        End Using
        Dim lstExported As List(Of String) = Trades(GlobalValues.CurrentEntity)
        Assert.Equal(9, lstExported.Count)

        NewEntity("Imported Again")
        Assert.Equal({"Report Exported"}, Import(File.ReadAllText(strFile), "AUD"))

        Assert.Equal(lstExported, Trades(GlobalValues.CurrentEntity))
    End Sub

#End Region

#Region "N1-N4 Yield and income analysis"

    Private Shared Function Txt(ByVal argParent As Control, ByVal argName As String) As String
        Return Find(Of Control)(argParent, argName).Text
    End Function

    ''' <summary>The chart's bars or slices as label = value, in their order.</summary>
    Private Shared Function Points(ByVal argChart As DravoTec.WinForms.Chart) As List(Of String)
        Dim lstPoints As New List(Of String)
        For intPoint As Integer = 0 To argChart.Data.Points - 1
            lstPoints.Add(argChart.Data.Labels(intPoint) & " = " & Math.Round(argChart.Data.Y(0, intPoint), 4).ToString(CultureInfo.InvariantCulture))
        Next
        Return lstPoints
    End Function

    <Fact>
    Public Sub YieldAnalysisOfTheEntityListsItsIncomeOverTheCostBaseOfItsAssets()
        Import(History, "AUD")
        Using frm As New FrmYieldAnalysis
            frm.Show()
            ' The entity's yield is calculated on opening.
            Dim lstLines As List(Of YieldAnalysisLineControl) = Find(Of Panel)(frm, "pnlCalculationDetails").Controls.OfType(Of YieldAnalysisLineControl).ToList
            Dim lstIncome As List(Of String) = lstLines.Where(Function(l) Txt(l, "lblDetailText").Contains(" : ")).Select(Function(l) Txt(l, "lblDetailText") & " " & Txt(l, "lblSummaryAmount")).ToList
            lstIncome.Sort()
            Assert.Equal({"41010 : Dividends Received $ 360.00", "41020 : Dividends Reinvested $ 210.00", "42010 : Distributions Received $ 80.00", "44501 : Taxable Capital Gains - Australian Shares $ 185.00"}, lstIncome)
            Dim ctlNet As YieldAnalysisLineControl = lstLines.Single(Function(l) Txt(l, "lblHeaderText") = "Net Total")
            Assert.Equal("$ 835.00", Txt(ctlNet, "lblSummaryAmount"))
            ' 835 on a cost base of 4,020 + 10,019.95 + 1,005 (half the WBC) + 210 + 5,580.05 cash.
            Assert.Equal("4.0077 %", Txt(ctlNet, "lblFinalAmount"))
            Assert.Contains(Find(Of Panel)(frm, "pnlCalculationDetails").Controls.OfType(Of Label), Function(l) l.Text.EndsWith("is: $ 20,835.00"))

            ' CBA alone: its dividend and the dividend reinvested, whose line names both lots and
            ' counts once, 420 on a cost base of 10,019.95 + 210.
            Find(Of ComboBox)(frm, "cmbPrimarySelection").SelectedItem = "Asset"
            Dim cmbAssets As ComboBox = Find(Of ComboBox)(frm, "cmbSecondarySelection")
            cmbAssets.SelectedItem = cmbAssets.Items.Cast(Of Object).Single(Function(i) i.ToString = "CBA")
            Find(Of Button)(frm, "btnCalculate").PerformClick()
            ctlNet = Find(Of Panel)(frm, "pnlCalculationDetails").Controls.OfType(Of YieldAnalysisLineControl).Single(Function(l) Txt(l, "lblHeaderText") = "Net Total")
            Assert.Equal({"$ 420.00", "4.1056 %"}, {Txt(ctlNet, "lblSummaryAmount"), Txt(ctlNet, "lblFinalAmount")})

            ' CBA's broker, set on both its lots, gives the same lines, also when the card is an investor too.
            Dim objBroker As New Company("Harbour Broking", "Harbour Broking")
            objBroker.IsBroker = True
            objBroker.IsInvestor = True
            objEntity.BusinessCardCollection.Add(objBroker)
            For Each objLot As FinancialBase In objEntity.AssetCollection.Items.OfType(Of FinancialBase).Where(Function(a) a.Code = "CBA")
                objLot.BrokerID = objBroker.ID
            Next
            Find(Of ComboBox)(frm, "cmbPrimarySelection").SelectedItem = "Broker"
            cmbAssets.SelectedItem = objBroker
            Using dlg As New Dialogs()
                Find(Of Button)(frm, "btnCalculate").PerformClick()
                Assert.Empty(dlg.Seen)
            End Using
            ctlNet = Find(Of Panel)(frm, "pnlCalculationDetails").Controls.OfType(Of YieldAnalysisLineControl).Single(Function(l) Txt(l, "lblHeaderText") = "Net Total")
            Assert.Equal({"$ 420.00", "4.1056 %"}, {Txt(ctlNet, "lblSummaryAmount"), Txt(ctlNet, "lblFinalAmount")})

            Find(Of ComboBox)(frm, "cmbPrimarySelection").SelectedIndex = 0
            Using dlg As New Dialogs()
                Find(Of Button)(frm, "btnCalculate").PerformClick()
                Assert.Equal({"No Filter Selected"}, dlg.Seen)
            End Using
        End Using

        ' A line whose account is gone from the ledger is passed over.
        objEntity.AccountCollection.Remove(objEntity.AccountCollection.GetAccount("42010"))
        Assert.Equal(360D, CDec(CType(AnalysisHelper.GatherLines(#7/1/2023#, #6/30/2024#, #6/30/2024#)(0), Hashtable)("41010")))
    End Sub

    <Fact>
    Public Sub YieldGraphsShowTheYieldOfEachChosenAsset()
        Import(History, "AUD")
        Using frm As New FrmYieldGraphs
            frm.Show()
            Dim chtAnalysis As DravoTec.WinForms.Chart = Find(Of DravoTec.WinForms.Chart)(frm, "chtAnalysis")
            Assert.Equal({"Other Jobs = 0.0401"}, Points(chtAnalysis))
            Find(Of ComboBox)(frm, "cbxPrimarySelection").SelectedItem = "Assets"
            Dim lstItems As ListBox = Find(Of ListBox)(frm, "lstItems")
            Using dlg As New Dialogs()
                Find(Of Button)(frm, "btnShowGraph").PerformClick()
                Assert.Equal({"No Assets Selected"}, dlg.Seen)
            End Using
            For Each strCode As String In {"BHP", "CBA", "WBC"}
                lstItems.SetSelected(lstItems.Items.Cast(Of Object).ToList.FindIndex(Function(i) i.ToString = strCode), True)
            Next
            Find(Of Button)(frm, "btnShowGraph").PerformClick()

            ' BHP: 150 on 4,020; CBA: 210 + the 210 reinvested, once, on 10,229.95; WBC: 80 + 185 on
            ' the 1,005 still held.
            Assert.Equal({"BHP = 0.0373", "CBA = 0.0411", "WBC = 0.2637"}, Points(chtAnalysis))
        End Using
    End Sub

    <Fact>
    Public Sub MarketValueChartShowsTheValueOfTheAssetsDayByDay()
        Import(History, "AUD")
        Using frm As New FrmMarketValue
            frm.Show()
            Find(Of DateControl)(frm, "dctStart").DateValue = #7/31/2023#
            Find(Of DateControl)(frm, "dctEnd").DateValue = #7/31/2023#
            Using dlg As New Dialogs()
                Find(Of Button)(frm, "btnDraw").PerformClick()
                Assert.Equal({"Invalid date sequence"}, dlg.Seen)
            End Using
            Find(Of DateControl)(frm, "dctEnd").DateValue = #8/1/2023#
            Find(Of Button)(frm, "btnDraw").PerformClick()

            ' Cash only, then cash less the BHP purchase plus the BHP shares at their price.
            Assert.Equal({"31/07/2023 = 20000", "1/08/2023 = 19980"}, Points(Find(Of DravoTec.WinForms.Chart)(frm, "chtMarketValue")))
        End Using
    End Sub

    <Fact>
    Public Sub IncomeAnalysisGroupsTheIncomeByTypeAndByAccount()
        Import(History, "AUD")
        Using frm As New FrmIncomeAndExpensesAnalysis
            frm.AnalysisMode = AnalysisMode.Income
            frm.Show()
            ' No filter: every income line of the period.
            Dim lstTotals As List(Of String) = Find(Of Panel)(frm, "pnlTypeLines").Controls.OfType(Of AnalysisDisplayLine).Where(Function(l) Txt(l, "lblLevel1").Length > 0).Select(Function(l) Txt(l, "lblLevel1") & Txt(l, "lblAmount")).ToList
            Assert.Equal({"Distribution", "Dividend", "Sale", "Total: $ 835.00"}, lstTotals)
            Dim lstSlices As List(Of String) = Points(Find(Of DravoTec.WinForms.Chart)(frm, "chtByType"))
            lstSlices.Sort()
            Assert.Equal({"Distribution = 80", "Dividend = 570", "Sale = 185"}, lstSlices)
            Assert.Contains(Find(Of Panel)(frm, "pnlAccountLines").Controls.OfType(Of AnalysisDisplayLine), Function(l) Txt(l, "lblLevel2") = "44501 : Taxable Capital Gains - Australian Shares")

            ' Brokers: the entity has none, which the screen says.
            Using dlg As New Dialogs()
                Find(Of ComboBox)(frm, "cbxPrimarySelection").SelectedItem = "Brokers"
                Assert.Equal({"No Brokers Found"}, dlg.Seen)
            End Using
        End Using

        ' A broker alone, set on CBA's lots: its dividend and the one reinvested, once each.
        Dim objBroker As New Company("Harbour Broking", "Harbour Broking")
        objBroker.IsBroker = True
        objEntity.BusinessCardCollection.Add(objBroker)
        For Each objLot As FinancialBase In objEntity.AssetCollection.Items.OfType(Of FinancialBase).Where(Function(a) a.Code = "CBA")
            objLot.BrokerID = objBroker.ID
        Next
        Assert.Equal(420D, AnalysisHelper.GatherTypeRecords(#7/1/2023#, #6/30/2024#, TypeAnalysisUnitFilter.TransactionType, argBrokerID:=objBroker.ID).Cast(Of TypeAnalysisUnit).Sum(Function(u) u.ActualAmount))
    End Sub

    <Fact>
    Public Sub PortfolioReturnByFundManagerTakesTheAssetsThatManagerRuns()
        Dim objManager As New Company("Harbour Funds", "Harbour Funds")
        objManager.IsFundManager = True
        objEntity.BusinessCardCollection.Add(objManager)
        Dim objCash As Asset = CType(objEntity.AssetCollection.Items(0), Asset)
        objCash.FundManagerID = objManager.ID
        Using frm As New FrmPortfolioReturnCalculations
            frm.Show()
            Find(Of ComboBox)(frm, "cbxPrimarySelection").SelectedItem = "Fund Managers"
            Assert.Equal({objCash.ID}, CType(Invoke(frm, "GatherAssetIDs", 0), ArrayList).ToArray)
        End Using
    End Sub

#End Region

#Region "N5-N8 Allocation and GICS targets"

    ''' <summary>Pumps the screen's messages until argDone holds (a screen working on a thread of its own).</summary>
    Private Shared Sub WaitFor(ByVal argDone As Func(Of Boolean))
        Dim objWatch As Stopwatch = Stopwatch.StartNew
        While Not argDone() AndAlso objWatch.ElapsedMilliseconds < 30000
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Assert.True(argDone(), "The screen did not finish its work.")
    End Sub

    ''' <summary>The entity as saved in its file.</summary>
    Private Shared Function Saved() As Entity
        WaitForSave()
        Return DataController.LoadEntityFromFile(GlobalValues.EntitySourceFolder & "\" & GlobalValues.EntityFileName)
    End Function

    Private Shared Sub SetRow(ByVal argPanel As Panel, ByVal argLabel As String, ByVal argPercentage As String)
        Dim ctlRow As Control = argPanel.Controls.Cast(Of Control).Single(Function(c) Txt(c, "lblCategory").StartsWith(argLabel))
        Find(Of DecimalTextBox)(ctlRow, "dtxPercentage").Text = argPercentage
    End Sub

    <Fact>
    Public Sub AllocationTargetsAreSavedOnlyWhenTheyAddUpTo100()
        ' Three earlier targets, drawn as three slices on opening, give way to two.
        objEntity.AssetAllocationTable.GetUnit("Property").PlannedPercentage = 20
        objEntity.AssetAllocationTable.GetUnit("Fixed Interest").PlannedPercentage = 40
        objEntity.AssetAllocationTable.GetUnit("International Shares").PlannedPercentage = 40
        Using frm As New FrmDefineTarget
            frm.Show()
            Dim pnlRows As Panel = Find(Of Panel)(frm, "pnlAssetCategory")
            For Each strLabel As String In {"Property", "Fixed Interest", "International Shares"}
                SetRow(pnlRows, strLabel, "0")
            Next
            SetRow(pnlRows, "Australian Shares", "70")
            SetRow(pnlRows, "Cash", "40")
            ' The total row, at 110, is refused.
            Using dlg As New Dialogs()
                Find(Of Button)(frm, "cmdSave").PerformClick()
                Assert.Equal({"Manage Invest"}, dlg.Seen)
            End Using
            Assert.Equal(0D, Saved().AssetAllocationTable.GetUnit("Cash").PlannedPercentage)

            SetRow(pnlRows, "Cash", "30")
            Using dlg As New Dialogs()
                Find(Of Button)(frm, "cmdSave").PerformClick()
                Assert.Equal({"Manage Invest"}, dlg.Seen)
            End Using
            Dim objSaved As Entity = Saved()
            Assert.Equal(70D, objSaved.AssetAllocationTable.GetUnit("Australian Shares").PlannedPercentage)
            Assert.Equal(30D, objSaved.AssetAllocationTable.GetUnit("Cash").PlannedPercentage)
            Dim lstSlices As List(Of String) = Points(Find(Of DravoTec.WinForms.Chart)(frm, "Chart1")).Where(Function(p) Not p.EndsWith("E+108")).ToList
            lstSlices.Sort()
            Assert.Equal({"Australian Shares = 70", "Cash = 30"}, lstSlices)
        End Using
    End Sub

    <Fact>
    Public Sub AllocationTargetCheckComparesTheTargetsWithTheValueOfTheAssets()
        Import(History, "AUD")
        ' A category the entity's table does not define gets its own column.
        Holdings()(0).AssetAllocationTable.Add(New AssetAllocationUnit("Gold", 0))
        With objEntity.AssetAllocationTable
            .GetUnit("Australian Shares").PlannedPercentage = 70
            .GetUnit("Australian Shares").PlannedTolerance = 5
            .GetUnit("Cash").PlannedPercentage = 30
            .GetUnit("Cash").PlannedTolerance = 1
        End With
        Using frm As New FrmAllocationTargetCheck
            ' The check runs on opening, at market value today.
            frm.Show()
            Dim dtgTargets As DataGridView = Find(Of DataGridView)(frm, "DtgDataTable")
            ' The run fills the grid, draws the chart and only then enables Generate again.
            WaitFor(Function() dtgTargets.DataSource IsNot Nothing AndAlso Find(Of Button)(frm, "btnGenerateReport").Enabled)
            Dim lstTargets As List(Of TargetHelper) = CType(dtgTargets.DataSource, ArrayList).Cast(Of TargetHelper).ToList
            ' Shares 4,000 + 10,000 + 1,000 + 210 at their prices, cash 5,580.05.
            Dim objShares As TargetHelper = lstTargets.Single(Function(t) t.Category = "Australian Shares")
            Assert.Equal(15210D, objShares.Amount)
            Assert.Equal(0.7316D, Math.Round(objShares.ActualValue, 4))
            Assert.Equal("Yes", objShares.WithinTolerance)
            Dim objCash As TargetHelper = lstTargets.Single(Function(t) t.Category = "Cash")
            Assert.Equal(5580.05D, objCash.Amount)
            Assert.Equal("No", objCash.WithinTolerance)
            Assert.True(Find(Of DataGridView)(frm, "DtgvTest").Columns.Contains("Gold"))

            Find(Of DateControl)(frm, "dclReportOn").DateValue = Date.MinValue
            Using dlg As New Dialogs()
                Find(Of Button)(frm, "btnGenerateReport").PerformClick()
                Assert.Equal({"Invalid Date"}, dlg.Seen)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub GICSTargetsAreSavedOnlyWhenTheyAddUpTo100()
        Using frm As New FrmGICSTarget
            frm.Show()
            Assert.True(Find(Of Button)(frm, "btnSave").Visible)
            Dim pnlRows As Panel = Find(Of Panel)(frm, "PanTFArea")
            SetRow(pnlRows, "10 - Energy", "60")
            SetRow(pnlRows, "40 - Financials", "50")
            Using dlg As New Dialogs()
                Find(Of Button)(frm, "btnSave").PerformClick()
                Assert.Equal({"GICS Target Allocations"}, dlg.Seen)
            End Using
            Assert.Equal(0D, Saved().GICSCollection.GetByNumber("40").PlannedPercentage)

            SetRow(pnlRows, "40 - Financials", "40")
            Using dlg As New Dialogs()
                Find(Of Button)(frm, "btnSave").PerformClick()
                Assert.Equal({"Manage Invest"}, dlg.Seen)
            End Using
            Dim objSaved As Entity = Saved()
            Assert.Equal(60D, objSaved.GICSCollection.GetByNumber("10").PlannedPercentage)
            Assert.Equal(40D, objSaved.GICSCollection.GetByNumber("40").PlannedPercentage)
        End Using
    End Sub

    <Fact>
    Public Sub GICSTargetComparisonAddsEachHoldingToItsIndustryGroupAndSector()
        Import(History, "AUD")
        For Each objHolding As FinancialStandard In Holdings()
            objHolding.GICSCode = If(objHolding.Code = "BHP", "15104020", "40101010")
        Next
        objEntity.GICSCollection.Update("15", 30)
        objEntity.GICSCollection.Update("40", 70)
        Using frm As New FrmCompareGICSTarget
            frm.Show()
            ' Generate stays disabled while the run started on opening goes, and is enabled once it has filled the grid.
            Assert.False(Find(Of Button)(frm, "btnGenerateReport").Enabled)
            WaitFor(Function() Find(Of DataGridView)(frm, "DtgvTest").DataSource IsNot Nothing AndAlso Find(Of Button)(frm, "btnGenerateReport").Enabled)

            ' Market value today: BHP 4,000 of 15,210; the banks 10,000 + 210 + 1,000.
            Assert.Equal(0.263D, Math.Round(frm.GICSTable("15").ActualValue, 3))
            Assert.Equal(0.263D, Math.Round(frm.GICSTable("151040").ActualValue, 3))
            Assert.Equal(11210D, frm.GICSTable("40").ActualAmount)
            Assert.Equal(70D, frm.GICSTable("40").PlannedTarget)
            Assert.Equal(0D, frm.GICSTable("00").ActualAmount)

            Find(Of DateControl)(frm, "dclReportOn").DateValue = Date.MinValue
            Using dlg As New Dialogs()
                Find(Of Button)(frm, "btnGenerateReport").PerformClick()
                Assert.Equal({"Invalid Date"}, dlg.Seen)
            End Using

            ' A run still going when the form is closed ends quietly, without touching the closed form.
            frm.Close()
            Dim exRun As Exception = Nothing
            Dim thrRun As New Threading.Thread(Sub()
                                                   Try
                                                       Invoke(frm, "StartThreadedGenerate")
                                                   Catch ex As Exception
                                                       exRun = ex
                                                   End Try
                                               End Sub) With {.IsBackground = True}
            thrRun.Start()
            Assert.True(thrRun.Join(30000))
            Assert.Null(exRun)
        End Using
    End Sub

#End Region

#Region "S1-S9 Setup"

    ''' <summary>Clicks a link label the way a user does.</summary>
    Private Shared Sub ClickLink(ByVal argParent As Control, ByVal argLink As String)
        Dim lnkLink As LinkLabel = Find(Of LinkLabel)(argParent, argLink)
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(lnkLink, {New LinkLabelLinkClickedEventArgs(Nothing)})
    End Sub

    <Fact>
    Public Sub NewAssetClassKeepsItsNameAllocationAndUserDefinedFields()
        Using frm As New FrmAssetClasses
            frm.Show()
            Using dlg As New Dialogs(CType(Sub(f As Form)
                                               Find(Of ComboBox)(f, "cmbType").SelectedItem = "StandardFinancial"
                                               f.DialogResult = DialogResult.OK
                                           End Sub, Action(Of Form)))
                Find(Of Button)(frm, "btnAddNew").PerformClick()
            End Using
            Assert.Equal("504", Find(Of TextBox)(frm, "txtNumber").Text)
            ' Without a name the class is not added.
            Using dlg As New Dialogs()
                Find(Of Button)(frm, "btnAdd").PerformClick()
                Assert.Equal({"Blank Name."}, dlg.Seen)
            End Using
            Find(Of TextBox)(frm, "txtName").Text = "International Shares"
            Dim pnlAllocation As Panel = Find(Of Panel)(frm, "pnlAssetAllocation")
            For Each ctlLine As AllocationPercentageLine In pnlAllocation.Controls
                If Txt(ctlLine, "lblAllocationCategoryName") = "International Shares" Then Find(Of DecimalTextBox)(ctlLine, "vtxPercentage").Text = "100.00"
            Next
            Dim pnlUserDefined As Panel = Find(Of Panel)(frm, "pnlUserDefinedValues")
            Find(Of TextBox)(pnlUserDefined.Controls(0), "txtFieldPrompt").Text = "Region"
            Find(Of CheckBox)(pnlUserDefined.Controls(0), "chkDisplay").Checked = True
            ClickLink(frm, "lnkAddNewUserDef")
            Find(Of TextBox)(pnlUserDefined.Controls(5), "txtFieldPrompt").Text = "Broker rating"
            Find(Of Button)(frm, "btnAdd").PerformClick()

            ' Add New cancelled, then Remove: the class on the selected node is removed.
            Dim trvItems As TreeView = Find(Of TreeView)(frm, "trvItems")
            Dim lstNodes As List(Of TreeNode) = trvItems.Nodes.Cast(Of TreeNode).SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)).ToList
            trvItems.SelectedNode = lstNodes.Single(Function(n) n.Tag Is objEntity.AssetClassCollection.GetByTypeNumber("002"))
            Using dlg As New Dialogs(CType(Sub(f As Form)
                                               Find(Of ComboBox)(f, "cmbType").SelectedItem = "Physical"
                                               f.DialogResult = DialogResult.OK
                                           End Sub, Action(Of Form)))
                Find(Of Button)(frm, "btnAddNew").PerformClick()
            End Using
            Find(Of Button)(frm, "btnCancel").PerformClick()
            Using dlg As New Dialogs(DialogResult.Yes)
                Find(Of Button)(frm, "btnRemove").PerformClick()
                Assert.Equal({"Remove?"}, dlg.Seen)
            End Using
            Assert.True(objEntity.AssetClassCollection.GetByTypeNumber("002").Undefined)

            ' Exit with Yes to save an edit that cannot be saved keeps the screen and the edit.
            lstNodes = trvItems.Nodes.Cast(Of TreeNode).SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)).ToList
            trvItems.SelectedNode = lstNodes.Single(Function(n) n.Tag Is objEntity.AssetClassCollection.GetByTypeNumber("504"))
            Find(Of TextBox)(frm, "txtName").Text = ""
            Using dlg As New Dialogs(DialogResult.Yes)
                Find(Of Button)(frm, "btnExit").PerformClick()
                Assert.Equal({"Save?", "Blank Name."}, dlg.Seen)
            End Using
            Assert.True(frm.Visible)
            ' So does Add New: no type is asked for and the class stays shown.
            Using dlg As New Dialogs(DialogResult.Yes)
                Find(Of Button)(frm, "btnAddNew").PerformClick()
                Assert.Equal({"Save?", "Blank Name."}, dlg.Seen)
            End Using
            Assert.Equal("504", Find(Of TextBox)(frm, "txtNumber").Text)
        End Using

        Dim objClass As AssetClass = objEntity.AssetClassCollection.GetByTypeNumber("504")
        Assert.Equal("International Shares", objClass.Name)
        Assert.False(objClass.Undefined)
        Assert.Equal(100D, objClass.DefaultAssetAllocationTable.GetUnit("International Shares").Percentage)
        Dim lstFields As List(Of String) = objClass.UserDefinedCollection.Cast(Of UserDefined).Select(Function(u) u.Label & " " & u.Displayed).ToList
        Assert.Contains("Region True", lstFields)
        Assert.Contains("Broker rating False", lstFields)
        Assert.Equal(6, lstFields.Count)
        Assert.EndsWith("International Shares", objEntity.AccountCollection.GetAccount(objClass.GLAccountNumber).Name)
    End Sub

    <Fact>
    Public Sub AllocationCategoriesAreAddedAndRenamedForTheEntityItsClassesAndAssets()
        Import(History, "AUD")
        Using frm As New FrmAssetAllocationList
            frm.Show()
            Dim pnlUnits As Panel = Find(Of Panel)(frm, "pnlUnits")
            Find(Of TextBox)(pnlUnits.Controls.Cast(Of Control).Single(Function(c) Find(Of TextBox)(c, "txtAllocationUnitName").Text = "Property"), "txtAllocationUnitName").Text = "Real Estate"
            Find(Of Button)(frm, "btnAddNew").PerformClick()
            Dim txtNew As TextBox = Find(Of TextBox)(pnlUnits.Controls(pnlUnits.Controls.Count - 1), "txtAllocationUnitName")
            txtNew.Text = "cash"
            ' Names are unique whatever their case.
            Using dlg As New Dialogs()
                Find(Of Button)(frm, "btnSaveAndExit").PerformClick()
                Assert.Equal({"Duplicate Name."}, dlg.Seen)
            End Using
            txtNew.Text = "Emerging Markets "
            Find(Of Button)(frm, "btnSaveAndExit").PerformClick()
        End Using

        Dim lstNames As List(Of String) = objEntity.AssetAllocationTable.FullTable.Keys.Cast(Of String).ToList
        lstNames.Sort()
        Assert.Equal({"Australian Shares", "Cash", "Emerging Markets", "Fixed Interest", "International Shares", "Real Estate"}, lstNames)
        Assert.True(objEntity.AssetClassCollection.GetByTypeNumber("501").DefaultAssetAllocationTable.FullTable.ContainsKey("Emerging Markets"))
        Assert.All(Holdings(), Sub(a) Assert.True(a.AssetAllocationTable.FullTable.ContainsKey("Emerging Markets")))
        Assert.True(Saved().AssetAllocationTable.FullTable.ContainsKey("Real Estate"))

        ' A removed category leaves the assets too.
        Using frm As New FrmAssetAllocationList
            frm.Show()
            Dim ctlLine As Control = Find(Of Panel)(frm, "pnlUnits").Controls.Cast(Of Control).Single(Function(c) Find(Of TextBox)(c, "txtAllocationUnitName").Text = "Emerging Markets")
            Using dlg As New Dialogs(DialogResult.Yes)
                ClickLink(ctlLine, "lnkRemove")
                Assert.Equal({"Remove?"}, dlg.Seen)
            End Using
        End Using
        Assert.All(Holdings(), Sub(a) Assert.False(a.AssetAllocationTable.FullTable.ContainsKey("Emerging Markets")))
    End Sub

    <Fact>
    Public Sub ExchangeIsAddedAndTheCodeListsAreReadIntoEveryExchange()
        Using frm As New FrmExchanges
            frm.Show()
            Find(Of Button)(frm, "btnAddNew").PerformClick()
            Find(Of TextBox)(frm, "txtName").Text = "Johannesburg Stock Exchange"
            Find(Of TextBox)(frm, "txtCountry").Text = "South Africa"
            Find(Of TextBox)(frm, "txtSuffix").Text = ".AX"
            Find(Of TextBox)(frm, "txtCurrencyCode").Text = "ZAR"
            Find(Of TextBox)(frm, "txtDelimiter").Text = ","
            ' The suffix is already the ASX's.
            Using dlg As New Dialogs()
                Find(Of Button)(frm, "btnAdd").PerformClick()
                Assert.Equal({"Duplicate Code"}, dlg.Seen)
            End Using
            Find(Of TextBox)(frm, "txtSuffix").Text = ".JO"
            Find(Of Button)(frm, "btnAdd").PerformClick()
            Using dlg As New Dialogs()
                ClickLink(frm, "lnkRefresh")
                Assert.Equal({"Refreshed"}, dlg.Seen)
            End Using
            ' An edit with a blank name is refused on Exit and the form stays open with it.
            Dim trvItems As TreeView = Find(Of TreeView)(frm, "trvItems")
            trvItems.SelectedNode = trvItems.Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "London Stock Exchange")
            Find(Of TextBox)(frm, "txtName").Text = ""
            Using dlg As New Dialogs(DialogResult.Yes, DialogResult.OK)
                Find(Of Button)(frm, "btnExit").PerformClick()
                Assert.Equal({"Save?", "Blank Code"}, dlg.Seen)
            End Using
            Assert.True(frm.Visible)
            ' Another exchange's suffix is refused on edit too; a suffix shared already stays.
            Find(Of TextBox)(frm, "txtName").Text = "London Stock Exchange"
            Find(Of TextBox)(frm, "txtSuffix").Text = ".AX"
            Using dlg As New Dialogs(DialogResult.OK)
                Find(Of Button)(frm, "btnSave").PerformClick()
                Assert.Equal({"Duplicate Code"}, dlg.Seen)
            End Using
            Assert.Equal(".L", objEntity.ExchangeCollection.GetByName("London Stock Exchange").Suffix)
            Using dlg As New Dialogs(DialogResult.No)
                trvItems.SelectedNode = trvItems.Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "NASDAQ Stock Exchange")
                Assert.Equal({"Save?"}, dlg.Seen)
            End Using
            Find(Of TextBox)(frm, "txtCountry").Text = "USA"
            Using dlg As New Dialogs(DialogResult.OK)
                Find(Of Button)(frm, "btnSave").PerformClick()
                Assert.Empty(dlg.Seen)
            End Using
            Assert.Equal("USA", objEntity.ExchangeCollection.GetByName("NASDAQ Stock Exchange").Country)
        End Using

        Dim objJohannesburg As Exchange = objEntity.ExchangeCollection.GetBySuffix(".JO")
        Assert.Equal("Johannesburg Stock Exchange", objJohannesburg.Name)
        Assert.Equal("South Africa", objJohannesburg.Country)
        Assert.Equal("ZAR", objJohannesburg.CurrencyCode)
        Assert.Empty(objJohannesburg.KnownCodes)
        Assert.Contains("BHP", objEntity.ExchangeCollection.GetBySuffix(".AX").KnownCodes.Cast(Of String))
        Assert.Contains("IBM", objEntity.ExchangeCollection.Items.Cast(Of Exchange).Single(Function(x) x.Name = "New York Stock Exchange").KnownCodes.Cast(Of String))
    End Sub

    <Fact>
    Public Sub GICSTreeShowsEachSectorWithItsGroupsAndIsReloadedFromTheFile()
        objEntity.GICSCollection = New GICSCollection
        Using frm As New FrmGICS
            frm.Show()
            Dim trvGICS As TreeView = Find(Of TreeView)(frm, "trvGICS")
            Assert.Empty(trvGICS.Nodes)
            Using dlg As New Dialogs()
                Find(Of Button)(frm, "btnRefresh").PerformClick()
                Assert.Equal({"Success"}, dlg.Seen)
            End Using
            Assert.Equal(10, trvGICS.Nodes.Count)
            Dim ndFinancials As TreeNode = trvGICS.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text.StartsWith("40 "))
            Assert.Equal(2, ndFinancials.Nodes.Count)
            Assert.Equal("40101010", CType(ndFinancials.Nodes(0).Nodes(0).Nodes(0).Tag, GICSUnit).Number)
        End Using
    End Sub

    <Fact>
    Public Sub IncomeTaxScheduleIsAddedWithItsBracket()
        Using frm As New FrmIncomeTax
            frm.Show()
            Dim trvTaxes As TreeView = Find(Of TreeView)(frm, "trvTaxes")
            ' The wizard's schedule from the shipped file, with its five brackets.
            Assert.Equal("Income Tax", trvTaxes.Nodes(0).Text)
            Assert.Equal(5, trvTaxes.Nodes(0).Nodes.Count)
            ClickLink(frm, "LnkNewSchedule")
            Find(Of TextBox)(frm, "TxtScheduleName").Text = "Medicare Levy"
            Find(Of Button)(frm, "BtnAddSchedule").PerformClick()
            Find(Of Button)(frm, "btnAddNew").PerformClick()
            Find(Of DecimalTextBox)(frm, "DclRate").Text = "2"
            Find(Of DateControl)(frm, "DctFrom").DateValue = #7/1/2023#
            Find(Of DateControl)(frm, "DctTo").DateValue = #6/30/2024#
            Find(Of CheckBox)(frm, "ChkNoUpperLimit").Checked = True
            Using dlg As New Dialogs()
                Find(Of Button)(frm, "btnAdd").PerformClick()
                Assert.Equal({"No Short Name Entered."}, dlg.Seen)
            End Using
            Find(Of TextBox)(frm, "TxtShortName").Text = "Levy"
            Find(Of Button)(frm, "btnAdd").PerformClick()
            Assert.Equal({"Income Tax", "Medicare Levy"}, trvTaxes.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))

            ' From the levy (no upper limit) to a bracket with one: its upper limit is shown.
            trvTaxes.SelectedNode = trvTaxes.Nodes(1).Nodes(0)
            Dim nodBracket As TreeNode = trvTaxes.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) CType(n.Tag, IncomeTax).MaximumIncomeLevel > 0D)
            Dim objTop As IncomeTax = CType(nodBracket.Tag, IncomeTax)
            Dim decMaximum As Decimal = objTop.MaximumIncomeLevel
            trvTaxes.SelectedNode = nodBracket
            Assert.Equal(decMaximum, Find(Of CurrencyBox)(frm, "CurUpperLimit").DecimalValue)
            ' Yes to saving on Exit with the short name cleared: the check fails and the screen stays.
            Find(Of TextBox)(frm, "TxtShortName").Text = ""
            Using dlg As New Dialogs(DialogResult.Yes)
                Find(Of Button)(frm, "btnExit").PerformClick()
                Assert.Equal({"Save?", "No Short Name Entered."}, dlg.Seen)
            End Using
            Assert.True(frm.Visible)
            Find(Of TextBox)(frm, "TxtShortName").Text = "Top rate"
            Find(Of Button)(frm, "btnSave").PerformClick()
            Assert.Equal("Top rate", objTop.Description)
            Assert.Equal(decMaximum, objTop.MaximumIncomeLevel)
        End Using

        Dim objLevy As IncomeTaxSchedule = objEntity.IncomeTaxScheduleCollection.Items.Cast(Of IncomeTaxSchedule).Single(Function(s) s.Name = "Medicare Levy")
        Dim objBracket As IncomeTax = Assert.Single(objLevy.IncomeTaxes.Cast(Of IncomeTax))
        Assert.Equal("Levy", objBracket.Description)
        Assert.Equal(2D, objBracket.MarginalRate)
        Assert.True(objBracket.UpperLimit)
        Assert.Equal(objEntity.AccountReferences("ITXEXP").ToString, objBracket.PaidAccountNumber)
    End Sub

    <Fact>
    Public Sub ConsumptionTaxIsAddedWithItsOwnLedgerAccounts()
        Using frm As New FrmConsumptionTax
            frm.Show()
            Find(Of Button)(frm, "btnAddNew").PerformClick()
            Find(Of TextBox)(frm, "txtTaxCode").Text = "gst"
            Find(Of TextBox)(frm, "txtTaxDescription").Text = "Value Added Tax"
            Find(Of TextBox)(frm, "txtRate").Text = "20 %"
            Find(Of TextBox)(frm, "txtInputCredit").Text = "100"
            ' GST with no sub code is there already.
            Using dlg As New Dialogs()
                Find(Of Button)(frm, "btnAdd").PerformClick()
                Assert.Equal({"Duplicate."}, dlg.Seen)
            End Using
            Find(Of TextBox)(frm, "txtTaxCode").Text = "vat"
            Find(Of Button)(frm, "btnAdd").PerformClick()
            Assert.Equal({"GST", "VAT"}, Find(Of TreeView)(frm, "trvTaxes").Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
            Dim trvTaxes As TreeView = Find(Of TreeView)(frm, "trvTaxes")
            ' An edit to another tax's code is refused, and Exit then keeps the form open.
            trvTaxes.SelectedNode = trvTaxes.Nodes(1).Nodes(0)
            Find(Of TextBox)(frm, "txtTaxCode").Text = "GST"
            Using dlg As New Dialogs(DialogResult.Yes)
                Find(Of Button)(frm, "btnExit").PerformClick()
                Assert.Equal({"Save?", "Duplicate."}, dlg.Seen)
            End Using
            Assert.True(frm.Visible)
            ' A tax with an empty account number does not take the one shown for the tax before it.
            Find(Of TextBox)(frm, "txtTaxCode").Text = "VAT"
            objEntity.ConsumptionTaxCollection.Items.Cast(Of ConsumptionTax).Single(Function(t) t.Code = "VAT").ExpenseAccountNumber = ""
            trvTaxes.SelectedNode = trvTaxes.Nodes(0).Nodes(0)
            trvTaxes.SelectedNode = trvTaxes.Nodes(1).Nodes(0)
            Find(Of Button)(frm, "btnSave").PerformClick()
        End Using

        Dim objVat As ConsumptionTax = objEntity.ConsumptionTaxCollection.Items.Cast(Of ConsumptionTax).Single(Function(t) t.Code = "VAT")
        Assert.Equal("", objVat.ExpenseAccountNumber)
        Assert.Equal(20D, objVat.Percentage)
        Assert.Equal(100D, objVat.InputCreditPercent)
        Assert.StartsWith("VAT", objEntity.AccountCollection.GetAccount(objVat.PaidAccountNumber).Name)
        Assert.StartsWith("VAT", objEntity.AccountCollection.GetAccount(objVat.CollectedAccountNumber).Name)
        Assert.NotEqual(objVat.PaidAccountNumber, objVat.CollectedAccountNumber)
    End Sub

    <Fact>
    Public Sub PaymentAndReceiptTypesAreAddedAndATypeInUseIsKept()
        Import(History, "AUD")
        Using frm As New FrmPaymentAndReceiptTypes
            frm.Show()
            Find(Of TextBox)(frm, "txtNewPaymentType").Text = "Rent"
            Find(Of Button)(frm, "cmdAddNewPayment").PerformClick()
            Find(Of TextBox)(frm, "txtNewPaymentType").Text = " cheque "
            Using dlg As New Dialogs()
                Find(Of Button)(frm, "cmdAddNewPayment").PerformClick()
                Assert.Equal({"Duplicate"}, dlg.Seen)
            End Using
            Find(Of TextBox)(frm, "txtNewReceiptType").Text = "Royalties"
            Find(Of Button)(frm, "cmdAddNewReceiptType").PerformClick()
            ' The imported dividends are receipts of the type Dividend.
            Find(Of ListBox)(frm, "lstReceiptTypes").SelectedItem = "Dividend"
            Using dlg As New Dialogs()
                Find(Of Button)(frm, "cmdRemoveReceiptType").PerformClick()
                Assert.Equal({"This receipt type is in use"}, dlg.Seen)
            End Using
            Find(Of ListBox)(frm, "lstReceiptTypes").SelectedItem = "Interest"
            Using dlg As New Dialogs(DialogResult.Yes)
                Find(Of Button)(frm, "cmdRemoveReceiptType").PerformClick()
            End Using
            Using dlg As New Dialogs()
                Find(Of Button)(frm, "btnSave").PerformClick()
                Assert.Equal({"Saved"}, dlg.Seen)
            End Using
        End Using

        Dim objSaved As Entity = Saved()
        Assert.Equal({"Cheque", "Direct Debit", "BPAY", "Credit Card", "Cash", "Rent"}, objSaved.PaymentTypes.Cast(Of String))
        Assert.Equal({"Dividend", "Distribution", "Direct Credit", "Cheque", "Cash", "Royalties"}, objSaved.ReceiptTypes.Cast(Of String))
    End Sub

    <Fact>
    Public Sub CapitalGainRuleIsAddedAndThenChangedFromTheTree()
        Using frm As New FrmCapitalGainsRulesAndCalculationsEditor
            frm.Show()
            Assert.Equal({"Capital Gains Calculation Rules", "Save", "Add New", "Ownership Length (days)"},
                         {frm.Text, Find(Of Button)(frm, "btnSave").Text, Find(Of Button)(frm, "btnAddNew").Text, Find(Of GroupBox)(frm, "GroupBox8").Text})
            Dim trvItems As TreeView = Find(Of TreeView)(frm, "trvItems")
            Dim intRules As Integer = objEntity.CapitalGainRuleCollection.Items.Count
            Find(Of Button)(frm, "btnAddNew").PerformClick()
            Find(Of ComboBox)(frm, "_CombxAppliesTo").SelectedItem = objEntity.AssetClassCollection.GetByTypeNumber("501")
            Find(Of DecimalTextBox)(frm, "_DecCDiscountPercentage").Text = "50"
            Find(Of DateControl)(frm, "_DCPurchaseStart").DateValue = #9/21/1999#
            ' A rule needs a name.
            Using dlg As New Dialogs()
                Find(Of Button)(frm, "btnAdd").PerformClick()
                Assert.Equal({"Name not supplied"}, dlg.Seen)
            End Using
            Find(Of TextBox)(frm, "_TBxNameOfMethod").Text = "Long held shares"
            Find(Of Button)(frm, "btnAdd").PerformClick()

            Dim objRule As CapitalGainRule = objEntity.CapitalGainRuleCollection.Items.Cast(Of CapitalGainRule).Single(Function(r) r.NameOfMethod = "Long held shares")
            Assert.Equal(intRules + 1, objEntity.CapitalGainRuleCollection.Items.Count)
            Assert.Equal("501 - Australian Shares", objRule.AssetClasses)
            Assert.Equal(50D, objRule.DiscountPercentage)
            Assert.Equal("All", objRule.EntityTypeAllowed)
            Assert.Equal(#9/21/1999#, objRule.PurchaseOfAsset_StartDateTime)
            Assert.Equal(New Date(9999, 12, 31), objRule.PurchaseOfAsset_EndDateTime)

            trvItems.SelectedNode = trvItems.Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(n) n.Tag Is objRule)
            Assert.Equal("Long held shares", Find(Of TextBox)(frm, "_TBxNameOfMethod").Text)
            Find(Of DecimalTextBox)(frm, "_DecCDiscountPercentage").Text = "33.33"
            Find(Of Button)(frm, "btnSave").PerformClick()
            ' A rule whose name is blanked is not saved, and Exit then keeps the form open.
            trvItems.SelectedNode = trvItems.Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(n) n.Tag Is objRule)
            Find(Of TextBox)(frm, "_TBxNameOfMethod").Text = ""
            Using dlg As New Dialogs(DialogResult.Yes)
                Find(Of Button)(frm, "btnExit").PerformClick()
                Assert.Equal({"Save?", "Name not supplied"}, dlg.Seen)
            End Using
            Assert.True(frm.Visible)
        End Using

        Assert.Equal(33.33D, Saved().CapitalGainRuleCollection.Items.Cast(Of CapitalGainRule).Single(Function(r) r.NameOfMethod = "Long held shares").DiscountPercentage)
    End Sub

#End Region

#Region "S10-S13 Backup, restore, help and about"

    ''' <summary>Works the folder screen that is open: the folder chosen with Browse, then OK.</summary>
    Private Shared Sub ConfirmFolder(ByVal argFolder As String)
        Dim frmConfirmer As FrmFolderConfirmer = Application.OpenForms.OfType(Of FrmFolderConfirmer).Single(Function(f) f.Visible)
        frmConfirmer.FolderLocation = argFolder
        Find(Of Button)(frmConfirmer, "_BttnOk").PerformClick()
    End Sub

    <Fact>
    Public Sub BackupZipsTheEntityWithTheChosenAttachmentsAndRestoreOpensItFromAnotherFolder()
        File.WriteAllText(Path.Combine(objEntity.AttachmentsFolder, "contract.txt"), "signed")
        File.WriteAllText(Path.Combine(objEntity.AttachmentsFolder, "draft.txt"), "not kept")
        Using frm As New FrmBackup
            frm.Show()
            Dim lstFiles As List(Of CheckBox) = Find(Of Panel)(frm, "PnlFiles").Controls.OfType(Of CheckBox).ToList
            Assert.Equal({"contract.txt", "draft.txt", "Other Jobs.minv (Current Entity File)"}, lstFiles.Select(Function(c) c.Text).OrderBy(Function(t) t))
            Dim chkDraft As CheckBox = lstFiles.Single(Function(c) c.Text = "draft.txt")
            ' The file goes while the screen is open; unticking it still takes its size off.
            File.Delete(Path.Combine(objEntity.AttachmentsFolder, "draft.txt"))
            chkDraft.Checked = False
            frm.CheckClicked(chkDraft, EventArgs.Empty)
            Assert.Equal("2", Txt(frm, "_LblFileCount"))
            Using dlg As New Dialogs()
                Find(Of Button)(frm, "BttnOk").PerformClick()
                Assert.Equal({"Manage Invest"}, dlg.Seen)
            End Using
        End Using
        Dim strZip As String = Assert.Single(Directory.GetFiles(objEntity.BackupFolder, "Other Jobs-*.zip"))

        ' Restore from the entity screen: the zip, a folder to unpack it in, then the folder to
        ' restore to.
        Dim objRegistry As EntityRegistry = GlobalValues.EntityRegistry
        Dim strRegistryFile As String = GlobalValues.EntityRegistryFileName
        Try
            GlobalValues.EntityRegistry = New EntityRegistry
            GlobalValues.EntityRegistryFileName = Path.Combine(NewFolder(), "entities.data")
            Dim strTarget As String = NewFolder()
            Dim strRestored As String = Path.Combine(strTarget, "Other Jobs")
            ' The entity is listed already, in another folder: its entry takes the restored path.
            GlobalValues.EntityRegistry.Add(New EntityDefinition("Other Jobs", Path.Combine(NewFolder(), "Other Jobs.minv")))
            ' A damaged zip is reported once unpacking fails, and the restore goes no further.
            Dim strDamaged As String = Path.Combine(NewFolder(), "Damaged.zip")
            File.WriteAllText(strDamaged, "not a zip")
            Dim objFailed As New RestoreBackup With {.ZipToRestoreFrom = strDamaged}
            objFailed.ConfirmTempFolder()
            Using dlg As New Dialogs()
                ConfirmFolder(NewFolder())
                Assert.Equal({"Restoration Error"}, dlg.Seen)
            End Using
            Assert.DoesNotContain(Application.OpenForms.OfType(Of FrmFolderConfirmer), Function(f) f.Visible)
            Dim objRestore As New RestoreBackup
            objRestore.FrmSelectEntityRef = New FrmSelectEntity
            objRestore.ZipToRestoreFrom = strZip
            objRestore.ConfirmTempFolder()
            ConfirmFolder(NewFolder())
            Using dlg As New Dialogs(DialogResult.Yes)
                ConfirmFolder(strTarget)
                Assert.Equal({"Confirm Location"}, dlg.Seen)
            End Using

            Assert.Equal("signed", File.ReadAllText(Path.Combine(strRestored, "Attachments", "contract.txt")))
            Assert.False(File.Exists(Path.Combine(strRestored, "Attachments", "draft.txt")))
            Assert.NotSame(objEntity, GlobalValues.CurrentEntity)
            Assert.Equal("Other Jobs", GlobalValues.CurrentEntity.Name)
            Assert.Single(GlobalValues.CurrentEntity.TransactionCollection.Items)
            Assert.Equal(Path.Combine(strRestored, "Other Jobs.minv"), CType(Assert.Single(Controller.LoadEntityRegistry.Items), EntityDefinition).FullPath)
        Finally
            GlobalValues.EntityRegistry = objRegistry
            GlobalValues.EntityRegistryFileName = strRegistryFile
        End Try
    End Sub

    <Fact>
    Public Sub HelpContentsSaysWhenTheHelpFileIsMissingAndAboutShowsTheProgram()
        Using frmMain As New FrmMain
            Dim mnuMain As New ManageInvestMenu(frmMain)
            ' The test runner's folder holds no MInvestHelp.chm.
            Using dlg As New Dialogs()
                mnuMain.MenuClicked(MenuItemOf(mnuMain, "itmContents"), EventArgs.Empty)
                Assert.Equal({"Help Not Available"}, dlg.Seen)
            End Using
            Dim strVersion As String = Nothing
            Using dlg As New Dialogs(New Action(Of Form)(Sub(frmAbout)
                                                             strVersion = Find(Of Label)(frmAbout, "lblVersion").Text
                                                             frmAbout.DialogResult = DialogResult.OK
                                                         End Sub))
                mnuMain.MenuClicked(MenuItemOf(mnuMain, "itmAbout"), EventArgs.Empty)
                Assert.Equal({"About Manage Invest"}, dlg.Seen)
            End Using
            Assert.Equal("Version 2.0.0.75", strVersion)
        End Using
    End Sub

    Private Shared Function MenuItemOf(ByVal argMenu As ManageInvestMenu, ByVal argName As String) As MenuItem
        Return CType(GetType(ManageInvestMenu).GetField("_" & argName, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(argMenu), MenuItem)
    End Function

#End Region

#Region "O1-O4 Calendar, minutes, attachments, error report"

    <Fact>
    Public Sub CalendarEventIsAddedAndSynchronisedBothWaysWithTheCalendarProgram()
        ' The calendar program's store is kept in the user's data folder: a folder of this test's own.
        Dim strDataHome As String = Environment.GetEnvironmentVariable("XDG_DATA_HOME")
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", NewFolder())
        Try
            ' An appointment already in the calendar program.
            Dim objMeeting As OutlookInterop.AppointmentItem = CType(New OutlookInterop.Application().CreateItem(OutlookInterop.OlItemType.olAppointmentItem), OutlookInterop.AppointmentItem)
            objMeeting.Start = #2/14/2024 10:00:00 AM#
            objMeeting.Duration = 60
            objMeeting.Body = "BHP annual meeting"
            objMeeting.Save()
            Using frm As New FrmCalendar
                frm.Show()
                Find(Of Button)(frm, "btnAddNew").PerformClick()
                Find(Of DateControl)(frm, "DateControlTxtBx").DateValue = #2/15/2024#
                Using dlg As New Dialogs()
                    Find(Of Button)(frm, "btnAdd").PerformClick()
                    Assert.Equal({"Blank Event"}, dlg.Seen)
                End Using
                Find(Of TextBox)(Find(Of Panel)(frm, "PnlEventDescs").Controls(8), "TxtBox").Text = "Review portfolio"
                Find(Of Button)(frm, "btnAdd").PerformClick()
                ' The Synchronize button's own handler: the first commit's designer keeps the button hidden.
                Invoke(frm, "Button1_Click", Nothing, EventArgs.Empty)
            End Using

            Dim lstAppointments As List(Of OutlookInterop.AppointmentItem) = New OutlookInterop.Application().GetNamespace("MAPI").GetDefaultFolder(OutlookInterop.OlDefaultFolders.olFolderCalendar).Items.Cast(Of OutlookInterop.AppointmentItem).ToList
            Dim objExported As OutlookInterop.AppointmentItem = lstAppointments.Single(Function(a) a.Body = "Review portfolio")
            Assert.Equal(#2/15/2024 8:00:00 AM#, objExported.Start)
            Assert.Equal(2, lstAppointments.Count)
            Dim lstEvents As List(Of CalendarEvent) = objEntity.CalendarEvents.GetAllEvents(True).Cast(Of CalendarEvent).ToList
            Assert.Equal("Review portfolio", lstEvents.Single(Function(c) c.DateTimeOfEvent.Date = #2/15/2024#).Text(8).Trim)
            Assert.Equal("BHP annual meeting", lstEvents.Single(Function(c) c.DateTimeOfEvent.Date = #2/14/2024#).Text(10))
            ' Syncing again does not export a note in the last hour a second time.
            lstEvents.Single(Function(c) c.DateTimeOfEvent.Date = #2/15/2024#).Text(23) = "Close of day"
            Using frm As New FrmCalendar
                frm.Show()
                Invoke(frm, "Button1_Click", Nothing, EventArgs.Empty)
                Invoke(frm, "Button1_Click", Nothing, EventArgs.Empty)
            End Using
            Assert.Equal(3, New OutlookInterop.Application().GetNamespace("MAPI").GetDefaultFolder(OutlookInterop.OlDefaultFolders.olFolderCalendar).Items.Count)
            ' A second entry for that day keeps the hours it leaves empty.
            Dim strHour8 As String = lstEvents.Single(Function(c) c.DateTimeOfEvent.Date = #2/15/2024#).Text(8)
            Using frm As New FrmCalendar
                frm.Show()
                Find(Of Button)(frm, "btnAddNew").PerformClick()
                Find(Of DateControl)(frm, "DateControlTxtBx").DateValue = #2/15/2024#
                Find(Of TextBox)(Find(Of Panel)(frm, "PnlEventDescs").Controls(9), "TxtBox").Text = "Call broker"
                Find(Of Button)(frm, "btnAdd").PerformClick()
            End Using
            Dim objDay As CalendarEvent = objEntity.CalendarEvents.GetAllEvents(True).Cast(Of CalendarEvent).Single(Function(c) c.DateTimeOfEvent.Date = #2/15/2024#)
            Assert.Equal(strHour8, objDay.Text(8))
            Assert.Equal("Call broker", objDay.Text(9))
        Finally
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", strDataHome)
        End Try
    End Sub

    <Fact>
    Public Sub MinutesOfAMeetingAreRecordedWithTheirAttendeesAndChanged()
        Using frm As New FrmMinutes
            frm.Show()
            Find(Of Button)(frm, "btnAddNew").PerformClick()
            Find(Of TextBox)(frm, "txtTopic").Text = "Annual review"
            Find(Of DateControl)(frm, "dctMeetingdate").DateValue = #3/1/2024#
            For Each strName As String In {"Jane Smith", "Bob Jones", "Jane Smith"}
                Find(Of TextBox)(frm, "txtAttendee").Text = strName
                Using dlg As New Dialogs()
                    ClickLink(frm, "lnkAdd")
                    If dlg.Seen.Count > 0 Then Assert.Equal({"Duplicate"}, dlg.Seen)
                End Using
            Next
            ' Use Selected with no card chosen leaves the card picker open.
            Invoke(frm, "LnkLblBrowseCards_LinkClicked", Nothing, Nothing)
            Dim frmPicker As FrmBusinessCardPicker = Application.OpenForms.OfType(Of FrmBusinessCardPicker).Single
            Using dlg As New Dialogs()
                Find(Of Button)(frmPicker, "btnUseSelected").PerformClick()
                Assert.Equal({"None Selected."}, dlg.Seen)
            End Using
            Assert.False(frmPicker.IsDisposed)
            frmPicker.Close()
            Find(Of Button)(frm, "btnAdd").PerformClick()
            Dim objMinute As Minute = Assert.Single(objEntity.Minutes.Items.Cast(Of Minute))
            Assert.Equal("Annual review", objMinute.Topic)
            Assert.Equal(#3/1/2024#, objMinute.MDate)
            Assert.Equal({"Bob Jones", "Jane Smith"}, objMinute.Persons.Cast(Of String))

            Dim trvItems As TreeView = Find(Of TreeView)(frm, "trvItems")
            trvItems.ExpandAll()
            trvItems.SelectedNode = Flatten(trvItems.Nodes).Single(Function(n) n.Tag Is objMinute)
            Find(Of TextBox)(frm, "txtTopic").Text = "Annual review and strategy"
            Find(Of Button)(frm, "btnSave").PerformClick()

            ' Leaving a record whose topic was blanked: Yes fails its check, and the edit stays.
            trvItems.SelectedNode = Flatten(trvItems.Nodes).Single(Function(n) n.Tag Is objMinute)
            Find(Of TextBox)(frm, "txtTopic").Text = ""
            Using dlg As New Dialogs(DialogResult.Yes, DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                trvItems.SelectedNode = trvItems.Nodes(0)
                Assert.Equal({"Save?", "No topic entered"}, dlg.Seen)
            End Using
            Assert.Same(objMinute, trvItems.SelectedNode.Tag)
            Assert.Equal("", Find(Of TextBox)(frm, "txtTopic").Text)
        End Using

        Assert.Equal("Annual review and strategy", Assert.Single(Saved().Minutes.Items.Cast(Of Minute)).Topic)
    End Sub

    Private Shared Function Flatten(ByVal argNodes As TreeNodeCollection) As List(Of TreeNode)
        Dim lstNodes As New List(Of TreeNode)
        For Each ndNode As TreeNode In argNodes
            lstNodes.Add(ndNode)
            lstNodes.AddRange(Flatten(ndNode.Nodes))
        Next
        Return lstNodes
    End Function

    ''' <summary>Browse on an attachments panel: the file's path typed into the file dialog, then Open.</summary>
    Private Shared Sub Attach(ByVal argPanel As AttachmentsControl, ByVal argFile As String, ByVal ParamArray argAnswers() As Object)
        Dim lstAnswers As New List(Of Object) From {CType(Sub(f As Form)
                                                               f.Controls.OfType(Of ComboBox).Single(Function(c) c.GetType Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = argFile
                                                               f.Controls.OfType(Of Button).Single(Function(b) b.Text = "Open").PerformClick()
                                                           End Sub, Action(Of Form))}
        lstAnswers.AddRange(argAnswers)
        Using dlg As New Dialogs(lstAnswers.ToArray)
            ClickLink(argPanel, "lnkBrowse")
        End Using
    End Sub

    <Fact>
    Public Sub AttachmentsAreCopiedIntoTheAttachmentsFolderUnderAFreeName()
        Dim strDocuments As String = NewFolder()
        Dim strAgenda As String = Path.Combine(strDocuments, "agenda.txt")
        File.WriteAllText(strAgenda, "first agenda")
        Dim strOtherAgenda As String = Path.Combine(NewFolder(), "agenda.txt")
        File.WriteAllText(strOtherAgenda, "second agenda")
        Using frm As New FrmMinutes
            frm.Show()
            Find(Of Button)(frm, "btnAddNew").PerformClick()
            Find(Of DateControl)(frm, "dctMeetingdate").DateValue = #3/1/2024#
            Dim attDocuments As AttachmentsControl = Find(Of AttachmentsControl)(frm, "attMeetingDocuments")
            Attach(attDocuments, strAgenda)
            ' A second file of the same name: not replaced, but given another name.
            Attach(attDocuments, strOtherAgenda, DialogResult.No, CType(Sub(f As Form)
                                                                              Find(Of TextBox)(f, "txtFileName").Text = "agenda 2.txt"
                                                                              f.DialogResult = DialogResult.OK
                                                                          End Sub, Action(Of Form)))
            Find(Of Button)(frm, "btnAdd").PerformClick()
        End Using

        Dim objMinute As Minute = Assert.Single(objEntity.Minutes.Items.Cast(Of Minute))
        Assert.Equal(2, objMinute.Attachments.Count)
        Assert.Equal("first agenda", File.ReadAllText(objMinute.Attachments(0).ToString))
        Assert.Equal("second agenda", File.ReadAllText(objMinute.Attachments(1).ToString))
        Assert.Equal({"agenda 2.txt", "agenda.txt"}, Directory.GetFiles(objEntity.AttachmentsFolder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))
    End Sub

    <Fact>
    Public Sub ErrorScreenSendsTheReportToTheErrorLogAndThenSaysWhatToDo()
        Dim strMarker As String = Guid.NewGuid.ToString("N")
        ' The screen an unhandled error opens (My.MyApplication.DisplayError), on this thread.
        Dim frmSend As New FrmSendErrorInfo("<ErrorReport><Message>" & strMarker & "</Message></ErrorReport>")
        frmSend.Show()
        Assert.Equal({"Send Error Report", "Send", "Exit", "Show Report"},
                     {frmSend.Text, Find(Of Button)(frmSend, "btnSend").Text, Find(Of Button)(frmSend, "btnExitWithoutSend").Text, Find(Of LinkLabel)(frmSend, "LnkLblShowReport").Text})
        Using dlg As New Dialogs()
            Find(Of Button)(frmSend, "btnSend").PerformClick()
            Assert.Equal({"Error"}, dlg.Seen)
        End Using

        Assert.False(frmSend.Visible)
        Assert.Contains(strMarker, File.ReadAllText(Path.Combine(Path.GetTempPath(), "webservices-8765-errorlog.txt")))

        ' The error log service cannot be reached: the send fails on its thread and the screen still ends as above.
        Dim objSettings As Object = GetType(FrmMain).Assembly.GetType("My.MySettings").GetProperty("Default").GetValue(Nothing)
        Dim strService As String = objSettings("ManageInvest_ErrorLogService_MIErrorLogService")
        objSettings("ManageInvest_ErrorLogService_MIErrorLogService") = "http://127.0.0.1:9/webservices/MIErrorLogService.asmx"
        Try
            Dim frmUnsent As New FrmSendErrorInfo("<ErrorReport><Message>" & strMarker & "-unsent</Message></ErrorReport>")
            frmUnsent.Show()
            Using dlg As New Dialogs()
                Find(Of Button)(frmUnsent, "btnSend").PerformClick()
                Assert.Equal({"Error"}, dlg.Seen)
            End Using
            Assert.DoesNotContain(strMarker & "-unsent", File.ReadAllText(Path.Combine(Path.GetTempPath(), "webservices-8765-errorlog.txt")))
        Finally
            objSettings("ManageInvest_ErrorLogService_MIErrorLogService") = strService
        End Try
    End Sub

#End Region

End Class
