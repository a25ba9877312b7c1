Imports System.Globalization
Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' The asset jobs: each screen is opened the way its menu entry opens it, filled in as a
''' user would, and its result checked in the asset, the ledger and the entity. The entity is built
''' by the create-entity wizard's code from the shipped defaults (en-AU, Individual).
''' </summary>
Public Class AssetJobsTests
    Implements IDisposable

    Private ReadOnly objEntity As Entity
    Private ReadOnly objBank As BankAccount
    Private ReadOnly objPartner As Individual
    Private ReadOnly objGST As ConsumptionTax

    Public Sub New()
        ' The wizard: page one (entity and its card), page two (investors), page four (accounts),
        ' page five (bank account), page six (exchanges, GICS, the cash asset).
        ManageInvestRegistry.FilesPath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "files")
        objEntity = New Entity
        GlobalValues.CurrentEntity = objEntity
        objEntity.Name = "Asset Jobs"
        objEntity.DateFormed = #1/1/2020#
        objEntity.CultureInfo = New CultureInfo("en-AU")
        ' Page one also sets the thread's culture to the entity's (loading an entity does the same).
        Threading.Thread.CurrentThread.CurrentCulture = objEntity.CultureInfo
        objEntity.EntityType = "Individual"
        objEntity.BaseCurrencyCode = "AUD"
        Dim objOwnCard As New Individual
        objOwnCard.CardName = "Asset Jobs"
        objOwnCard.IsInvestor = True
        objEntity.CardID = objEntity.BusinessCardCollection.Add(objOwnCard).ID
        objPartner = New Individual
        objPartner.CardName = "Partner"
        objPartner.IsInvestor = True
        objEntity.BusinessCardCollection.Add(objPartner)
        objEntity.AssetAllocationTable = New AssetAllocationTable
        objEntity.AssetAllocationTable.Add(New AssetAllocationUnit("Australian Shares", 0))
        objEntity.AssetAllocationTable.Add(New AssetAllocationUnit("Property", 0))
        SetupUtilities.MakeDefaultAccountReferenceTable(objEntity.CultureInfo)
        SetupUtilities.MakeDefaultAssetClasses(objEntity.CultureInfo)
        SetupUtilities.MakeDefaultPaymentReceiptTypes(objEntity.CultureInfo)
        SetupUtilities.MakeDefaultTaxes(objEntity.CultureInfo)
        SetupUtilities.MakeDefaultIncomeTaxes(objEntity.CultureInfo)
        SetupUtilities.MakeDefaultAccounts(objEntity.CultureInfo)
        SetupUtilities.MakeDynamicAccounts(objEntity.CultureInfo)
        SetupUtilities.MakeCapitalGainRules(objEntity.CultureInfo)
        SetupUtilities.AssignRolloverAccounts()
        ' Two years, so that lots held for more than a year can be bought and sold within it.
        objEntity.StartOfPeriod = #7/1/2022#
        objEntity.EndOfPeriod = #6/30/2024#
        objBank = New BankAccount("Test Bank", "123", "Main", "", "0000", "", "")
        objBank.IsPrimary = True
        objEntity.BankAccountCollection.Add(objBank)
        objEntity.ExchangeCollection = New ExchangeCollection
        SetupUtilities.MakeDefaultExchanges(objEntity.CultureInfo)
        SetupUtilities.MakeDefaultGICSTable()
        objEntity.AssetCollection.Add(New Cash())
        objGST = CType(objEntity.ConsumptionTaxCollection.Items(0), ConsumptionTax)
        GlobalValues.EntitySourceFolder = NewFolder()
        GlobalValues.EntityFileName = "Asset Jobs.minv"
    End Sub

    Private Function Balance(ByVal argAccountNumber As String, ByVal argDate As Date) As Decimal
        Return objEntity.AccountCollection.GetAccount(argAccountNumber).BalanceOn(argDate)
    End Function

    ''' <summary>
    ''' Answers the modal dialogs the code under test opens, one after another, and keeps their
    ''' captions and texts. A dialog nobody expected is answered Cancel and noted.
    ''' </summary>
    Private ReadOnly lstCaptions As New List(Of String)
    Private ReadOnly qAnswers As New Queue(Of DialogResult)
    Private ReadOnly lstAnswered As New List(Of Form)
    Private WithEvents tmrAnswer As New System.Windows.Forms.Timer With {.Interval = 50, .Enabled = True}

    Private Sub AnswerDialogs(ByVal ParamArray argAnswers() As DialogResult)
        For Each enuAnswer As DialogResult In argAnswers
            qAnswers.Enqueue(enuAnswer)
        Next
    End Sub

    Private Sub tmrAnswer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrAnswer.Tick
        For Each frmOpen As Form In Application.OpenForms
            If frmOpen.Modal AndAlso Not lstAnswered.Contains(frmOpen) AndAlso frmOpen.GetType.Name = "MessageBoxForm" Then
                lstAnswered.Add(frmOpen)
                Dim objText As Reflection.FieldInfo = frmOpen.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Dim strText As String = If(objText Is Nothing, "", CStr(objText.GetValue(frmOpen)))
                If qAnswers.Count = 0 Then
                    lstCaptions.Add("UNEXPECTED " & frmOpen.Text & ": " & strText)
                    Console.WriteLine(Environment.StackTrace)
                    frmOpen.DialogResult = DialogResult.Cancel
                Else
                    lstCaptions.Add(frmOpen.Text)
                    frmOpen.DialogResult = qAnswers.Dequeue()
                End If
                Console.WriteLine("dialog: " & frmOpen.Text & ": " & strText)
                Exit For
            End If
        Next
    End Sub

    Private ReadOnly objOldCulture As CultureInfo = Threading.Thread.CurrentThread.CurrentCulture

    Public Sub Dispose() Implements IDisposable.Dispose
        tmrAnswer.Stop()
        Threading.Thread.CurrentThread.CurrentCulture = objOldCulture
        For Each frmOpen As Form In Application.OpenForms.Cast(Of Form).ToList
            frmOpen.Dispose()
        Next
        Assert.DoesNotContain(lstCaptions, Function(c) c.StartsWith("UNEXPECTED"))
    End Sub

    ''' <summary>
    ''' Runs argAction on the first open form of type T once it is shown (a dialog the code under
    ''' test opens with ShowDialog).
    ''' </summary>
    Private Sub WhenShown(Of T As Form)(ByVal argAction As Action(Of T))
        Dim tmrWait As New System.Windows.Forms.Timer
        tmrWait.Interval = 50
        AddHandler tmrWait.Tick, Sub()
                                     For Each frmOpen As Form In Application.OpenForms
                                         If TypeOf frmOpen Is T AndAlso frmOpen.Visible Then
                                             tmrWait.Stop()
                                             argAction(CType(frmOpen, T))
                                             Exit For
                                         End If
                                     Next
                                 End Sub
        tmrWait.Start()
    End Sub

    Private Shared Sub ClickLink(ByVal argLink As LinkLabel)
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(argLink, New Object() {New LinkLabelLinkClickedEventArgs(Nothing)})
    End Sub

    Private Shared Sub SelectAssetNode(ByVal argTree As TreeView, ByVal argAsset As Object)
        Dim stkNodes As New Stack(Of TreeNode)(argTree.Nodes.Cast(Of TreeNode))
        While stkNodes.Count > 0
            Dim ndNode As TreeNode = stkNodes.Pop()
            If ndNode.Tag Is argAsset Then
                argTree.SelectedNode = ndNode
                Return
            End If
            For Each ndChild As TreeNode In ndNode.Nodes
                stkNodes.Push(ndChild)
            Next
        End While
        Throw New InvalidOperationException("asset not in the tree")
    End Sub

    Private Shared Sub SelectNodeByText(ByVal argTree As TreeView, ByVal argText As String)
        Dim stkNodes As New Stack(Of TreeNode)(argTree.Nodes.Cast(Of TreeNode))
        While stkNodes.Count > 0
            Dim ndNode As TreeNode = stkNodes.Pop()
            If ndNode.Text = argText Then
                argTree.SelectedNode = ndNode
                Return
            End If
            For Each ndChild As TreeNode In ndNode.Nodes
                stkNodes.Push(ndChild)
            Next
        End While
        Throw New InvalidOperationException(argText & " not in the tree")
    End Sub

    Private Function Assets(Of T)() As List(Of T)
        Return objEntity.AssetCollection.Items.OfType(Of T).Where(Function(a) Not TypeOf a Is Cash).ToList
    End Function

    ''' <summary>Manage > Add or Manage Assets > Financial Assets > 501 - Australian Shares.</summary>
    <Fact>
    Public Sub StandardAssetPurchasesPostThroughTheBankAndShowInTheAssetsHistory()
        Using frm As New FrmAddManageFinancialStandard
            frm.AssetClassNumber = "501"
            frm.Show()
            Find(Of Button)(frm, "btnAddNew").PerformClick()
            Find(Of TextBox)(frm, "txtShortName").Text = "NAB"
            Find(Of DateControl)(frm, "dtePurchase").DateValue = #8/1/2023#
            Find(Of DecimalTextBox)(frm, "dtxNumberOfUnits").Text = "100"
            ' The code is left empty: the form refuses.
            AnswerDialogs(DialogResult.OK)
            Find(Of Button)(frm, "btnAdd").PerformClick()
            Assert.Empty(Assets(Of FinancialStandard))
            Assert.Equal("Blank Code", lstCaptions.Last)

            ' The code from the share-code picker of the chosen exchange, the GICS from its picker.
            ExchangesUtility.RefreshCodes()
            Find(Of ComboBox)(frm, "cmbExchanges").SelectedItem = objEntity.ExchangeCollection.GetBySuffix(".AX")
            WhenShown(Of FrmShareCodePicker)(Sub(frmPicker)
                                                 Dim trvCodes As TreeView = Find(Of TreeView)(frmPicker, "trvCodes")
                                                 SelectNodeByText(trvCodes, "NAB")
                                                 Find(Of Button)(frmPicker, "btnUseSelected").PerformClick()
                                             End Sub)
            ClickLink(Find(Of LinkLabel)(frm, "lnkBrowseCode"))
            Assert.Equal("NAB", Find(Of TextBox)(frm, "txtCode").Text)
            WhenShown(Of FrmGICSPicker)(Sub(frmPicker)
                                            SelectNodeByText(Find(Of TreeView)(frmPicker, "trvGICS"), "40101010 - Diversified Banks (Sub-Industry)")
                                            Find(Of Button)(frmPicker, "cmdUseSelected").PerformClick()
                                        End Sub)
            ClickLink(Find(Of LinkLabel)(frm, "lnkBrowseGICS"))
            Find(Of TextBox)(frm, "txtName").Text = "Abc Ltd"
            Find(Of CurrencyBox)(frm, "cbxCostPerUnit").DecimalValue = 2D
            Find(Of CurrencyBox)(frm, "cbxBrokerage").DecimalValue = 20D
            Find(Of ComboBox)(frm, "cmbTaxOnBrokerage").SelectedItem = objGST
            Assert.Equal(2D, Find(Of CurrencyBox)(frm, "cbxTaxPaid").DecimalValue)
            Assert.Equal(222D, Find(Of CurrencyBox)(frm, "cbxCapitalisedCost").DecimalValue)
            Find(Of ComboBox)(frm, "cmbTransactionToGenerate").SelectedItem = TransactionType.CashPayment
            Dim lstOwners As List(Of OwnershipTableLine) = Find(Of Panel)(frm, "pnlOwnershipTable").Controls.Cast(Of OwnershipTableLine).ToList
            Assert.Equal(2, lstOwners.Count)
            Find(Of DecimalTextBox)(lstOwners.Single(Function(l) l.Tag Is objPartner), "dtxInvestorPercentage").Text = "40"
            Find(Of DecimalTextBox)(lstOwners.Single(Function(l) l.Tag IsNot objPartner), "dtxInvestorPercentage").Text = "60"
            ' "Transaction Processed", then no business card for the code.
            AnswerDialogs(DialogResult.OK, DialogResult.No)
            Find(Of Button)(frm, "btnAdd").PerformClick()

            Dim objFirst As FinancialStandard = Assert.Single(Assets(Of FinancialStandard))
            Assert.Equal("40101010", objFirst.GICSCode)
            Assert.True(objFirst.Listed)
            Assert.Equal(40D, CDec(objFirst.OwnershipTable(objPartner.ID)))
            Assert.Equal(222D, Balance(objFirst.AccountNumber, #8/31/2023#))
            Assert.Equal(-222D, objBank(#8/31/2023#))
            Dim objPurchase As Transaction = Assert.Single(objEntity.TransactionCollection.Items.Cast(Of Transaction))
            Assert.Equal(TransactionType.CashPayment, objPurchase.Type)
            Assert.Equal(objFirst.ID, objPurchase.AdditionalInfoID)

            ' A second lot of the same code, through "Add More NAB", as a journal.
            SelectAssetNode(Find(Of TreeView)(frm, "trvItems"), objFirst)
            ClickLink(Find(Of LinkLabel)(frm, "LnkAddMore"))
            Assert.Equal("NAB", Find(Of TextBox)(frm, "txtCode").Text)
            Find(Of DateControl)(frm, "dtePurchase").DateValue = #9/1/2023#
            Find(Of DecimalTextBox)(frm, "dtxNumberOfUnits").Text = "50"
            Find(Of CurrencyBox)(frm, "cbxCostPerUnit").DecimalValue = 3D
            Find(Of ComboBox)(frm, "cmbTransactionToGenerate").SelectedItem = TransactionType.GeneralJournal
            AnswerDialogs(DialogResult.OK, DialogResult.No)
            Find(Of Button)(frm, "btnAdd").PerformClick()

            Assert.Equal(2, Assets(Of FinancialStandard).Count)
            Dim objSecond As FinancialStandard = Assets(Of FinancialStandard).Single(Function(a) a IsNot objFirst)
            Assert.Equal(150D, Assets(Of FinancialStandard).Sum(Function(a) a.NumberOfUnitsOwned(#9/30/2023#)))
            Assert.Equal(372D, Balance(objEntity.AssetClassCollection.GetByTypeNumber("501").GLAccountNumber, #9/30/2023#))
            Assert.Equal(-372D, objBank(#9/30/2023#))

            ' The lot's history: its purchase price and its holding.
            SelectAssetNode(Find(Of TreeView)(frm, "trvItems"), objSecond)
            Assert.Contains("3.00", Find(Of TextBox)(frm, "txtRevalHistory").Text)
            Assert.Contains("50", Find(Of Panel)(frm, "pnlOwnership").Controls(0).Text)

            ' Details edited and saved: the name alone posts nothing new.
            Find(Of TextBox)(frm, "txtName").Text = "Abc Limited"
            AnswerDialogs(DialogResult.OK)
            Find(Of Button)(frm, "btnSave").PerformClick()
            Assert.Equal("Abc Limited", CType(objEntity.AssetCollection.GetObjectById(objSecond.ID), FinancialStandard).Name)
            Assert.Equal(2, objEntity.TransactionCollection.Items.Count)

            ' Another lot clicked with an edit saved on the way: the save redraws the tree, and the clicked lot is shown.
            Dim trvItems As TreeView = Find(Of TreeView)(frm, "trvItems")
            SelectAssetNode(trvItems, objEntity.AssetCollection.GetObjectById(objSecond.ID))
            Find(Of TextBox)(frm, "txtName").Text = "Abc Group"
            AnswerDialogs(DialogResult.Yes, DialogResult.OK)
            SelectAssetNode(trvItems, objFirst)
            Assert.Same(objFirst, trvItems.SelectedNode.Tag)
            Assert.Same(trvItems, trvItems.SelectedNode.TreeView)
            Assert.Equal("Abc Ltd", Find(Of TextBox)(frm, "txtName").Text)
        End Using
    End Sub

    ''' <summary>A dividend reinvestment purchase records the dividend through FrmDividend.</summary>
    <Fact>
    Public Sub DividendReinvestmentPurchaseIsRecordedAsAReinvestedDividend()
        Using frm As New FrmAddManageFinancialStandard
            frm.AssetClassNumber = "501"
            frm.Show()
            Find(Of Button)(frm, "btnAddNew").PerformClick()
            Find(Of ComboBox)(frm, "cmbPurchaseType").SelectedItem = FinancialStandardPurchaseType.DividendReinvestment.ToString
            Find(Of TextBox)(frm, "txtCode").Text = "CBA"
            Find(Of TextBox)(frm, "txtShortName").Text = "CBA"
            Find(Of DateControl)(frm, "dtePurchase").DateValue = #10/2/2023#
            Find(Of DecimalTextBox)(frm, "dtxNumberOfUnits").Text = "60"
            Find(Of CurrencyBox)(frm, "cbxCostPerUnit").DecimalValue = 2.5D
            WhenShown(Of FrmDividend)(Sub(frmDividend)
                                          Find(Of CheckBox)(frmDividend, "chkDetailsLater").Checked = True
                                          Find(Of CurrencyBox)(frmDividend, "cbxAmountReceived").DecimalValue = 150D
                                          Find(Of AccountLine)(frmDividend, "aclDetailsLaterAccount").AccountNumber = "41020"
                                          Find(Of Button)(frmDividend, "btnProcess").PerformClick()
                                      End Sub)
            ' "enter the details", "Create Transaction?", "recorded successfully", no business card.
            AnswerDialogs(DialogResult.OK, DialogResult.Yes, DialogResult.OK, DialogResult.No)
            Find(Of Button)(frm, "btnAdd").PerformClick()
        End Using

        Dim objLot As FinancialStandard = Assert.Single(Assets(Of FinancialStandard))
        Assert.Equal(FinancialStandardPurchaseType.DividendReinvestment, objLot.PurchaseType)
        Assert.Equal(150D, Balance(objLot.AccountNumber, #10/31/2023#))
        Assert.Equal(150D, Balance("41020", #10/31/2023#))
        Dim objDividend As Dividend = Assert.Single(objEntity.DividendCollection.Items.Cast(Of Dividend))
        Assert.True(objDividend.IsReinvestment)
        Assert.Contains(objLot.ID, objDividend.AssetIDs.Cast(Of String))
        Assert.Equal(0D, objBank(#10/31/2023#))
    End Sub

    ''' <summary>A short sale (negative units) and the closing of part of it.</summary>
    <Fact>
    Public Sub ShortSaleIsOpenedAndPartlyClosedWithItsProfit()
        Using frm As New FrmAddManageFinancialStandard
            frm.AssetClassNumber = "501"
            frm.Show()
            Find(Of Button)(frm, "btnAddNew").PerformClick()
            Find(Of TextBox)(frm, "txtCode").Text = "XYZ"
            Find(Of TextBox)(frm, "txtShortName").Text = "XYZ"
            Find(Of DateControl)(frm, "dtePurchase").DateValue = #8/1/2023#
            Find(Of DecimalTextBox)(frm, "dtxNumberOfUnits").Text = "-100"
            Find(Of CurrencyBox)(frm, "cbxCostPerUnit").DecimalValue = 5D
            Assert.Equal(-500D, Find(Of CurrencyBox)(frm, "cbxCapitalisedCost").DecimalValue)
            Find(Of ComboBox)(frm, "cmbTransactionToGenerate").SelectedItem = TransactionType.CashPayment
            ' "Establish short position?", "Transaction Processed", no business card.
            AnswerDialogs(DialogResult.Yes, DialogResult.OK, DialogResult.No)
            Find(Of Button)(frm, "btnAdd").PerformClick()
            Dim objShort As FinancialStandard = Assert.Single(Assets(Of FinancialStandard))
            Assert.Equal(AssetStatus.Short, objShort.Status)
            Assert.Equal(-500D, Balance(objShort.AccountNumber, #8/31/2023#))
            Assert.Equal(500D, objBank(#8/31/2023#))

            SelectAssetNode(Find(Of TreeView)(frm, "trvItems"), objShort)
            Dim btnClose As Button = Find(Of Button)(frm, "btnCloseShortPosition")
            Assert.True(btnClose.Visible)
            WhenShown(Of FrmCloseShortPosition)(Sub(frmClose)
                                                    Find(Of DateControl)(frmClose, "dclDateOfTransaction").DateValue = #9/1/2023#
                                                    Find(Of CurrencyBox)(frmClose, "cbxCostPerUnit").DecimalValue = 4D
                                                    Find(Of AccountLine)(frmClose, "aclIncomeAccount").AccountNumber = "46000"
                                                    ' More units than are short: refused.
                                                    Find(Of DecimalTextBox)(frmClose, "dtxNumberOfUnits").Text = "150"
                                                    Find(Of Button)(frmClose, "btnProcess").PerformClick()
                                                    Find(Of DecimalTextBox)(frmClose, "dtxNumberOfUnits").Text = "40"
                                                    Assert.Equal(40D, Find(Of CurrencyBox)(frmClose, "cbxProfitOrLoss").DecimalValue)
                                                    Find(Of Button)(frmClose, "btnProcess").PerformClick()
                                                End Sub)
            ' "Too many units", then "Processed".
            AnswerDialogs(DialogResult.OK, DialogResult.OK)
            btnClose.PerformClick()
        End Using

        Assert.Contains("Too many units", lstCaptions)
        Dim objClosed As FinancialStandard = Assets(Of FinancialStandard).Single
        Assert.Equal(-60D, objClosed.NumberOfUnitsOwned(#9/30/2023#))
        Assert.Single(objClosed.ShortPositionClosingCollection)
        Assert.Equal(-300D, Balance(objClosed.AccountNumber, #9/30/2023#))
        Assert.Equal(340D, objBank(#9/30/2023#))
        Assert.Equal(40D, Balance("46000", #9/30/2023#))

        ' A closing dated before the first one moves the later holding by its own 20 units.
        Using frm As New FrmAddManageFinancialStandard
            frm.AssetClassNumber = "501"
            frm.Show()
            SelectAssetNode(Find(Of TreeView)(frm, "trvItems"), objClosed)
            WhenShown(Of FrmCloseShortPosition)(Sub(frmClose)
                                                    Find(Of DateControl)(frmClose, "dclDateOfTransaction").DateValue = #8/15/2023#
                                                    Find(Of CurrencyBox)(frmClose, "cbxCostPerUnit").DecimalValue = 4D
                                                    Find(Of AccountLine)(frmClose, "aclIncomeAccount").AccountNumber = "46000"
                                                    Find(Of DecimalTextBox)(frmClose, "dtxNumberOfUnits").Text = "20"
                                                    Find(Of Button)(frmClose, "btnProcess").PerformClick()
                                                End Sub)
            AnswerDialogs(DialogResult.OK)
            Find(Of Button)(frm, "btnCloseShortPosition").PerformClick()
        End Using
        Assert.Equal(-80D, objClosed.NumberOfUnitsOwned(#8/31/2023#))
        Assert.Equal(-40D, objClosed.NumberOfUnitsOwned(#9/30/2023#))
    End Sub

    ''' <summary>
    ''' The asset-class screen's way of defining a class in a free slot: the slot's type, name and
    ''' GL account.
    ''' </summary>
    Private Function DefineClass(ByVal argNumber As String, ByVal argName As String, ByVal argType As AssetClassType) As AssetClass
        Dim objClass As AssetClass = objEntity.AssetClassCollection.GetByTypeNumber(argNumber)
        objClass.AssetClassType = argType
        objClass.Name = argName
        objClass.Undefined = False
        objEntity.AccountCollection.GetAccount(objClass.GLAccountNumber).Activate()
        Return objClass
    End Function

    Private Sub FillDerivative(ByVal argForm As Form, ByVal argAction As String, ByVal argPutCall As String, ByVal argCode As String, ByVal argPremium As Decimal)
        Find(Of Button)(argForm, "btnAddNew").PerformClick()
        Find(Of ComboBox)(argForm, "cmbUnderlyingAssetClass").SelectedItem = objEntity.AssetClassCollection.GetByTypeNumber("501")
        Find(Of TextBox)(argForm, "txtUnderlyingCodeOrShortname").Text = "NAB"
        Find(Of ComboBox)(argForm, "cmbAction").SelectedItem = argAction
        Find(Of ComboBox)(argForm, "cmbPutCall").SelectedItem = argPutCall
        Find(Of TextBox)(argForm, "txtDerivativeCode").Text = argCode
        Find(Of DateControl)(argForm, "dctDateTakenWritten").DateValue = #8/1/2023#
        Find(Of DateControl)(argForm, "dctExpiryDate").DateValue = #12/21/2023#
        Find(Of CurrencyBox)(argForm, "ctxStrikePrice").DecimalValue = 30D
        Find(Of DecimalTextBox)(argForm, "dtxNumberOfContracts").Text = "2"
        Find(Of CurrencyBox)(argForm, "ctxTotalPremium").DecimalValue = argPremium
        Find(Of ComboBox)(argForm, "cmbTransactionToGenerate").SelectedIndex = 2
    End Sub

    ''' <summary>Manage > Add or Manage Assets > Financial Assets > a derivative class.</summary>
    <Fact>
    Public Sub OptionsTakenAndWrittenPostTheirPremiums()
        DefineClass("504", "Options", AssetClassType.DerivativeFinancial)
        Using frm As New FrmAddManageFinancialDerivative
            frm.AssetClassNumber = "504"
            frm.Show()
            ' A call taken, paid from the bank; first without its code, which the form refuses.
            FillDerivative(frm, "Take", "CALL", "", 200D)
            AnswerDialogs(DialogResult.OK)
            Find(Of Button)(frm, "btnAdd").PerformClick()
            Assert.Empty(Assets(Of FinancialDerivative))
            Assert.Equal("No derivative code entered", lstCaptions.Last)
            Find(Of TextBox)(frm, "txtDerivativeCode").Text = "NABC30"
            AnswerDialogs(DialogResult.OK)
            Find(Of Button)(frm, "btnAdd").PerformClick()

            ' The call as the tree shows it.
            SelectAssetNode(Find(Of TreeView)(frm, "trvItems"), Assets(Of FinancialDerivative).Single)
            Assert.Equal("NAB", Find(Of TextBox)(frm, "txtUnderlyingCodeOrShortname").Text)
            Assert.Equal(30D, Find(Of CurrencyBox)(frm, "ctxStrikePrice").DecimalValue)
            ' Its pay-off chart: the chart's action follows the call's.
            Dim tbpPayoff As TabPage = Find(Of TabPage)(frm, "tbpPayoff")
            CType(tbpPayoff.Parent, TabControl).SelectedTab = tbpPayoff
            Assert.Equal("Take", Find(Of ComboBox)(frm, "cmbChartAction").SelectedItem)
            Find(Of CurrencyBox)(frm, "ctxChartPremium").DecimalValue = 0.2D
            Find(Of CurrencyBox)(frm, "ctxChartStrikePrice").DecimalValue = 30D
            Find(Of TextBox)(frm, "txtChartSeriesName").Text = "Long call"
            Find(Of Button)(frm, "btnDrawNew").PerformClick()
            Assert.True(Find(Of NumericUpDown)(frm, "nudXMax").Value > 30D)

            ' A put written, the premium received into the bank less brokerage and its tax. (The
            ' form counts the chart's fields as part of the record, so Add New asks to save: No.)
            AnswerDialogs(DialogResult.No)
            FillDerivative(frm, "Write", "PUT", "NABP30", 300D)
            Find(Of CurrencyBox)(frm, "ctxBrokerage").DecimalValue = 20D
            Find(Of ComboBox)(frm, "cmbTaxOnBrokerage").SelectedItem = objGST
            Find(Of AccountLine)(frm, "aclIncome").AccountNumber = "46000"
            AnswerDialogs(DialogResult.OK)
            Find(Of Button)(frm, "btnAdd").PerformClick()
        End Using

        Assert.Equal({"Transaction posted", "Save?", "Transaction posted"}, lstCaptions.Skip(1).ToArray)
        Dim objCall As FinancialDerivative = Assets(Of FinancialDerivative).Single(Function(d) d.Code = "NABC30")
        Dim objPut As FinancialDerivative = Assets(Of FinancialDerivative).Single(Function(d) d.Code = "NABP30")
        Assert.Equal(DerivativeAction.Take, objCall.DerivativeAction)
        Assert.Equal(DerivativeType.PUT, objPut.DerivativeTypeCallOrPut)
        Assert.Equal(#12/21/2023#, objPut.ExpiryDate)
        Assert.Equal(200D, Balance(objCall.AccountNumber, #8/31/2023#))
        Assert.Equal(300D, Balance("46000", #8/31/2023#) + 20D)
        Assert.Equal(-200D + 300D - 22D, objBank(#8/31/2023#))
    End Sub

    Private Sub FillPhysical(ByVal argForm As Form, ByVal argShortName As String, ByVal argDate As Date, ByVal argPrice As Decimal, ByVal argCosts As Decimal)
        Find(Of Button)(argForm, "btnAddNew").PerformClick()
        Find(Of TextBox)(argForm, "_UclShortName").Text = argShortName
        Find(Of DateControl)(argForm, "dctAcquisitionDate").DateValue = argDate
        Find(Of CurrencyBox)(argForm, "cbxPurchasePrice").DecimalValue = argPrice
        Find(Of CurrencyBox)(argForm, "cbxCostOfAcq").DecimalValue = argCosts
        Find(Of ComboBox)(argForm, "cbxTransactionToGenerate").SelectedItem = "CashPayment"
    End Sub

    Private Function AddPhysical(ByVal argShortName As String, ByVal argPrice As Decimal) As PhysicalAsset
        Using frm As New FrmAddManagePhysicalStandard
            frm.AssetClassNumber = "001"
            frm.Show()
            FillPhysical(frm, argShortName, #8/1/2023#, argPrice, 0D)
            AnswerDialogs(DialogResult.Yes, DialogResult.OK)
            Find(Of Button)(frm, "btnAdd").PerformClick()
        End Using
        Return Assets(Of PhysicalAsset).Single(Function(a) a.ShortName = argShortName)
    End Function

    ''' <summary>Manage > Add or Manage Assets > Physical Assets > 001 - Property.</summary>
    <Fact>
    Public Sub PhysicalAssetAndItsImprovementArePurchasedOwnedAndInsured()
        Dim objInsurer As New Company("Insurer Ltd", "Insurer Ltd")
        objEntity.BusinessCardCollection.Add(objInsurer)
        Using frm As New FrmAddManagePhysicalStandard
            frm.AssetClassNumber = "001"
            frm.Show()
            FillPhysical(frm, "", #8/1/2023#, 300000D, 5000D)
            AnswerDialogs(DialogResult.OK)
            Find(Of Button)(frm, "btnAdd").PerformClick()
            Assert.Equal("Value Not Supplied Error", lstCaptions.Last)

            Find(Of TextBox)(frm, "_UclShortName").Text = "Flat"
            Dim lstOwners As List(Of AllocationPercentageLine) = Find(Of Panel)(frm, "PnlOwnsershipTable").Controls.Cast(Of AllocationPercentageLine).ToList
            Find(Of DecimalTextBox)(lstOwners(0), "vtxPercentage").Text = "50"
            Find(Of DecimalTextBox)(lstOwners(1), "vtxPercentage").Text = "50"
            Find(Of BusinessCardLine)(frm, "BusinessCardLine2").Card = objInsurer
            Find(Of CurrencyBox)(frm, "_CuBxInsuredValue").DecimalValue = 350000D
            Find(Of DateControl)(frm, "_DCPolicyRenewalDate").DateValue = #8/1/2024#
            ' "Confirm Addition", "Transaction Processed".
            AnswerDialogs(DialogResult.Yes, DialogResult.OK)
            Find(Of Button)(frm, "btnAdd").PerformClick()
            Dim objFlat As PhysicalAsset = Assets(Of PhysicalAsset).Single
            Assert.Equal(305000D, Balance(objFlat.AccountNumber, #8/31/2023#))
            Assert.Equal(-305000D, objBank(#8/31/2023#))
            Assert.Equal(50D, objFlat.GetOwnershipPercentage(objPartner.ID))
            Assert.Equal(#8/1/2024#, objFlat.ReminderRecord.ReminderDate)
            Assert.NotNull(objEntity.AccountCollection.GetAccount(objFlat.AccumulatedDepreciationAccountNumber))

            ' An improvement of the flat, its parent picked from the class's assets. Its date is
            ' typed: the install date follows it and takes no keystrokes from it.
            FillPhysical(frm, "Kitchen", Date.MinValue, 20000D, 0D)
            Dim dctAcquired As DateControl = Find(Of DateControl)(frm, "dctAcquisitionDate")
            For Each strBox As String In {"vtxDay", "vtxMonth", "vtxYear"}
                Dim vtxBox As ValidText = Find(Of ValidText)(dctAcquired, strBox)
                vtxBox.Focus()
                For Each chrTyped As Char In If(strBox = "vtxDay", "1", If(strBox = "vtxMonth", "11", "2023"))
                    Assert.True(vtxBox.Focused)
                    vtxBox.Text &= chrTyped
                Next
            Next
            Assert.Equal(#11/1/2023#, dctAcquired.DateValue)
            Assert.Equal(#11/1/2023#, Find(Of DateControl)(frm, "dctInstallAndReadyForUse").DateValue)
            Find(Of RadioButton)(frm, "_RBttnImpYes").Checked = True
            ' The picker's context menu offers the asset selected.
            Dim strMenu As String = ""
            WhenShown(Of FrmAssetPicker)(Sub(frmPicker)
                                             SelectNodeByText(Find(Of TreeView)(frmPicker, "trvCards"), "Flat")
                                             Dim ctxMenu As ContextMenu = Find(Of TreeView)(frmPicker, "trvCards").ContextMenu
                                             Try
                                                 GetType(ContextMenu).GetMethod("OnPopup", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).Invoke(ctxMenu, {EventArgs.Empty})
                                                 strMenu = ctxMenu.MenuItems(0).Text
                                             Catch ex As Reflection.TargetInvocationException
                                                 strMenu = ex.InnerException.GetType.Name
                                             End Try
                                             Find(Of Button)(frmPicker, "btnUseSelected").PerformClick()
                                         End Sub)
            ClickLink(Find(Of LinkLabel)(frm, "_LnkBrowse"))
            Assert.Equal("Select Flat", strMenu)
            AnswerDialogs(DialogResult.Yes, DialogResult.OK)
            Find(Of Button)(frm, "btnAdd").PerformClick()
            Dim objKitchen As PhysicalAsset = Assets(Of PhysicalAsset).Single(Function(a) a.ShortName = "Kitchen")
            Assert.Equal(objFlat.ID, objKitchen.ImprovementParentID)
            Assert.Same(objKitchen, objFlat.DirectImprovements.Cast(Of PhysicalAsset).Single)
            Assert.Equal(325000D, Balance(objEntity.AssetClassCollection.GetByTypeNumber("001").GLAccountNumber, #11/30/2023#))

            ' The flat as the tree shows it, with its revaluation history.
            SelectAssetNode(Find(Of TreeView)(frm, "trvItems"), objFlat)
            Assert.Contains("305,000.00", Find(Of TextBox)(frm, "txtRevalHistory").Text)
            Assert.Equal("Insurer Ltd", Find(Of BusinessCardLine)(frm, "BusinessCardLine2").Card.CardName)
        End Using

        ' The class's asset summary shows the flat and its kitchen once each.
        Dim objSummary As AssetSummarySet = AssetSummaryInfo.CreateDataSet("PHY", "001", False, #11/30/2023#, False, New FrmReportProgress("A3"), objEntity)
        Dim colRows As List(Of DataRow) = objSummary.Tables("AssetTable").Rows.Cast(Of DataRow).ToList
        Assert.Equal(2, colRows.Count)
        Assert.All(colRows, Sub(r) Assert.Equal(Utilities.FormatAsLocalCurrency(325000D, 2), r("ClassCost")))
        Assert.All(colRows, Sub(r) Assert.Equal(Utilities.FormatAsLocalCurrency(325000D, 2), r("FullCost")))
    End Sub

    ''' <summary>Opens the physical-asset screen of class 001 with argAsset selected.</summary>
    Private Function OpenPhysical(ByVal argAsset As PhysicalAsset) As FrmAddManagePhysicalStandard
        Dim frm As New FrmAddManagePhysicalStandard
        frm.AssetClassNumber = "001"
        frm.Show()
        SelectAssetNode(Find(Of TreeView)(frm, "trvItems"), argAsset)
        Return frm
    End Function

    ''' <summary>The physical asset's "Add partial payment" link.</summary>
    <Fact>
    Public Sub PartialPaymentsOfAPurchaseArePostedToTheAsset()
        Dim objFlat As PhysicalAsset = AddPhysical("Flat", 100000D)
        Using frm As FrmAddManagePhysicalStandard = OpenPhysical(objFlat)
            WhenShown(Of FrmAddPartialPayment)(Sub(frmPayments)
                                                   Find(Of Button)(frmPayments, "btnAddNew").PerformClick()
                                                   ' A payment dated before the entity was formed is refused.
                                                   Find(Of DateControl)(frmPayments, "_DCPayment").DateValue = #12/1/2019#
                                                   Find(Of CurrencyBox)(frmPayments, "_CrbxPurPrice").DecimalValue = 50000D
                                                   Find(Of Button)(frmPayments, "btnAdd").PerformClick()
                                                   Find(Of DateControl)(frmPayments, "_DCPayment").DateValue = #10/2/2023#
                                                   Find(Of Button)(frmPayments, "btnAdd").PerformClick()
                                                   Find(Of Button)(frmPayments, "btnAddNew").PerformClick()
                                                   Find(Of DateControl)(frmPayments, "_DCPayment").DateValue = #11/1/2023#
                                                   Find(Of CurrencyBox)(frmPayments, "_CrbxPurPrice").DecimalValue = 20000D
                                                   Find(Of CurrencyBox)(frmPayments, "_CrBxCostOfAcq").DecimalValue = 1000D
                                                   Find(Of ComboBox)(frmPayments, "_CbxTranToGenerate").SelectedItem = TransactionType.CashPayment
                                                   Find(Of Button)(frmPayments, "btnAdd").PerformClick()
                                                   Assert.Equal(3, Find(Of TreeView)(frmPayments, "trvItems").Nodes(0).Nodes.Count)
                                                   Find(Of Button)(frmPayments, "btnExit").PerformClick()
                                               End Sub)
            ' "Invalid Date Supplied Error", then "Transaction Processed" twice.
            AnswerDialogs(DialogResult.OK, DialogResult.OK, DialogResult.OK)
            ClickLink(Find(Of LinkLabel)(frm, "lnkLblAddPartialPayment"))
        End Using

        Assert.Equal("Invalid Date Supplied Error", lstCaptions(2))
        Assert.Equal(3, objFlat.PartialPayments.FullTable.Count)
        Assert.Equal(171000D, Balance(objFlat.AccountNumber, #11/30/2023#))
        Assert.Equal(-171000D, objBank(#11/30/2023#))
        Dim objJournal As Transaction = objEntity.TransactionCollection.Items.Cast(Of Transaction).Single(Function(t) t.DateMarked = #10/2/2023#)
        Assert.Equal(TransactionType.GeneralJournal, objJournal.Type)
    End Sub

    ''' <summary>The physical asset's tenant links.</summary>
    <Fact>
    Public Sub TenantsOfAPropertyAreKeptWithTheirRent()
        Dim objFlat As PhysicalAsset = AddPhysical("Flat", 100000D)
        Dim objAnn As New Individual With {.CardName = "Ann Tenant", .Firstname = "Ann", .Surname = "Tenant"}
        Dim objBob As New Individual With {.CardName = "Bob Tenant", .Firstname = "Bob", .Surname = "Tenant"}
        objEntity.BusinessCardCollection.Add(objAnn)
        objEntity.BusinessCardCollection.Add(objBob)
        Using frm As FrmAddManagePhysicalStandard = OpenPhysical(objFlat)
            For Each objTenant As Individual In {objAnn, objBob}
                Dim objCard As Individual = objTenant
                WhenShown(Of FrmTenant)(Sub(frmTenant)
                                            Find(Of DateControl)(frmTenant, "dclRentStartDate").DateValue = #9/1/2023#
                                            Find(Of DateControl)(frmTenant, "dclRentReviewDate").DateValue = #9/1/2024#
                                            Find(Of ComboBox)(frmTenant, "cboRentPayable").SelectedItem = "Weekly"
                                            Find(Of CurrencyBox)(frmTenant, "cbxAmountPayable").DecimalValue = 250D
                                            ' Without a card the tenant is refused.
                                            Find(Of Button)(frmTenant, "btnSave").PerformClick()
                                            Find(Of BusinessCardLine)(frmTenant, "bclTenant").Card = objCard
                                            Find(Of Button)(frmTenant, "btnSave").PerformClick()
                                        End Sub)
                ' "Business Card Not Selected Error", "Tenant Information was Saved."
                AnswerDialogs(DialogResult.OK, DialogResult.OK)
                ClickLink(Find(Of LinkLabel)(frm, "LinkLabel6"))
            Next
            Assert.Equal(2, Find(Of ListBox)(frm, "LBxTenants").Items.Count)
            ' Another node chosen with Yes to save edits that cannot be saved: the edits stay.
            Find(Of TextBox)(frm, "_UclShortName").Text = ""
            Dim trvItems As TreeView = Find(Of TreeView)(frm, "trvItems")
            AnswerDialogs(DialogResult.Yes, DialogResult.OK)
            trvItems.SelectedNode = trvItems.Nodes(0)
            Assert.Equal("Value Not Supplied Error", lstCaptions.Last)
            Assert.Same(objFlat, trvItems.SelectedNode.Tag)
            Assert.Equal(2, Find(Of ListBox)(frm, "LBxTenants").Items.Count)
            Find(Of TextBox)(frm, "_UclShortName").Text = "Flat"
            AnswerDialogs(DialogResult.OK)
            Find(Of Button)(frm, "btnSave").PerformClick()
        End Using

        Assert.Equal("Business Card Not Selected Error", lstCaptions(2))
        Assert.Equal({"Ann Tenant", "Bob Tenant"}, objFlat.TenantCollection.Cast(Of AssetTenant).Select(Function(t) t.Card.CardName).ToArray)
        Dim objRent As AssetTenant = objFlat.TenantCollection.Cast(Of AssetTenant).First
        Assert.Equal(AssetRentPayable.Weekly, objRent.RentPayable)
        Assert.Equal(13035D, objRent.AnnualRent)
        Assert.Equal(objFlat.ID, objRent.AssetID)
    End Sub

    Private Sub AddScheduleItem(ByVal argForm As Form, ByVal argDescription As String, ByVal argCost As Decimal, ByVal argLife As Decimal, ByVal argRate As Decimal, ByVal argMethod As String)
        Find(Of TextBox)(argForm, "txtDescription").Text = argDescription
        Find(Of CurrencyBox)(argForm, "cbxCost").DecimalValue = argCost
        Find(Of DecimalTextBox)(argForm, "dtxEffectiveLife").Text = argLife.ToString(CultureInfo.InvariantCulture)
        Find(Of DecimalTextBox)(argForm, "dtxRate").Text = argRate.ToString(CultureInfo.InvariantCulture)
        Find(Of ComboBox)(argForm, "cmbMethod").SelectedItem = argMethod
        Find(Of Button)(argForm, "btnAddItem").PerformClick()
    End Sub

    ''' <summary>Gives argAsset a depreciation schedule through the physical asset's link.</summary>
    Private Sub ScheduleDepreciation(ByVal argAsset As PhysicalAsset)
        Using frm As FrmAddManagePhysicalStandard = OpenPhysical(argAsset)
            Find(Of CheckBox)(frm, "chkDepreciationReqd").Checked = True
            WhenShown(Of FrmAddManageDepreciationSchedule)(Sub(frmSchedule)
                                                               ' An item without a cost is refused.
                                                               AddScheduleItem(frmSchedule, "Carpet", 0D, 10D, 10D, "Prime Cost")
                                                               AddScheduleItem(frmSchedule, "Carpet", 8000D, 10D, 10D, "Prime Cost")
                                                               AddScheduleItem(frmSchedule, "Oven", 4000D, 8D, 25D, "Diminishing Value")
                                                               Find(Of Button)(frmSchedule, "btnSave").PerformClick()
                                                           End Sub)
            AnswerDialogs(DialogResult.OK)
            ClickLink(Find(Of LinkLabel)(frm, "LnkLblDpSchReqd"))
            Find(Of Button)(frm, "btnSave").PerformClick()
        End Using
    End Sub

    ''' <summary>The physical asset's depreciation-schedule link.</summary>
    <Fact>
    Public Sub DepreciationScheduleIsSetUpFromTheAssetScreen()
        Dim objFlat As PhysicalAsset = AddPhysical("Flat", 100000D)
        ScheduleDepreciation(objFlat)

        Assert.Equal("No cost", lstCaptions(2))
        Dim objSaved As PhysicalAsset = CType(objEntity.AssetCollection.GetObjectById(objFlat.ID), PhysicalAsset)
        Assert.True(objSaved.DepreciationRequired)
        Assert.Equal({"Carpet", "Oven"}, objSaved.DepreciationSchedule.Items.Cast(Of DepreciationItem).Select(Function(i) i.Description).ToArray)
        Assert.All(objSaved.DepreciationSchedule.Items.Cast(Of DepreciationItem), Sub(i) Assert.Equal(objFlat.ID, i.AssetID))
    End Sub

    ''' <summary>Buys a lot of argCode (class 501) through the asset screen, paid from the bank.</summary>
    Private Function BuyShares(ByVal argCode As String, ByVal argDate As Date, ByVal argUnits As Decimal, ByVal argCost As Decimal) As FinancialStandard
        Using frm As New FrmAddManageFinancialStandard
            frm.AssetClassNumber = "501"
            frm.Show()
            Find(Of Button)(frm, "btnAddNew").PerformClick()
            Find(Of TextBox)(frm, "txtCode").Text = argCode
            Find(Of TextBox)(frm, "txtShortName").Text = argCode
            Find(Of DateControl)(frm, "dtePurchase").DateValue = argDate
            Find(Of DecimalTextBox)(frm, "dtxNumberOfUnits").Text = argUnits.ToString(CultureInfo.InvariantCulture)
            Find(Of CurrencyBox)(frm, "cbxCostPerUnit").DecimalValue = argCost
            Find(Of ComboBox)(frm, "cmbTransactionToGenerate").SelectedItem = TransactionType.CashPayment
            AnswerDialogs(DialogResult.OK, DialogResult.No)
            Find(Of Button)(frm, "btnAdd").PerformClick()
        End Using
        Return Assets(Of FinancialStandard).Last
    End Function

    Private Function Rule(ByVal argName As String) As CapitalGainRule
        Return objEntity.CapitalGainRuleCollection.Items.Cast(Of CapitalGainRule).First(Function(r) r.NameOfMethod = argName)
    End Function

    ''' <summary>Manage > Sell Assets > Financial Assets > 501 - Australian Shares.</summary>
    <Fact>
    Public Sub SaleOfTwoLotsPostsTheProceedsAndTheTaxableAndDiscountedGains()
        Dim objOld As FinancialStandard = BuyShares("NAB", #8/1/2022#, 100D, 2D)
        Dim objNew As FinancialStandard = BuyShares("NAB", #9/1/2023#, 50D, 3D)
        Using frm As New FrmSellFinancialStandard
            frm.AssetClassNumber = "501"
            frm.Show()
            Find(Of Button)(frm, "btnAddNew").PerformClick()
            Find(Of ComboBox)(frm, "cmbAssetCodes").SelectedItem = "NAB"
            Find(Of DateControl)(frm, "dclSaleDate").DateValue = #10/2/2023#
            Find(Of DecimalTextBox)(frm, "dtxNumberOfUnitsSold").Text = "120"
            Find(Of CurrencyBox)(frm, "cbxSalePrice").DecimalValue = 4D
            Find(Of CurrencyBox)(frm, "ctxCostOfSale").DecimalValue = 30D
            Dim lstLines As List(Of SaleDisplayLine) = Find(Of Panel)(frm, "pnlLines").Controls.Cast(Of SaleDisplayLine).ToList
            Assert.Equal(2, lstLines.Count)
            Dim objOldLine As SaleDisplayLine = lstLines.Single(Function(l) l.AssetID = objOld.ID)
            Dim objNewLine As SaleDisplayLine = lstLines.Single(Function(l) l.AssetID = objNew.ID)
            Find(Of ComboBox)(objOldLine, "cmbRuleApplied").SelectedItem = Rule("Discount Method")
            Find(Of ComboBox)(objNewLine, "cmbRuleApplied").SelectedItem = Rule("Other Method")
            ' More units on a line than the lot holds: the line is set back to the lot's holding.
            AnswerDialogs(DialogResult.OK)
            Find(Of DecimalTextBox)(objOldLine, "dtxNumberOfUnitsSoldOnLine").Text = "160"
            Assert.Equal(100D, objOldLine.NumberOfUnitsSold)
            Find(Of DecimalTextBox)(objNewLine, "dtxNumberOfUnitsSoldOnLine").Text = "20"
            Assert.Equal(190D, Find(Of CurrencyBox)(frm, "cbxProfitTotal").DecimalValue)
            ' "Process?", "Transaction Created".
            AnswerDialogs(DialogResult.Yes, DialogResult.OK)
            Find(Of Button)(frm, "btnProcess").PerformClick()
        End Using

        Assert.Equal("Too many units", lstCaptions(4))
        Dim objSale As SaleRecord = Assert.Single(objEntity.SaleRecordCollection.Items.Cast(Of SaleRecord))
        Assert.Equal(0D, objOld.NumberOfUnitsOwned(#10/31/2023#))
        Assert.Equal(AssetStatus.Sold, objOld.Status)
        Assert.Equal(30D, objNew.NumberOfUnitsOwned(#10/31/2023#))
        Assert.Equal(90D, Balance(objNew.AccountNumber, #10/31/2023#))
        Assert.Equal(0D, Balance(objOld.AccountNumber, #10/31/2023#))
        Dim objClass As AssetClass = objEntity.AssetClassCollection.GetByTypeNumber("501")
        Assert.Equal(87.5D + 15D, Balance(objClass.CapitalGainTaxableAccountNumber, #10/31/2023#))
        Assert.Equal(87.5D, Balance(objClass.CapitalGainNonTaxableAccountNumber, #10/31/2023#))
        Assert.Equal(-200D - 150D + 450D, objBank(#10/31/2023#))
        Assert.Equal(objSale.TransactionID, objEntity.TransactionCollection.Items.Cast(Of Transaction).Last.ID)
    End Sub

    ''' <summary>A discounted gain of odd cents (30.69) halves into two 15.345s that round alike; the journal still balances.</summary>
    <Fact>
    Public Sub DiscountedGainOfOddCentsIsStillJournalled()
        BuyShares("NAB", #8/1/2022#, 100D, 2D)
        Using frm As New FrmSellFinancialStandard
            frm.AssetClassNumber = "501"
            frm.Show()
            Find(Of Button)(frm, "btnAddNew").PerformClick()
            Find(Of ComboBox)(frm, "cmbAssetCodes").SelectedItem = "NAB"
            Find(Of DateControl)(frm, "dclSaleDate").DateValue = #10/2/2023#
            Find(Of DecimalTextBox)(frm, "dtxNumberOfUnitsSold").Text = "31"
            Find(Of CurrencyBox)(frm, "cbxSalePrice").DecimalValue = 2.99D
            Dim objLine As SaleDisplayLine = Find(Of Panel)(frm, "pnlLines").Controls.Cast(Of SaleDisplayLine).Single
            Find(Of ComboBox)(objLine, "cmbRuleApplied").SelectedItem = Rule("Discount Method")
            Find(Of DecimalTextBox)(objLine, "dtxNumberOfUnitsSoldOnLine").Text = "31"
            AnswerDialogs(DialogResult.Yes, DialogResult.OK)
            Find(Of Button)(frm, "btnProcess").PerformClick()
        End Using

        Assert.Equal("Transaction Created", lstCaptions.Last)
        Assert.Equal(-200D + 92.69D, objBank(#10/31/2023#))
    End Sub

    ''' <summary>A tax amount with no tax type is a cost of the sale, also on lines drawn after it was typed.</summary>
    <Fact>
    Public Sub TaxWithNoTaxTypeIsACostOfLinesDrawnAfterIt()
        BuyShares("NAB", #8/1/2022#, 100D, 2D)
        Using frm As New FrmSellFinancialStandard
            frm.AssetClassNumber = "501"
            frm.Show()
            Find(Of Button)(frm, "btnAddNew").PerformClick()
            Find(Of ComboBox)(frm, "cmbAssetCodes").SelectedItem = "NAB"
            Find(Of DecimalTextBox)(frm, "dtxNumberOfUnitsSold").Text = "100"
            Find(Of CurrencyBox)(frm, "cbxSalePrice").DecimalValue = 3D
            Find(Of CurrencyBox)(frm, "ctxTaxAmountOnCost").DecimalValue = 5D
            Find(Of DateControl)(frm, "dclSaleDate").DateValue = #10/2/2023#
            Find(Of DecimalTextBox)(Find(Of Panel)(frm, "pnlLines").Controls(0), "dtxNumberOfUnitsSoldOnLine").Text = "100"
            Assert.Equal(95D, Find(Of CurrencyBox)(frm, "cbxProfitTotal").DecimalValue)
            AnswerDialogs(DialogResult.Yes, DialogResult.OK)
            Find(Of Button)(frm, "btnProcess").PerformClick()
        End Using

        Assert.Equal(-200D + 295D, objBank(#10/31/2023#))
        ' Sold out now, NAB is still a block of the class as of a day it was held.
        Assert.Equal({"NAB"}, objEntity.AssetClassCollection.GetByTypeNumber("501").FinancialBlocks(#10/1/2023#).Cast(Of FinancialBlock).Select(Function(b) b.Code))
    End Sub

    ''' <summary>A bought option is sold through the same screen (its derivative class).</summary>
    <Fact>
    Public Sub BoughtOptionIsSoldAndAWrittenOneIsNotOffered()
        DefineClass("504", "Options", AssetClassType.DerivativeFinancial)
        Using frm As New FrmAddManageFinancialDerivative
            frm.AssetClassNumber = "504"
            frm.Show()
            FillDerivative(frm, "Take", "CALL", "NABC30", 200D)
            AnswerDialogs(DialogResult.OK)
            Find(Of Button)(frm, "btnAdd").PerformClick()
            FillDerivative(frm, "Write", "CALL", "NABC35", 300D)
            Find(Of AccountLine)(frm, "aclIncome").AccountNumber = "46000"
            AnswerDialogs(DialogResult.OK)
            Find(Of Button)(frm, "btnAdd").PerformClick()
        End Using
        Dim objCall As FinancialDerivative = Assets(Of FinancialDerivative).Single(Function(d) d.Code = "NABC30")

        Using frm As New FrmSellFinancialStandard
            frm.AssetClassNumber = "504"
            frm.Show()
            Find(Of Button)(frm, "btnAddNew").PerformClick()
            Find(Of ComboBox)(frm, "cmbAssetCodes").SelectedItem = "NABC35"
            Assert.Empty(Find(Of Panel)(frm, "pnlLines").Controls)
            Find(Of ComboBox)(frm, "cmbAssetCodes").SelectedItem = "NABC30"
            Find(Of DateControl)(frm, "dclSaleDate").DateValue = #10/2/2023#
            Find(Of DecimalTextBox)(frm, "dtxNumberOfUnitsSold").Text = "1"
            Find(Of CurrencyBox)(frm, "cbxSalePrice").DecimalValue = 150D
            Find(Of DecimalTextBox)(Find(Of Panel)(frm, "pnlLines").Controls(0), "dtxNumberOfUnitsSoldOnLine").Text = "1"
            AnswerDialogs(DialogResult.Yes, DialogResult.OK)
            Find(Of Button)(frm, "btnProcess").PerformClick()
        End Using

        Assert.Equal(1D, objCall.NumberOfUnitsOwned(#10/31/2023#))
        Assert.Equal(100D, Balance(objCall.AccountNumber, #10/31/2023#))
        Assert.Equal(50D, Balance(objEntity.AssetClassCollection.GetByTypeNumber("504").CapitalGainTaxableAccountNumber, #10/31/2023#))
        Assert.Equal(-200D + 300D + 150D, objBank(#10/31/2023#))
    End Sub

    ''' <summary>Manage > Sell Assets > Physical Assets > 001 - Property.</summary>
    <Fact>
    Public Sub PropertyIsSoldWithItsImprovement()
        Dim objFlat As PhysicalAsset = AddPhysical("Flat", 100000D)
        Dim objKitchen As PhysicalAsset = AddPhysical("Kitchen", 20000D)
        objKitchen.ImprovementParentID = objFlat.ID
        ' The flat's carpet and oven are depreciated to the sale date first.
        ScheduleDepreciation(objFlat)
        Using frm As New FrmProcessDepreciation
            frm.Show()
            SelectAssetNode(Find(Of TreeView)(frm, "trvItems"), objFlat)
            Dim uclItems As UclDepreciationItems = Find(Of Panel)(frm, "PnlShowGround").Controls.OfType(Of UclDepreciationItems).Single
            Find(Of DateControl)(uclItems, "_DcPerformDepTo").DateValue = #6/1/2024#
            AnswerDialogs(DialogResult.OK)
            Find(Of Button)(uclItems, "BttnProcess").PerformClick()
        End Using
        Using frm As New FrmSellPhysicalStandard
            frm.AssetClassNumber = "001"
            frm.Show()
            Find(Of Button)(frm, "btnSell").PerformClick()
            Find(Of ComboBox)(frm, "cmbSaleAsset").SelectedItem = objFlat
            Assert.Equal(120000D, Find(Of CurrencyBox)(frm, "curTotalCost").DecimalValue)
            Find(Of DateControl)(frm, "dteSaleDate").DateValue = #6/1/2024#
            Find(Of CurrencyBox)(frm, "curSalePrice").DecimalValue = 151000D
            Find(Of CurrencyBox)(frm, "curCostSale").DecimalValue = 1000D
            ClickLink(Find(Of LinkLabel)(frm, "lnkWDVAllocation"))
            Find(Of ComboBox)(frm, "cmbDiscountMethod").SelectedItem = Rule("Other Method")
            ' No bank account chosen: refused.
            Find(Of ComboBox)(frm, "cmbBankAccount").SelectedIndex = 0
            AnswerDialogs(DialogResult.OK)
            Find(Of Button)(frm, "btnAddSale").PerformClick()
            Assert.Equal("Input Required", lstCaptions.Last)
            Find(Of ComboBox)(frm, "cmbBankAccount").SelectedItem = objBank
            ' "Sale Confirmation", "Sale Processed Successfully".
            AnswerDialogs(DialogResult.Yes, DialogResult.OK)
            Find(Of Button)(frm, "btnAddSale").PerformClick()
        End Using

        Assert.Equal(AssetStatus.Sold, objFlat.Status)
        Assert.Equal(AssetStatus.Sold, objKitchen.Status)
        Assert.Equal(0D, Balance(objFlat.AccountNumber, #6/30/2024#))
        Assert.Equal(0D, Balance(objKitchen.AccountNumber, #6/30/2024#))
        Assert.Equal(-120000D + 150000D, objBank(#6/30/2024#))
        Dim objClass As AssetClass = objEntity.AssetClassCollection.GetByTypeNumber("001")
        Assert.Equal(30000D, Balance(objClass.CapitalGainTaxableAccountNumber, #6/30/2024#))
        Dim objRecord As SaleRecord = Assert.Single(objEntity.SaleRecordCollection.Items.Cast(Of SaleRecord))
        Assert.Equal(30000D, objRecord.CapGainLossTaxable)
        ' Each item's accumulated depreciation is all that was claimed on it (the prime-cost carpet
        ' 670.68, the oven 838.36), together the flat's 1,509.04.
        Dim colItems As List(Of DepreciationItemInnerLine) = objRecord.InnerLines.OfType(Of DepreciationItemInnerLine).ToList
        Assert.Equal({670.68D, 838.36D}, colItems.Select(Function(i) i.AccumulatedDepreciation))
        Assert.Equal({7329.32D, 3161.64D}, colItems.Select(Function(i) i.WrittenDownValue))
        Assert.Equal(Decimal.Round(objFlat.AccumulatedDepreciation, 2), colItems.Sum(Function(i) i.AccumulatedDepreciation))

        ' Reversed: the sale record goes, and the flat and its kitchen are held again.
        Using frm As New FrmSellPhysicalStandard
            frm.AssetClassNumber = "001"
            frm.Show()
            SelectAssetNode(Find(Of TreeView)(frm, "trvItems"), objFlat)
            AnswerDialogs(DialogResult.Yes, DialogResult.OK, DialogResult.OK)
            Find(Of Button)(frm, "btnReverse").PerformClick()
        End Using
        Assert.Empty(objEntity.SaleRecordCollection.Items)
        Assert.Equal(AssetStatus.Current, objKitchen.Status)
    End Sub

    ''' <summary>Manage > Asset Revaluations.</summary>
    <Fact>
    Public Sub ManualRevaluationsReachEveryLotOfTheCodeAndThePhysicalAsset()
        Dim objFirst As FinancialStandard = BuyShares("NAB", #8/1/2022#, 100D, 2D)
        Dim objSecond As FinancialStandard = BuyShares("NAB", #9/1/2023#, 50D, 3D)
        Dim objFlat As PhysicalAsset = AddPhysical("Flat", 100000D)
        Using frm As New FrmAssetRevaluation
            frm.Show()
            Dim trvValuation As TreeView = Find(Of TreeView)(frm, "TrvValuation")
            ' The code held no units on the date: refused.
            SelectAssetNode(trvValuation, objFirst)
            Find(Of Button)(frm, "BtnAddNew").PerformClick()
            Find(Of MonthCalendar)(frm, "MctSelectedDates").SelectionStart = #7/15/2022#
            Find(Of CurrencyBox)(frm, "CtxValue").DecimalValue = 2.5D
            AnswerDialogs(DialogResult.OK)
            Find(Of Button)(frm, "BtnAdd").PerformClick()
            Assert.Equal("Revaluation Failed", lstCaptions.Last)

            SelectAssetNode(trvValuation, objFirst)
            Find(Of Button)(frm, "BtnAddNew").PerformClick()
            Find(Of MonthCalendar)(frm, "MctSelectedDates").SelectionStart = #12/29/2023#
            Find(Of CurrencyBox)(frm, "CtxValue").DecimalValue = 2.75D
            AnswerDialogs(DialogResult.OK)
            Find(Of Button)(frm, "BtnAdd").PerformClick()

            SelectAssetNode(trvValuation, objFlat)
            Find(Of Button)(frm, "BtnAddNew").PerformClick()
            Find(Of MonthCalendar)(frm, "MctSelectedDates").SelectionStart = #12/29/2023#
            Find(Of CurrencyBox)(frm, "CtxValue").DecimalValue = 120000D
            AnswerDialogs(DialogResult.OK)
            Find(Of Button)(frm, "BtnAdd").PerformClick()
            ' The new revaluations are in the tree under their assets.
            SelectAssetNode(trvValuation, objSecond.GetValueOn(#12/29/2023#))
        End Using

        Assert.Equal({"Revaluation Failed", "Successfully Revalued", "Successfully Revalued"}, lstCaptions.Skip(6).ToArray)
        Assert.Equal(2.75D, objFirst.GetValueOn(#12/31/2023#).NewValue)
        Assert.Equal(2.75D, objSecond.GetValueOn(#12/31/2023#).NewValue)
        Assert.Equal(2D, objFirst.GetValueOn(#12/28/2023#).NewValue)
        Assert.Equal(120000D, objFlat.GetValueOn(#12/31/2023#).NewValue)

        ' A value edited on the asset's own node is saved by Save as a revaluation.
        Using frm As New FrmAssetRevaluation
            frm.Show()
            SelectAssetNode(Find(Of TreeView)(frm, "TrvValuation"), objFlat)
            Find(Of MonthCalendar)(frm, "MctSelectedDates").SelectionStart = #3/29/2024#
            Find(Of CurrencyBox)(frm, "CtxValue").DecimalValue = 130000D
            AnswerDialogs(DialogResult.OK)
            Find(Of Button)(frm, "btnSave").PerformClick()
        End Using
        Assert.Equal("Successfully Revalued", lstCaptions.Last)
        Assert.Equal(130000D, objFlat.GetValueOn(#3/31/2024#).NewValue)
    End Sub

    ''' <summary>
    ''' The main window as the program starts it: the licence check refuses the expired trial (its
    ''' message answered, its screen closed), and the menu bar an open entity gets.
    ''' </summary>
    Private Function ShowMain() As FrmMain
        Dim frmMain As New FrmMain
        AnswerDialogs(DialogResult.OK)
        ' The program starts in the machine's culture; the entity's comes with the entity.
        Threading.Thread.CurrentThread.CurrentCulture = objOldCulture
        frmMain.Show()
        Threading.Thread.CurrentThread.CurrentCulture = objEntity.CultureInfo
        For Each frmChild As Form In frmMain.MdiChildren
            frmChild.Close()
        Next
        frmMain.Menu = New ManageInvestMenu(frmMain)
        Return frmMain
    End Function

    Private Shared Sub MenuClick(ByVal argMain As FrmMain, ByVal argItem As String)
        Dim mnuMain As ManageInvestMenu = CType(argMain.Menu, ManageInvestMenu)
        Dim itmItem As MenuItem = CType(GetType(ManageInvestMenu).GetField("_" & argItem, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(mnuMain), MenuItem)
        mnuMain.MenuClicked(itmItem, EventArgs.Empty)
    End Sub

    Private Shared Function Page(Of T As Form)(ByVal argMain As FrmMain) As T
        Return argMain.MdiChildren.OfType(Of T).Single(Function(f) f.Visible)
    End Function

    ''' <summary>Manage > Mark to Market (the wizard).</summary>
    <Fact>
    Public Sub MarkToMarketPostsTheChangeInValueSplitBetweenTheInvestors()
        Dim objFirst As FinancialStandard = BuyShares("NAB", #8/1/2022#, 100D, 2D)
        Dim objSecond As FinancialStandard = BuyShares("NAB", #9/1/2023#, 50D, 3D)
        For Each objLot As FinancialStandard In {objFirst, objSecond}
            objLot.RevaluationCollection.AddRevaluation(New Revaluation(#12/29/2023#, objLot, 2.75D, Nothing))
        Next
        Dim frmMain As FrmMain = ShowMain()
        Try
            ' The wizard runs with the home screen as the only window open.
            Dim frmHome As New Form With {.MdiParent = frmMain}
            frmHome.Show()
            MenuClick(frmMain, "itmMarkToMarket")
            Find(Of Button)(Page(Of FrmMarkToMarketIntro)(frmMain), "btnNext").PerformClick()
            Dim frmOne As FrmMarkToMarketPageOne = Page(Of FrmMarkToMarketPageOne)(frmMain)
            Find(Of DateControl)(frmOne, "dteStartDate").DateValue = #7/1/2023#
            Find(Of DateControl)(frmOne, "dteEndDate").DateValue = Today.AddDays(1)
            AnswerDialogs(DialogResult.OK)
            Find(Of Button)(frmOne, "btnNext").PerformClick()
            Assert.Equal("Mark to Market", lstCaptions.Last)
            ' A period that ends before it starts is refused as well.
            Find(Of DateControl)(frmOne, "dteEndDate").DateValue = #11/30/2023#
            Find(Of DateControl)(frmOne, "dteStartDate").DateValue = #12/31/2023#
            AnswerDialogs(DialogResult.OK)
            Find(Of Button)(frmOne, "btnNext").PerformClick()
            Assert.True(frmOne.Visible)
            Find(Of DateControl)(frmOne, "dteStartDate").DateValue = #7/1/2023#
            Find(Of DateControl)(frmOne, "dteEndDate").DateValue = #12/31/2023#
            Find(Of Button)(frmOne, "btnNext").PerformClick()
            Find(Of Button)(Page(Of FrmMarkToMarketPageTwo)(frmMain), "btnNext").PerformClick()
            Dim frmThree As FrmMarkToMarketPageThree = Page(Of FrmMarkToMarketPageThree)(frmMain)
            Dim lstSplit As List(Of InvestorSplitLine) = Find(Of Panel)(frmThree, "pnlInvestors").Controls.Cast(Of InvestorSplitLine).ToList
            ' Each share is counted as the user leaves its box.
            For Each objLine As InvestorSplitLine In lstSplit
                Dim dtxShare As DecimalTextBox = Find(Of DecimalTextBox)(objLine, "decPercentage")
                dtxShare.Text = If(objLine.Tag Is objPartner, "40", "60")
                GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dtxShare, New Object() {EventArgs.Empty})
            Next
            ' A share above 100 is refused and set back to zero, and the total no longer reads 100.
            Dim dtxPartner As DecimalTextBox = Find(Of DecimalTextBox)(lstSplit.Single(Function(l) l.Tag Is objPartner), "decPercentage")
            AnswerDialogs(DialogResult.OK)
            dtxPartner.Text = "140"
            GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dtxPartner, New Object() {EventArgs.Empty})
            Assert.Equal(60D, CDec(Find(Of DecimalTextBox)(frmThree, "decTotalPercentage").Text))
            dtxPartner.Text = "40"
            GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dtxPartner, New Object() {EventArgs.Empty})
            Find(Of Button)(frmThree, "btnNext").PerformClick()
            AnswerDialogs(DialogResult.OK)
            Find(Of Button)(Page(Of FrmMarkToMarketPageFour)(frmMain), "btnNext").PerformClick()
        Finally
            frmMain.Dispose()
        End Try

        Assert.Equal("Mark to Market", lstCaptions.Last)
        Dim objRecord As MarkToMarketRecord = Assert.Single(objEntity.MarkToMarketCollection.Items.Cast(Of MarkToMarketRecord))
        Assert.Equal(62.5D, objRecord.TotalSummaryChangeValue)
        Dim objJournal As Transaction = CType(objEntity.TransactionCollection.GetObjectById(objRecord.TransactionID), Transaction)
        Assert.Equal(#12/31/2023#, objJournal.DateMarked)
        Dim strProfit As String = CStr(objEntity.AccountReferences("SHRPROF-INV"))
        ' The gain raises the investors' share of profit and the class's increase in market value.
        Assert.Equal(25D, Balance(strProfit & "-" & objPartner.ID, #12/31/2023#))
        Assert.Equal(37.5D, Balance(strProfit & "-" & objEntity.CardID, #12/31/2023#))
        Assert.Equal(62.5D, Balance(objEntity.AssetClassCollection.GetByTypeNumber("501").IncreaseInMarketValueAssetAccountNumber, #12/31/2023#))
    End Sub

    ''' <summary>Manage > Depreciation Processing.</summary>
    <Fact>
    Public Sub DepreciationIsProcessedForTheScheduleAndPostedToTheLedger()
        Dim objFlat As PhysicalAsset = AddPhysical("Flat", 100000D)
        ScheduleDepreciation(objFlat)
        Dim objShed As PhysicalAsset = AddPhysical("Shed", 5000D)
        objShed.DepreciationRequired = True
        Dim decExpense As Decimal
        Using frm As New FrmProcessDepreciation
            frm.Show()
            Dim trvItems As TreeView = Find(Of TreeView)(frm, "trvItems")
            Assert.True(trvItems.Enabled AndAlso Find(Of Button)(frm, "btnExit").Visible)
            SelectAssetNode(trvItems, objFlat)
            Dim uclItems As UclDepreciationItems = Find(Of Panel)(frm, "PnlShowGround").Controls.OfType(Of UclDepreciationItems).Single
            Assert.Equal(2, Find(Of Panel)(uclItems, "PnlShowGround").Controls.Count)
            ' Calculated to another date first: the processed total holds only the new amounts.
            Find(Of DateControl)(uclItems, "_DcPerformDepTo").DateValue = #11/30/2023#
            Find(Of Button)(uclItems, "Button2").PerformClick()
            ' A date after the financial period is refused.
            Find(Of DateControl)(uclItems, "_DcPerformDepTo").DateValue = #7/1/2024#
            AnswerDialogs(DialogResult.OK)
            Find(Of Button)(uclItems, "BttnProcess").PerformClick()
            Assert.Equal("Invalid Date Supplied", lstCaptions.Last)
            Find(Of DateControl)(uclItems, "_DcPerformDepTo").DateValue = #12/31/2023#
            AnswerDialogs(DialogResult.OK)
            Find(Of Button)(uclItems, "BttnProcess").PerformClick()
            decExpense = Find(Of CurrencyBox)(uclItems, "CurrBxTotalDepExpense").DecimalValue
            ' An asset whose schedule has no items yet: calculating and processing post nothing.
            SelectAssetNode(trvItems, objShed)
            uclItems = Find(Of Panel)(frm, "PnlShowGround").Controls.OfType(Of UclDepreciationItems).Single
            Find(Of DateControl)(uclItems, "_DcPerformDepTo").DateValue = #12/31/2023#
            Find(Of Button)(uclItems, "Button2").PerformClick()
            Find(Of Button)(uclItems, "BttnProcess").PerformClick()
        End Using

        Assert.Equal("Process Transaction", lstCaptions.Last)
        Dim objCarpet As DepreciationItem = objFlat.DepreciationSchedule.Items.Cast(Of DepreciationItem).First
        Assert.Equal(#12/31/2023#, objCarpet.DepreciatedThroughToDate)
        ' Prime cost: 8,000 x 10% x 153 days / 365.
        Assert.Equal(335.34D, Decimal.Round(objCarpet.Cost - objCarpet.OpeningAdjustableValue, 2))
        Assert.True(decExpense > 335.34D)
        Assert.Equal(objFlat.DepreciationSchedule.Items.Cast(Of DepreciationItem).Sum(Function(i) Decimal.Round(i.Cost - i.OpeningAdjustableValue, 2)), decExpense)
        Dim objJournal As Transaction = objEntity.TransactionCollection.Items.Cast(Of Transaction).Single(Function(t) t.AdditionalInfoType = AdditionalInfoType.Depreciation)
        Assert.Equal(#12/31/2023#, objJournal.DateMarked)
        Assert.Equal(decExpense, Balance("53000", #12/31/2023#))
        Assert.Equal(decExpense, Math.Abs(Balance(objFlat.AccumulatedDepreciationAccountNumber, #12/31/2023#)))
    End Sub

    ''' <summary>Manage > Corporate Actions > Bonus Units.</summary>
    <Fact>
    Public Sub BonusUnitsAreSharedBetweenTheLotsAndLowerTheirCostBase()
        Dim objFirst As FinancialStandard = BuyShares("NAB", #8/1/2022#, 100D, 2D)
        Dim objSecond As FinancialStandard = BuyShares("NAB", #9/1/2023#, 50D, 3D)
        Using frm As New FrmBonusUnits
            frm.Show()
            Find(Of Button)(frm, "btnAddNew").PerformClick()
            Find(Of ComboBox)(frm, "cboAssetClass").SelectedItem = objEntity.AssetClassCollection.GetByTypeNumber("501")
            Find(Of DateControl)(frm, "dclDateOfEvent").DateValue = #10/2/2023#
            Find(Of DecimalTextBox)(frm, "dtxNumberOfUnitsReceived").Text = "30"
            ' No code chosen: refused.
            AnswerDialogs(DialogResult.OK)
            Find(Of Button)(frm, "btnAdd").PerformClick()
            Assert.Equal("No Asset Code Selected", lstCaptions.Last)
            Find(Of ComboBox)(frm, "cboAssetCode").SelectedItem = "NAB"
            Assert.Equal(2, Find(Of Panel)(frm, "pnlLines").Controls.Count)
            AnswerDialogs(DialogResult.Yes)
            Find(Of Button)(frm, "btnAdd").PerformClick()
        End Using

        Dim objBonus As BonusUnitsRecord = Assert.Single(objEntity.BonusUnitsCollection.Items.Cast(Of BonusUnitsRecord))
        Assert.Equal(2, objBonus.InnerLines.Count)
        Assert.Equal(120D, objFirst.NumberOfUnitsOwned(#10/31/2023#))
        Assert.Equal(60D, objSecond.NumberOfUnitsOwned(#10/31/2023#))
        Assert.Equal(100D, objFirst.NumberOfUnitsOwned(#10/1/2023#))
        Assert.Equal(200D, Decimal.Round(objFirst.CostBasePerUnit * 120D, 2))
        Assert.Equal(2.5D, Decimal.Round(objSecond.CostBasePerUnit, 6))
        ' Nothing is posted: the lots' accounts keep their cost.
        Assert.Equal(2, objEntity.TransactionCollection.Items.Count)

        ' Add New cancelled, then Remove: the shown record is reversed.
        Using frm As New FrmBonusUnits
            frm.Show()
            SelectAssetNode(Find(Of TreeView)(frm, "trvItems"), objBonus)
            Find(Of Button)(frm, "btnAddNew").PerformClick()
            Find(Of ComboBox)(frm, "cboAssetClass").SelectedItem = objEntity.AssetClassCollection.GetByTypeNumber("501")
            Find(Of ComboBox)(frm, "cboAssetCode").SelectedItem = "NAB"
            Find(Of Button)(frm, "btnCancel").PerformClick()
            AnswerDialogs(DialogResult.Yes, DialogResult.OK)
            Find(Of Button)(frm, "btnRemove").PerformClick()
        End Using
        Assert.Empty(objEntity.BonusUnitsCollection.Items)
        Assert.Equal(100D, objFirst.NumberOfUnitsOwned(#10/31/2023#))
        Assert.Equal(3D, objSecond.CostBasePerUnit)
    End Sub

    ''' <summary>Manage > Corporate Actions > Scrip for Scrip.</summary>
    <Fact>
    Public Sub ScripForScripRollsEachLotIntoTheNewCodeAndMovesItsCost()
        Dim objFirst As FinancialStandard = BuyShares("NAB", #8/1/2022#, 100D, 2D)
        Dim objSecond As FinancialStandard = BuyShares("NAB", #9/1/2023#, 50D, 3D)
        Using frm As New FrmScripForScrip
            frm.Show()
            Find(Of Button)(frm, "btnAddNew").PerformClick()
            Dim objClass As AssetClass = objEntity.AssetClassCollection.GetByTypeNumber("501")
            Find(Of ComboBox)(frm, "cboAssetClass").SelectedItem = objClass
            Find(Of ComboBox)(frm, "cboAssetCode").SelectedItem = "NAB"
            ' No date yet: refused, and what was entered stays for the user to finish.
            AnswerDialogs(DialogResult.OK)
            Find(Of Button)(frm, "btnAdd").PerformClick()
            Assert.Equal("Date Error", lstCaptions.Last)
            Assert.Same(objClass, Find(Of ComboBox)(frm, "cboAssetClass").SelectedItem)
            Assert.Equal("NAB", Find(Of ComboBox)(frm, "cboAssetCode").SelectedItem)
            Assert.Empty(objEntity.ScripForScripCollection.Items)
            Find(Of DateControl)(frm, "dclDateOfEvent").DateValue = #10/2/2023#
            Find(Of RadioButton)(frm, "radRatio").Checked = True
            Find(Of DecimalTextBox)(frm, "dtxRatio").Text = "2"
            Find(Of ComboBox)(frm, "cboNewAssetClass").SelectedItem = objClass
            Find(Of TextBox)(frm, "txtNewName").Text = "Westpac"
            Find(Of TextBox)(frm, "txtNewShortName").Text = "WBC"
            Find(Of TextBox)(frm, "txtNewCode").Text = "WBC"
            Assert.Equal(2, Find(Of Panel)(frm, "pnlLines").Controls.Count)
            ' "Proceed?", "General Journal Processed."
            AnswerDialogs(DialogResult.Yes, DialogResult.OK)
            Find(Of Button)(frm, "btnAdd").PerformClick()
        End Using

        Assert.Equal("General Journal Processed.", lstCaptions.Last)
        Dim lstNew As List(Of FinancialStandard) = Assets(Of FinancialStandard).Where(Function(a) a.Code = "WBC").ToList
        Assert.Equal(2, lstNew.Count)
        Assert.Equal(75D, lstNew.Sum(Function(a) a.NumberOfUnitsOwned(#10/31/2023#)))
        Assert.Equal(0D, objFirst.NumberOfUnitsOwned(#10/31/2023#) + objSecond.NumberOfUnitsOwned(#10/31/2023#))
        Assert.Equal(0D, Balance(objFirst.AccountNumber, #10/31/2023#) + Balance(objSecond.AccountNumber, #10/31/2023#))
        Assert.Equal(350D, lstNew.Sum(Function(a) Balance(a.AccountNumber, #10/31/2023#)))
        ' Each new lot is valued at its cost per unit (200 for 50 units, 150 for 25).
        Assert.Equal({4D, 6D}, lstNew.Select(Function(a) a.GetValueOn(#10/31/2023#).NewValue).OrderBy(Function(d) d).ToArray)
        Dim objRecord As ScripForScripRecord = Assert.Single(objEntity.ScripForScripCollection.Items.Cast(Of ScripForScripRecord))
        Assert.Equal(#10/2/2023#, CType(objEntity.TransactionCollection.GetObjectById(objRecord.TransactionID), Transaction).DateMarked)
    End Sub

    ''' <summary>Split / Consolidation opened on a new event for NAB on argDate.</summary>
    Private Function NewNabSplit(ByVal argDate As Date) As FrmSplitConsolidation
        Dim frm As New FrmSplitConsolidation
        frm.Show()
        Find(Of Button)(frm, "btnAddNew").PerformClick()
        Find(Of ComboBox)(frm, "cboAssetClass").SelectedItem = objEntity.AssetClassCollection.GetByTypeNumber("501")
        Find(Of ComboBox)(frm, "cboAssetCode").SelectedItem = "NAB"
        Find(Of DateControl)(frm, "dclDateOfEvent").DateValue = argDate
        Return frm
    End Function

    ''' <summary>Manage > Corporate Actions > Split / Consolidation.</summary>
    <Fact>
    Public Sub SplitMultipliesEachLotsUnitsAndDividesItsCostBase()
        Dim objFirst As FinancialStandard = BuyShares("NAB", #8/1/2022#, 100D, 2D)
        Dim objSecond As FinancialStandard = BuyShares("NAB", #9/1/2023#, 50D, 3D)
        Using frm As FrmSplitConsolidation = NewNabSplit(#10/2/2023#)
            ' A negative ratio is refused and set back to zero.
            AnswerDialogs(DialogResult.OK)
            Find(Of DecimalTextBox)(frm, "dtxRatio").Text = "-2"
            Assert.Equal("Negative Amount", lstCaptions.Last)
            Assert.Empty(Find(Of Panel)(frm, "pnlLines").Controls)
            ' A ratio of 1:0.5 splits each unit in two.
            Find(Of DecimalTextBox)(frm, "dtxRatio").Text = "0.5"
            Assert.Equal(2, Find(Of Panel)(frm, "pnlLines").Controls.Count)
            AnswerDialogs(DialogResult.Yes)
            Find(Of Button)(frm, "btnAdd").PerformClick()
        End Using

        Assert.Single(objEntity.SplitConsolidationCollection.Items)
        Assert.Equal(200D, objFirst.NumberOfUnitsOwned(#10/31/2023#))
        Assert.Equal(100D, objSecond.NumberOfUnitsOwned(#10/31/2023#))
        Assert.Equal(100D, objFirst.NumberOfUnitsOwned(#10/1/2023#))
        Assert.Equal(1D, objFirst.CostBasePerUnit)
        Assert.Equal(1.5D, objSecond.CostBasePerUnit)
        Assert.Equal(350D, Balance(objEntity.AssetClassCollection.GetByTypeNumber("501").GLAccountNumber, #10/31/2023#))
    End Sub

    ''' <summary>Manage > Corporate Actions > Demerger.</summary>
    <Fact>
    Public Sub DemergerMovesPartOfEachLotsCostToTheNewShares()
        Dim objFirst As FinancialStandard = BuyShares("NAB", #8/1/2022#, 100D, 2D)
        Dim objSecond As FinancialStandard = BuyShares("NAB", #9/1/2023#, 50D, 3D)
        ' A 1:2 consolidation first, so each lot holds fewer units than it was bought with.
        Using frm As FrmSplitConsolidation = NewNabSplit(#9/15/2023#)
            Find(Of DecimalTextBox)(frm, "dtxRatio").Text = "2"
            AnswerDialogs(DialogResult.Yes)
            Find(Of Button)(frm, "btnAdd").PerformClick()
        End Using
        Assert.Equal(50D, objFirst.NumberOfUnitsOwned(#10/1/2023#))
        Using frm As New FrmDemerger
            frm.Show()
            Find(Of Button)(frm, "btnAddNew").PerformClick()
            Find(Of DateControl)(frm, "dteDemerger").DateValue = #10/2/2023#
            Find(Of ComboBox)(frm, "cmbAssetClass").SelectedItem = objEntity.AssetClassCollection.GetByTypeNumber("501")
            Dim cmbAsset As ComboBox = Find(Of ComboBox)(frm, "cmbAsset")
            cmbAsset.SelectedItem = cmbAsset.Items.OfType(Of FinancialBlock).Single(Function(b) b.Code = "NAB")
            Find(Of TextBox)(frm, "txtCode").Text = "NABX"
            Find(Of TextBox)(frm, "txtName").Text = "NAB Spin-off"
            Find(Of DecimalTextBox)(frm, "txtUnitsReceived").Text = "30"
            ' Without the new shares' share of the value (VDEP): refused.
            AnswerDialogs(DialogResult.OK)
            Find(Of Button)(frm, "btnProcess").PerformClick()
            Assert.Equal("Demerger Details", lstCaptions.Last)
            Find(Of DecimalTextBox)(frm, "txtVDEP").Text = "20"
            ' "Demerger Confirmation", "Transactions Processed".
            AnswerDialogs(DialogResult.Yes, DialogResult.OK)
            Find(Of Button)(frm, "btnProcess").PerformClick()
        End Using

        Assert.Equal("Transactions Processed", lstCaptions.Last)
        Dim objRecord As DemergerRecord = Assert.Single(objEntity.DemergerCollection.Items.Cast(Of DemergerRecord))
        Assert.Equal(2, objRecord.InnerLines.Count)
        Dim lstNew As List(Of FinancialStandard) = Assets(Of FinancialStandard).Where(Function(a) a.Code = "NABX").ToList
        Assert.Equal(30D, lstNew.Sum(Function(a) a.NumberOfUnitsOwned(#10/31/2023#)))
        Assert.Equal(70D, lstNew.Sum(Function(a) Balance(a.AccountNumber, #10/31/2023#)))
        Assert.Equal(160D, Balance(objFirst.AccountNumber, #10/31/2023#))
        Assert.Equal(120D, Balance(objSecond.AccountNumber, #10/31/2023#))
        ' Each lot's share follows the units it holds on the day (50 and 25 of 75): 20 and 10
        ' new shares. The old lots keep their units; their cost base per unit carries the rest.
        Assert.Equal(New Decimal() {10D, 20D}, lstNew.Select(Function(a) Decimal.Round(a.NumberOfUnitsOwned(#10/31/2023#), 6)).OrderBy(Function(d) d).ToArray)
        ' The new shares are valued at their cost base per unit: 40 for 20 and 30 for 10.
        Assert.Equal(New Decimal() {2D, 3D}, lstNew.Select(Function(a) Decimal.Round(a.GetValueOn(#10/31/2023#).NewValue, 6)).OrderBy(Function(d) d).ToArray)
        Assert.Equal(50D, objFirst.NumberOfUnitsOwned(#10/31/2023#))
        Assert.Equal(3.2D, objFirst.CostBasePerUnit)
        Assert.Equal(4.8D, objSecond.CostBasePerUnit)
        ' The recorded demerger shows the shares it was made from.
        Using frm As New FrmDemerger
            frm.Show()
            Dim trvItems As TreeView = Find(Of TreeView)(frm, "trvItems")
            trvItems.SelectedNode = trvItems.Nodes(0).Nodes(0)
            Assert.Equal("NAB", CType(Find(Of ComboBox)(frm, "cmbAsset").SelectedItem, FinancialBlock).Code)
        End Using
    End Sub

    ''' <summary>Manage > Corporate Actions > Capital Return.</summary>
    <Fact>
    Public Sub CapitalReturnIsPaidIntoTheBankAndLowersEachLotsCostBase()
        Dim objFirst As FinancialStandard = BuyShares("NAB", #8/1/2022#, 100D, 2D)
        Dim objSecond As FinancialStandard = BuyShares("NAB", #9/1/2023#, 50D, 3D)
        Using frm As New FrmCapitalReturn
            frm.Show()
            Find(Of Button)(frm, "btnAddNew").PerformClick()
            Find(Of ComboBox)(frm, "cboAssetClass").SelectedItem = objEntity.AssetClassCollection.GetByTypeNumber("501")
            Find(Of ComboBox)(frm, "cboAssetCode").SelectedItem = "NAB"
            Find(Of DateControl)(frm, "dclDateOfEvent").DateValue = #10/2/2023#
            Find(Of RadioButton)(frm, "radRepaymentPerUnit").Checked = True
            Find(Of CurrencyBox)(frm, "cbxReturnPerUnit").DecimalValue = 0.3D
            Assert.Equal(2, Find(Of Panel)(frm, "pnlLines").Controls.Count)
            ' No bank account for the money returned: refused.
            AnswerDialogs(DialogResult.OK)
            Find(Of Button)(frm, "btnAdd").PerformClick()
            Assert.Equal("No Bank Account Selected", lstCaptions.Last)
            Find(Of ComboBox)(frm, "cboBanks").SelectedItem = objBank
            ' A return of nothing is refused too.
            Find(Of CurrencyBox)(frm, "cbxReturnPerUnit").DecimalValue = 0D
            AnswerDialogs(DialogResult.OK)
            Find(Of Button)(frm, "btnAdd").PerformClick()
            Assert.Equal("No Capital Return Lines", lstCaptions.Last)
            Find(Of CurrencyBox)(frm, "cbxReturnPerUnit").DecimalValue = 0.3D
            ' "Proceed?", "Transaction Processed."
            AnswerDialogs(DialogResult.Yes, DialogResult.OK)
            Find(Of Button)(frm, "btnAdd").PerformClick()
        End Using

        Assert.Equal("Transaction Processed.", lstCaptions.Last)
        Dim objRecord As CapitalReturnRecord = Assert.Single(objEntity.CapitalReturnCollection.Items.Cast(Of CapitalReturnRecord))
        Assert.Equal(2, objRecord.Lines.Count)
        Assert.Equal(1.7D, objFirst.CostBasePerUnit)
        Assert.Equal(2.7D, objSecond.CostBasePerUnit)
        Assert.Equal(170D, Balance(objFirst.AccountNumber, #10/31/2023#))
        Assert.Equal(135D, Balance(objSecond.AccountNumber, #10/31/2023#))
        Assert.Equal(-350D + 45D, objBank(#10/31/2023#))
    End Sub

End Class
