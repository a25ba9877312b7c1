Imports System.Globalization
Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' The asset jobs (A1-A16): each screen is opened the way its menu entry opens it, filled in as a
''' user would, and its result checked in the asset, the ledger and the entity. The entity is built
''' by the create-entity wizard's code from the shipped defaults (en-AU, Individual).
''' </summary>
Public Class AssetJobsTests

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
        objEntity.StartOfPeriod = #7/1/2023#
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
    ''' captions.
    ''' </summary>
    Private ReadOnly lstCaptions As New List(Of String)

    Private Sub AnswerDialogs(ByVal ParamArray argAnswers() As DialogResult)
        Dim qAnswers As New Queue(Of DialogResult)(argAnswers)
        Dim lstAnswered As New List(Of Form)
        Dim tmrAnswer As New System.Windows.Forms.Timer
        tmrAnswer.Interval = 50
        AddHandler tmrAnswer.Tick, Sub()
                                       For Each frmOpen As Form In Application.OpenForms
                                           If frmOpen.Modal AndAlso Not lstAnswered.Contains(frmOpen) Then
                                               lstAnswered.Add(frmOpen)
                                               lstCaptions.Add(frmOpen.Text)
                                               frmOpen.DialogResult = qAnswers.Dequeue()
                                               If qAnswers.Count = 0 Then tmrAnswer.Stop()
                                               Exit For
                                           End If
                                       Next
                                   End Sub
        tmrAnswer.Start()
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

    Private Function Assets(Of T)() As List(Of T)
        Return objEntity.AssetCollection.Items.OfType(Of T).ToList
    End Function

    ''' <summary>A1: Manage > Add or Manage Assets > Financial Assets > 501 - Australian Shares.</summary>
    <Fact>
    Public Sub A1_StandardAssetPurchasesPostThroughTheBankAndShowInTheAssetsHistory()
        Using frm As New FrmAddManageFinancialStandard
            frm.AssetClassNumber = "501"
            frm.Show()
            Find(Of Button)(frm, "btnAddNew").PerformClick()
            Find(Of TextBox)(frm, "txtShortName").Text = "ABC"
            Find(Of DateControl)(frm, "dtePurchase").DateValue = #8/1/2023#
            Find(Of DecimalTextBox)(frm, "dtxNumberOfUnits").Text = "100"
            ' The code is left empty: the form refuses.
            AnswerDialogs(DialogResult.OK)
            Find(Of Button)(frm, "btnAdd").PerformClick()
            Assert.Empty(Assets(Of FinancialStandard))
            Assert.Equal("Blank Code", lstCaptions.Last)

            Find(Of TextBox)(frm, "txtCode").Text = "ABC"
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
            Assert.Equal(40D, CDec(objFirst.OwnershipTable(objPartner.ID)))
            Assert.Equal(222D, Balance(objFirst.AccountNumber, #8/31/2023#))
            Assert.Equal(-222D, objBank(#8/31/2023#))
            Dim objPurchase As Transaction = Assert.Single(objEntity.TransactionCollection.Items.Cast(Of Transaction))
            Assert.Equal(TransactionType.CashPayment, objPurchase.Type)
            Assert.Equal(objFirst.ID, objPurchase.AdditionalInfoID)

            ' A second lot of the same code, through "Add More ABC", as a journal.
            SelectAssetNode(Find(Of TreeView)(frm, "trvItems"), objFirst)
            ClickLink(Find(Of LinkLabel)(frm, "LnkAddMore"))
            Assert.Equal("ABC", Find(Of TextBox)(frm, "txtCode").Text)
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
        End Using
    End Sub

End Class
