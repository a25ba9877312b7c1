Imports System.Globalization
Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' The screens, controls and helpers that were missing from the program: the password check, the
''' business-card and depreciation-schedule screens, the validating text box inside every date
''' field, the licence values' encryption, the option pay-off chart values, the Report Tool's saved
''' defaults and the folder and date helpers.
''' </summary>
Public Class FormsTests

    Private ReadOnly objEntity As Entity

    Public Sub New()
        objEntity = New Entity
        objEntity.Name = "Forms Test"
        objEntity.CultureInfo = New CultureInfo("en-AU")
        objEntity.DateFormed = #1/1/2020#
        objEntity.StartOfPeriod = #7/1/2023#
        objEntity.EndOfPeriod = #6/30/2024#
        GlobalValues.CurrentEntity = objEntity
        ' Saving the entity (Save, Remove) writes here.
        GlobalValues.EntitySourceFolder = NewFolder()
        GlobalValues.EntityFileName = "FormsTest.minv"
    End Sub

    <Theory>
    <InlineData("secret", DialogResult.Yes)>
    <InlineData(" secret ", DialogResult.Yes)>
    <InlineData("Secret", DialogResult.No)>
    <InlineData("", DialogResult.No)>
    Public Sub PasswordCheckOpensTheEntityOnlyWithItsPassword(ByVal argEntered As String, ByVal argExpected As DialogResult)
        Using frm As New FrmPasswordCheck
            frm.RequiredPassword = "secret"
            frm.Show()
            Find(Of TextBox)(frm, "txtPassword").Text = argEntered
            Find(Of Button)(frm, "btnOK").PerformClick()
            Assert.Equal(argExpected, frm.DialogResult)
        End Using
    End Sub

    <Fact>
    Public Sub PasswordCheckClosedWithoutAPasswordRefuses()
        Dim frm As New FrmPasswordCheck
        frm.RequiredPassword = "secret"
        frm.Show()
        frm.Close()
        Assert.Equal(DialogResult.No, frm.DialogResult)
    End Sub

    <Fact>
    Public Sub ActivatorStoresLicenceValuesEncryptedAndReadsThemBack()
        Dim objActivator As New Activator
        Dim strCipher As String = objActivator.encryptString("31/12/2024")

        Assert.DoesNotContain("31/12/2024", Text.Encoding.UTF8.GetString(Convert.FromBase64String(strCipher)))
        Assert.Equal("31/12/2024", objActivator.DecryptString(strCipher))
    End Sub

    <Theory>
    <InlineData(ValidText.ValidationModes.Numbers, "", "2a0b2x4", "2024")>
    <InlineData(ValidText.ValidationModes.Numbers, " 0123456789", "12 3y", "12 3")>
    <InlineData(ValidText.ValidationModes.None, "ABC", "AxByC", "ABC")>
    <InlineData(ValidText.ValidationModes.None, "", "Any text, 1", "Any text, 1")>
    Public Sub ValidTextKeepsOnlyTheCharactersItsModeAllows(ByVal argMode As ValidText.ValidationModes, ByVal argValidChars As String, ByVal argTyped As String, ByVal argKept As String)
        Using vtx As New ValidText
            vtx.ValidationMode = argMode
            vtx.ValidChars = argValidChars
            vtx.Text = argTyped
            Assert.Equal(argKept, vtx.Text)
        End Using
    End Sub

    <Theory>
    <InlineData(True, "", "", False)>
    <InlineData(True, " ", "", False)>
    <InlineData(True, "x", "", True)>
    <InlineData(False, "", "[A-Z]{2}[0-9]{2}", True)>
    <InlineData(False, "AB12", "[A-Z]{2}[0-9]{2}", True)>
    <InlineData(False, "AB123", "[A-Z]{2}[0-9]{2}", False)>
    Public Sub ValidTextChecksRequiredTextAndItsPattern(ByVal argRequired As Boolean, ByVal argText As String, ByVal argPattern As String, ByVal argValid As Boolean)
        Using vtx As New ValidText
            vtx.Required = argRequired
            vtx.RegExPattern = ValidText.RegularExpressionModes.Custom
            vtx.MaskEdit = argPattern
            vtx.Text = argText
            Assert.Equal(argValid, vtx.IsValid)
        End Using
    End Sub

    <Fact>
    Public Sub DateControlReadsADateTypedWithStrayCharacters()
        Using dct As New DateControl
            Find(Of ValidText)(dct, "vtxDay").Text = "1/5"
            Find(Of ValidText)(dct, "vtxMonth").Text = "8"
            Find(Of ValidText)(dct, "vtxYear").Text = "2023"
            Assert.Equal(#8/15/2023#, dct.DateValue)
        End Using
    End Sub

    <Fact>
    Public Sub DecimalTextBoxTakesBackALetterTypedAfterTheAmount()
        Using dtx As New DecimalTextBox
            dtx.Text = "12"
            dtx.AppendText("a")
            Assert.Equal(12D, CDec(dtx.Text))
        End Using
    End Sub

    <Fact>
    Public Sub FileUtilityMeasuresAndDestroysAFolderTree()
        Dim strFolder As String = NewFolder()
        File.WriteAllText(Path.Combine(strFolder, "a.minv"), "0123456789")
        Directory.CreateDirectory(Path.Combine(strFolder, "sub"))
        File.WriteAllText(Path.Combine(strFolder, Path.Combine("sub", "b.txt")), "01234")

        Assert.Equal(15L, FileUtility.GetDirectorySize(New DirectoryInfo(strFolder)))

        FileUtility.DestroyFolder(strFolder)
        Assert.False(Directory.Exists(strFolder))
        FileUtility.DestroyFolder(strFolder)
    End Sub

    <Theory>
    <InlineData("files")>
    <InlineData("files\")>
    Public Sub AppendTerminalBackslashEndsAPathWithOneSeparator(ByVal argPath As String)
        Dim strEnded As String = FileUtility.AppendTerminalBackslash(argPath)
        Assert.True(strEnded.EndsWith("\") OrElse strEnded.EndsWith(Path.DirectorySeparatorChar.ToString))
        Assert.Equal(strEnded, FileUtility.AppendTerminalBackslash(strEnded))
        Assert.Equal(argPath.Length + If(argPath.EndsWith("\"), 0, 1), strEnded.Length)
    End Sub

    <Theory>
    <InlineData("2023-06-30", False)>
    <InlineData("2023-07-01", True)>
    <InlineData("2024-06-30T23:00:00", True)>
    <InlineData("2024-07-01", False)>
    Public Sub DepreciationDatesMustLieInTheFinancialPeriod(ByVal argDate As String, ByVal argInside As Boolean)
        Assert.Equal(argInside, DateValidation.IsWithinEntityFinancialPeriod(Date.Parse(argDate, CultureInfo.InvariantCulture)))
    End Sub

    <Theory>
    <InlineData(DerivativeAction.Take, DerivativeType.CALL, "8 10 11 12", "-1 -1 0 1", 11)>
    <InlineData(DerivativeAction.Write, DerivativeType.CALL, "8 10 11 12", "1 1 0 -1", 11)>
    <InlineData(DerivativeAction.Take, DerivativeType.PUT, "8 9 10 12", "1 0 -1 -1", 9)>
    <InlineData(DerivativeAction.Write, DerivativeType.PUT, "8 9 10 12", "-1 0 1 1", 9)>
    Public Sub ChartMakerGivesTheOptionsPayOffAtExpiry(ByVal argAction As DerivativeAction, ByVal argType As DerivativeType, ByVal argX As String, ByVal argY As String, ByVal argBreakEven As Integer)
        ' Strike 10.00, premium 1.00 per unit.
        Dim objValues As ChartValues = ChartMaker.GetChartValues(argAction, argType, 1D, 10D)

        Assert.Equal(argX, String.Join(" ", objValues.XValues.ToArray().Select(Function(x) CDec(x).ToString(CultureInfo.InvariantCulture))))
        Assert.Equal(argY, String.Join(" ", objValues.YValues.ToArray().Select(Function(y) CDec(y).ToString(CultureInfo.InvariantCulture))))
        Assert.Equal(CDec(argBreakEven), objValues.BreakEven)
        Assert.Equal(0D, objValues.GetY(objValues.BreakEven))
        Assert.True(objValues.SuggestedYMin < -1D AndAlso objValues.SuggestedYMax > 1D)
    End Sub

    <Fact>
    Public Sub DerivativeFormWorksOutItsTaxesAndDrawsAndClearsThePayOff()
        ' The entity wizard makes the allocation table that a new asset class copies.
        objEntity.AssetAllocationTable = New AssetAllocationTable
        objEntity.AssetClassCollection.Add(New AssetClass("501", "Options", False, "13000", AssetClassType.DerivativeFinancial))
        Dim objTax As New ConsumptionTax("GST", "", "Goods and Services Tax", 10D, 100D)
        objEntity.ConsumptionTaxCollection.Add(objTax)

        Using frm As New FrmAddManageFinancialDerivative
            frm.AssetClassNumber = "501"
            frm.Show()
            Find(Of Button)(frm, "btnAddNew").PerformClick()
            Find(Of ComboBox)(frm, "cmbTaxOnPremium").SelectedItem = objTax
            Find(Of CurrencyBox)(frm, "ctxTotalPremium").DecimalValue = 200D
            Find(Of ComboBox)(frm, "cmbTaxOnBrokerage").SelectedItem = objTax
            Find(Of CurrencyBox)(frm, "ctxBrokerage").DecimalValue = 50D
            Assert.Equal(20D, Find(Of CurrencyBox)(frm, "ctxTaxAmountOnPremium").DecimalValue)
            Assert.Equal(5D, Find(Of CurrencyBox)(frm, "ctxTaxAmountOnBrokerage").DecimalValue)

            Find(Of TabControl)(frm, "tbcMain").SelectedIndex = 2
            Find(Of ComboBox)(frm, "cmbChartAction").SelectedItem = "Take"
            Find(Of ComboBox)(frm, "cmbChartPutCall").SelectedItem = "CALL"
            Find(Of CurrencyBox)(frm, "ctxChartPremium").DecimalValue = 1D
            Find(Of CurrencyBox)(frm, "ctxChartStrikePrice").DecimalValue = 10D
            Find(Of TextBox)(frm, "txtChartSeriesName").Text = "Bought call"
            Find(Of Button)(frm, "btnDrawNew").PerformClick()
            Dim objChart As Object = frm.Controls.Find("chart1", True)(0)
            Assert.True(objChart.Visible)
            Assert.Equal(1.0R, objChart.Data.Y(0, 3))

            Find(Of Button)(frm, "btnClearGraph").PerformClick()
            Assert.False(objChart.Visible)
            Assert.Equal(0, objChart.Series.Count)
        End Using
    End Sub

    <Fact>
    Public Sub DerivativeFormAddsTheContractAndPostsItsPurchase()
        objEntity.AssetAllocationTable = New AssetAllocationTable
        objEntity.AccountCollection.Add(New Account("11010", "", "Cash at Bank", AccountType.Asset, True))
        objEntity.AccountCollection.Add(New Account("13000", "", "Options", AccountType.Asset, True))
        objEntity.BankAccountCollection.Add(New BankAccount("Test Bank", "123", "Main", "", "", "", ""))
        objEntity.AssetClassCollection.Add(New AssetClass("501", "Options", False, "13000", AssetClassType.DerivativeFinancial))

        Using frm As New FrmAddManageFinancialDerivative
            frm.AssetClassNumber = "501"
            frm.Show()
            Find(Of Button)(frm, "btnAddNew").PerformClick()
            Find(Of ComboBox)(frm, "cmbUnderlyingAssetClass").SelectedIndex = 1
            Find(Of TextBox)(frm, "txtUnderlyingCodeOrShortname").Text = "XYZ"
            Find(Of ComboBox)(frm, "cmbAction").SelectedItem = "Take"
            Find(Of ComboBox)(frm, "cmbPutCall").SelectedItem = "CALL"
            Find(Of TextBox)(frm, "txtDerivativeCode").Text = "XYZC1"
            Find(Of DateControl)(frm, "dctDateTakenWritten").DateValue = #8/1/2023#
            Find(Of DateControl)(frm, "dctExpiryDate").DateValue = #12/1/2023#
            Find(Of CurrencyBox)(frm, "ctxStrikePrice").DecimalValue = 10D
            Find(Of CurrencyBox)(frm, "ctxTotalPremium").DecimalValue = 200D
            Find(Of ComboBox)(frm, "cmbTransactionToGenerate").SelectedIndex = 1
            AnswerNextDialog(DialogResult.OK)
            Find(Of Button)(frm, "btnAdd").PerformClick()
        End Using

        Dim objOption As FinancialDerivative = CType(Assert.Single(objEntity.AssetCollection.Items), FinancialDerivative)
        Assert.Equal("XYZC1", objOption.Code)
        Dim objPurchase As Transaction = CType(Assert.Single(objEntity.TransactionCollection.Items), Transaction)
        Assert.Equal(#8/1/2023#, objPurchase.DateMarked)
        Assert.Equal(200D, objPurchase.TotalAmount)
    End Sub

    <Fact>
    Public Sub StandardFormChartsPriceAndHoldingAndAddsMoreOfTheShownCode()
        objEntity.AssetAllocationTable = New AssetAllocationTable
        objEntity.AssetClassCollection.Add(New AssetClass("502", "Shares", False, "12000", AssetClassType.StandardFinancial))
        Dim objShare As New FinancialStandard("502", True)
        objShare.Code = "ABC"
        objShare.ShortName = "ABC"
        objShare.Name = "Abc Ltd"
        objShare.PurchaseDate = #7/10/2023#
        objEntity.AssetCollection.Add(objShare)
        objShare.OwnershipRecord.Add(#7/10/2023#, 100D)
        objShare.RevaluationCollection.AssetID = objShare.ID
        objShare.RevaluationCollection.AddRevaluation(New Revaluation(#7/10/2023#, objShare, 2.5D, Nothing))

        Using frm As New FrmAddManageFinancialStandard
            frm.AssetClassNumber = "502"
            frm.Show()
            Dim trvItems As TreeView = Find(Of TreeView)(frm, "trvItems")
            For Each ndGroup As TreeNode In trvItems.Nodes
                For Each ndCode As TreeNode In ndGroup.Nodes
                    For Each ndAsset As TreeNode In ndCode.Nodes
                        If ndAsset.Tag Is objShare Then trvItems.SelectedNode = ndAsset
                    Next
                Next
            Next

            Find(Of TabControl)(frm, "tbcMain").SelectedIndex = 2
            Find(Of DateControl)(frm, "dclChartStartDate").DateValue = #7/1/2023#
            Find(Of DateControl)(frm, "dclChartEndDate").DateValue = #7/31/2023#
            Find(Of Button)(frm, "btnDrawChart").PerformClick()
            Dim objChart As Object = frm.Controls.Find("chtStockPriceAndHolding", True)(0)
            Assert.True(objChart.Visible)
            Assert.Equal(2.5R, objChart.Data.Y(0, 20))
            Assert.Equal(100.0R, objChart.Data.Y(1, 20))
            Assert.Equal(0.0R, objChart.Data.Y(1, 2))

            ' The chart dates count as edits; they are not to be saved here.
            frm.FormState = Nothing
            Dim lnkAddMore As LinkLabel = Find(Of LinkLabel)(frm, "LnkAddMore")
            GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lnkAddMore, New Object() {New LinkLabelLinkClickedEventArgs(Nothing)})
            Assert.Equal(FormMode.Add, frm.Mode)
            Assert.Equal("ABC", Find(Of TextBox)(frm, "txtCode").Text)
            Assert.Equal("Abc Ltd", Find(Of TextBox)(frm, "txtName").Text)

            ' A tax amount typed in by hand is part of the capitalised cost.
            Find(Of DecimalTextBox)(frm, "dtxNumberOfUnits").Text = "100"
            Find(Of CurrencyBox)(frm, "cbxCostPerUnit").DecimalValue = 1D
            Find(Of CurrencyBox)(frm, "cbxTaxAmountOnPurchase").DecimalValue = 10D
            Assert.Equal(110D, Find(Of CurrencyBox)(frm, "cbxCapitalisedCost").DecimalValue)
        End Using
    End Sub

    <Fact>
    Public Sub ReportToolDefaultsComeBackFromTheirFile()
        Using grp As New GroupBox, dct As New DateControl
            Dim txtDestination As New TextBox With {.Name = "TxtFileDestination", .Text = "C:\Reports; 2024, final"}
            Dim chkView As New CheckBox With {.Name = "ChkViewScreen", .Checked = True}
            dct.Name = "DctDateAsAt"
            dct.DateValue = #6/30/2024#
            grp.Controls.AddRange(New Control() {txtDestination, chkView, dct, New Label With {.Name = "Label8", .Text = "As at:"}})
            Dim strFile As String = Path.Combine(NewFolder(), "defaults.set")
            File.WriteAllText(strFile, ControlNamesSettingGatherer.Gather(grp, ";", ",", False))

            txtDestination.Text = ""
            chkView.Checked = False
            dct.DateValue = Date.MinValue
            ReinstateControlSettings.Reinstate(grp, ";", ",", strFile, False)

            Assert.Equal("C:\Reports; 2024, final", txtDestination.Text)
            Assert.True(chkView.Checked)
            Assert.Equal(#6/30/2024#, dct.DateValue)
        End Using
    End Sub

    Private objUpdatedAsset As PhysicalAsset

    Private Sub ScheduleUpdated(ByRef argAsset As PhysicalAsset)
        objUpdatedAsset = argAsset
    End Sub

    <Fact>
    Public Sub DepreciationScheduleFormSavesItsItemsToTheAsset()
        Dim objAsset As New PhysicalAsset
        objAsset.ShortName = "Office"
        objAsset.DateBuilt = #7/1/2023#
        objEntity.AssetCollection.Add(objAsset)

        Using frm As New FrmAddManageDepreciationSchedule(objAsset)
            AddHandler frm.CurrentPhysicalAssetDepreciationScheduleGotUpdated, AddressOf ScheduleUpdated
            frm.Show()
            Find(Of TextBox)(frm, "txtDescription").Text = "Fit-out"
            Find(Of CurrencyBox)(frm, "cbxCost").DecimalValue = 10000D
            Find(Of DecimalTextBox)(frm, "dtxEffectiveLife").Text = "10"
            Find(Of DecimalTextBox)(frm, "dtxRate").Text = "10"
            Find(Of Button)(frm, "btnAddItem").PerformClick()
            Assert.Empty(objAsset.DepreciationSchedule.Items)

            Find(Of Button)(frm, "btnSave").PerformClick()
        End Using

        Assert.Same(objAsset, objUpdatedAsset)
        Dim objItem As DepreciationItem = CType(Assert.Single(objAsset.DepreciationSchedule.Items), DepreciationItem)
        Assert.Equal("Fit-out", objItem.Description)
        Assert.Equal(10000D, objItem.Cost)
        Assert.Equal(10000D, objItem.OpeningAdjustableValue)
        Assert.Equal(#7/1/2023#, objItem.ReadyForUseDate)
        Assert.Equal(objAsset.ID, objItem.AssetID)
    End Sub

    <Fact>
    Public Sub BusinessCardScreenAddsEditsAndRemovesACard()
        Using frm As New FrmBusinessCards
            frm.Show()
            Find(Of Button)(frm, "btnAddNew").PerformClick()
            Find(Of TextBox)(frm, "txtCardName").Text = "Jane Investor"
            Find(Of TextBox)(frm, "txtSurname").Text = "Investor"
            Find(Of CheckBox)(frm, "chkInvestor").Checked = True
            Find(Of Button)(frm, "btnAdd").PerformClick()

            Dim objCard As BusinessCard = objEntity.BusinessCardCollection.GetCardByCardName("Jane Investor")
            Assert.IsType(Of Individual)(objCard)
            Assert.True(objCard.IsInvestor)
            Assert.Equal("Investor", CType(objCard, Individual).Surname)

            Dim trvCards As TreeView = Find(Of TreeView)(frm, "trvCards")
            trvCards.SelectedNode = trvCards.Nodes(0).Nodes(0)
            Find(Of TextBox)(frm, "txtCardName").Text = "Jane Smith"
            Find(Of Button)(frm, "btnSave").PerformClick()

            Dim objEdited As BusinessCard = CType(Assert.Single(objEntity.BusinessCardCollection.Items), BusinessCard)
            Assert.Equal(objCard.ID, objEdited.ID)
            Assert.Equal("Jane Smith", objEdited.CardName)
            Assert.True(objEdited.IsInvestor)

            ' Leaving with the name blanked: Yes fails its check, and the screen stays open.
            trvCards.SelectedNode = trvCards.Nodes(0).Nodes(0)
            Find(Of TextBox)(frm, "txtCardName").Text = ""
            Using dlg As New Dialogs(DialogResult.Yes, DialogResult.OK) With {.Otherwise = DialogResult.Cancel}
                Find(Of Button)(frm, "btnExit").PerformClick()
                Assert.Equal({"Save?", "No Card Name Entered."}, dlg.Seen)
            End Using
            Assert.True(frm.Visible)

            AnswerNextDialog(DialogResult.Yes)
            Find(Of Button)(frm, "btnRemove").PerformClick()
            Assert.Empty(objEntity.BusinessCardCollection.Items)
        End Using
    End Sub

    <Fact>
    Public Sub BusinessCardNamedOnATransactionIsNotRemoved()
        Dim objCard As New Company("Broker Pty Ltd", "Broker Pty Ltd")
        objEntity.BusinessCardCollection.Add(objCard)
        Dim objTransaction As New Transaction
        objTransaction.BusinessCardID = objCard.ID
        objEntity.TransactionCollection.Add(objTransaction)

        Using frm As New FrmBusinessCards
            frm.Show()
            Dim trvCards As TreeView = Find(Of TreeView)(frm, "trvCards")
            trvCards.SelectedNode = trvCards.Nodes(1).Nodes(0)
            AnswerNextDialog(DialogResult.OK)
            Find(Of Button)(frm, "btnRemove").PerformClick()
        End Using

        Assert.Same(objCard, Assert.Single(objEntity.BusinessCardCollection.Items))
    End Sub

    <Fact>
    Public Sub BusinessCardImportAndExportKeepEachCardsOwnValues()
        Dim strFolder As String = NewFolder()
        File.WriteAllLines(Path.Combine(strFolder, "a.vcf"), {"ORG:Broker Ltd", "TEL;WORK:111", "NOTE:Old note", "ADR;WORK:;;1 Main St"})
        File.WriteAllLines(Path.Combine(strFolder, "b.vcf"), {"ORG:Bank Ltd", "ADR;WORK:;;2 High St"})
        Dim objBroker As BusinessCard = BusCardImportExport.Import(Path.Combine(strFolder, "a.vcf"), "Business")
        Dim objBank As BusinessCard = BusCardImportExport.Import(Path.Combine(strFolder, "b.vcf"), "Business")
        Assert.Equal("Bank Ltd", objBank.CardName)
        Assert.Equal("", objBank.PhoneBH & objBank.Notes)
        Assert.Equal("1 Main St", objBroker.SecondAddress.Street)

        ' A company card made on the screen has one address.
        Dim strFund As String = Path.Combine(strFolder, "c.vcf")
        BusCardImportExport.Export(strFund, New Company("Fund Ltd", "Fund Ltd") With {.Address = New Address("3 Bay Rd"), .Fax = "555", .ContactPerson = "Jan Lee"})
        Assert.Contains("ORG:Fund Ltd", File.ReadAllText(strFund))
        Dim objFund As Company = CType(BusCardImportExport.Import(strFund, "Business"), Company)
        Assert.Equal("555", objFund.Fax)
        Assert.Equal("Jan Lee", objFund.ContactPerson)

        ' A file that cannot be written is reported.
        Using dlg As New Dialogs()
            BusCardImportExport.Export(Path.Combine(strFolder, "missing", "d.vcf"), objFund)
            Assert.Equal({"Export Failed"}, dlg.Seen)
        End Using
    End Sub

End Class
