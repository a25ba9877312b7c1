Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' The posting model: Transaction.Process and its refusals, Reverse, the Boolean selector of
''' TransactionCollection, templates, and an entity with transactions saved and opened again the
''' way the program does it (Controller, BinaryFormatter).
''' </summary>
Public Class ModelTests

    Private ReadOnly objEntity As Entity
    Private ReadOnly objBank As BankAccount

    Public Sub New()
        objEntity = New Entity
        objEntity.Name = "Model Test"
        objEntity.CultureInfo = New Globalization.CultureInfo("en-AU")
        objEntity.DateFormed = #1/1/2020#
        objEntity.StartOfPeriod = #7/1/2023#
        objEntity.EndOfPeriod = #6/30/2024#
        GlobalValues.CurrentEntity = objEntity
        objEntity.AccountCollection.Add(New Account("11010", "", "Cash at Bank", AccountType.Asset, True))
        objEntity.AccountCollection.Add(New Account("41010", "", "Dividends Received", AccountType.Income, False))
        objEntity.AccountCollection.Add(New Account("51000", "", "Bank Fees", AccountType.Expense, False))
        objBank = New BankAccount("Test Bank", "123", "Main", "", "", "", "")
        objEntity.BankAccountCollection.Add(objBank)
    End Sub

    Private Function Receipt(ByVal argDate As Date, ByVal argDebit As Decimal, ByVal argCredit As Decimal, Optional ByVal argCreditAccount As String = "41010") As Transaction
        Dim objTransaction As New Transaction
        objTransaction.DateCreated = Today
        objTransaction.DateMarked = argDate
        objTransaction.Type = TransactionType.CashReceipt
        objTransaction.PaymentReceiptJournalType = "Dividend"
        objTransaction.Memo = "Dividend"
        objTransaction.BankAccountID = objBank.ID
        objTransaction.AddLineItem(New LineItem(objBank.GLAccountNumber, argDebit, LineItemType.Debit, Nothing, "", "", False, True))
        objTransaction.AddLineItem(New LineItem(argCreditAccount, argCredit, LineItemType.Credit))
        Return objTransaction
    End Function

    <Fact>
    Public Sub ProcessPostsABalancedTransactionToTheEntityAndItsLedger()
        Dim objReceipt As Transaction = Receipt(#8/15/2023#, 100D, 100D)

        Assert.True(objReceipt.Process())

        Assert.Same(objReceipt, objEntity.TransactionCollection.GetObjectById(objReceipt.ID))
        Assert.StartsWith("TRN", objReceipt.ID)
        For Each objLine As LineItem In objReceipt.LineItems.Items
            Assert.Equal(objReceipt.ID, objLine.OwnerTransactionID)
        Next
        Assert.Equal(100D, objBank(#8/31/2023#))
        Assert.Equal(0D, objBank(#8/14/2023#))
        Assert.Equal(100D, objEntity.AccountCollection.GetAccount("41010").BalanceOn(#8/31/2023#))
        Assert.Equal(100D, objReceipt.NetCashMovement)
    End Sub

    <Fact>
    Public Sub PurchaseOfASharePostsItsCostToTheAssetAccountAndCreditsTheBank()
        objEntity.AccountCollection.Add(New Account("13010", "", "Shares", AccountType.Asset, False))
        Dim objShare As New FinancialStandard("501", True)
        objShare.AccountNumber = "13010"
        objShare.PurchaseDate = #8/1/2023#
        objShare.CostPerUnit = 2D
        objShare.NumberOfUnitsPurchased = 100D
        objShare.BrokerageFee = 20D

        Assert.True(AssetPurchaseHelper.CreatePurchaseTransaction(TransactionType.CashPayment, objShare, objBank, False))

        Dim objPurchase As Transaction = Assert.Single(objEntity.TransactionCollection.Items)
        Assert.Equal(AdditionalInfoType.AssetPurchase, objPurchase.AdditionalInfoType)
        Assert.Equal(220D, objEntity.AccountCollection.GetAccount("13010").BalanceOn(#8/31/2023#))
        Assert.Equal(-220D, objBank(#8/31/2023#))
    End Sub

    <Theory>
    <InlineData("unbalanced")>
    <InlineData("after the period")>
    <InlineData("before the period")>
    <InlineData("before the entity was formed")>
    <InlineData("summary account")>
    Public Sub ProcessRefusesAndPostsNothing(ByVal argCase As String)
        Dim objReceipt As Transaction
        Select Case argCase
            Case "unbalanced" : objReceipt = Receipt(#8/15/2023#, 100D, 90D)
            Case "after the period" : objReceipt = Receipt(#7/1/2024#, 100D, 100D)
            Case "before the period" : objReceipt = Receipt(#6/30/2023#, 100D, 100D)
            Case "before the entity was formed"
                objEntity.DateFormed = #9/1/2023#
                objReceipt = Receipt(#8/15/2023#, 100D, 100D)
            Case Else : objReceipt = Receipt(#8/15/2023#, 100D, 100D, "11010")
        End Select

        Assert.False(objReceipt.Process())

        Assert.Empty(objEntity.TransactionCollection.Items)
        Assert.Equal(0D, objBank(#6/30/2024#))
    End Sub

    <Fact>
    Public Sub ReversePostsTheOppositeLinesAndMarksBothTransactions()
        Dim objReceipt As Transaction = Receipt(#8/15/2023#, 100D, 100D)
        objReceipt.DividendTagID = "DVD00001"
        objReceipt.Process()

        Assert.True(objReceipt.Reverse(True))

        Assert.True(objReceipt.Reversed)
        Assert.Equal("Dividend (Reversed)", objReceipt.Memo)
        Dim objReversal As Transaction = objEntity.TransactionCollection.Items.Cast(Of Transaction).Single(Function(t) t.IsProductOfReversal)
        Assert.Equal(objReceipt.DateMarked, objReversal.DateMarked)
        Assert.Equal("DVD00001", objReversal.DividendTagID)
        Assert.Equal(LineItemType.Credit, objReversal.LineItems.Items.Cast(Of LineItem).Single(Function(l) l.AccountNumber = objBank.GLAccountNumber).LineItemType)
        Assert.Equal(0D, objBank(#8/31/2023#))
        Assert.Equal(0D, objEntity.AccountCollection.GetAccount("41010").BalanceOn(#8/31/2023#))

        ' Without the flag the reversal is not tied to the dividend record.
        Dim objSecond As Transaction = Receipt(#9/15/2023#, 50D, 50D)
        objSecond.DividendTagID = "DVD00002"
        objSecond.Process()
        Assert.True(objSecond.Reverse(False))
        Assert.Null(objEntity.TransactionCollection.Items.Cast(Of Transaction).Single(Function(t) t.Memo.StartsWith("Reversal for: " & objSecond.ID)).DividendTagID)
    End Sub

    <Fact>
    Public Sub ReverseFailsAndLeavesTheTransactionWhenItsDateHasLeftThePeriod()
        Dim objReceipt As Transaction = Receipt(#8/15/2023#, 100D, 100D)
        objReceipt.Process()
        objEntity.StartOfPeriod = #7/1/2024#
        objEntity.EndOfPeriod = #6/30/2025#

        Assert.False(objReceipt.Reverse(True))

        Assert.False(objReceipt.Reversed)
        Assert.Equal("Dividend", objReceipt.Memo)
        Assert.Single(objEntity.TransactionCollection.Items)
    End Sub

    <Fact>
    Public Sub SelectorFalseLeavesOutYearEndTransactionsAndTheirReversals()
        Dim objReceipt As Transaction = Receipt(#8/15/2023#, 100D, 100D)
        objReceipt.Process()
        Dim objYearEnd As Transaction = Receipt(#6/30/2024#, 30D, 30D)
        objYearEnd.IsYearEndTransaction = True
        objYearEnd.Process()
        objYearEnd.Reverse(True)

        Assert.Equal(3, objEntity.TransactionCollection(True).Count)
        Assert.Equal(objReceipt, Assert.Single(objEntity.TransactionCollection(False)))
        Assert.Equal(100D, objEntity.AccountCollection.GetAccount("41010").BalanceOn(#6/30/2024#, False))
    End Sub

    <Fact>
    Public Sub TemplateProcessKeepsTheTemplateOutOfTheLedger()
        Dim objTemplate As New Template
        objTemplate.Name = "Bank fees"
        objTemplate.DateMarked = #8/15/2023#
        objTemplate.AddLineItem(New LineItem("51000", 10D, LineItemType.Debit))
        objTemplate.AddLineItem(New LineItem(objBank.GLAccountNumber, 10D, LineItemType.Credit))

        Assert.True(objTemplate.Process())

        Assert.StartsWith("TMP", objTemplate.ID)
        Assert.Same(objTemplate, Assert.Single(objEntity.TemplateCollection.Items))
        Assert.Empty(objEntity.TransactionCollection.Items)
        Assert.Equal(0D, objBank(#8/31/2023#))
    End Sub

    <Fact>
    Public Sub IsSignificantlyDifferentComparesReceiptsWithBankLines()
        Assert.False(Transaction.IsSignificantlyDifferent(Receipt(#8/15/2023#, 100D, 100D), Receipt(#8/15/2023#, 100D, 100D)))
        Assert.True(Transaction.IsSignificantlyDifferent(Receipt(#8/15/2023#, 100D, 100D), Receipt(#8/15/2023#, 120D, 120D)))
    End Sub

    <Fact>
    Public Sub AccountCollectionKeepsOneEntryPerAccountThroughAddAndUpdate()
        Dim intCount As Integer = objEntity.AccountCollection.Items.Count
        Assert.ThrowsAny(Of Exception)(Sub() objEntity.AccountCollection.Add(New Account("51000", "", "Fees again", AccountType.Expense, False)))
        Assert.Equal(intCount, objEntity.AccountCollection.Items.Count)

        ' A renamed account is listed under its new name only.
        Dim objFees As Account = objEntity.AccountCollection.GetAccount("51000")
        objFees.Name = "Bank Charges"
        Assert.True(objEntity.AccountCollection.Update(objFees))
        Assert.Same(objFees, objEntity.AccountCollection.HashTable("51000 : Bank Charges"))
        Assert.False(objEntity.AccountCollection.HashTable.ContainsKey("51000 : Bank Fees"))
        ' A sub-account numbered "00", digits its parent's number holds, is added as 51000-00.
        objEntity.AccountCollection.Add(New Account("51000", "00", "Card Fees", AccountType.Expense, False))
        Assert.Equal("Card Fees", objEntity.AccountCollection.GetAccount("51000-00").Name)
    End Sub

    <Fact>
    Public Sub SavedEntityOpensWithItsTransactionsAndLedger()
        Dim objReceipt As Transaction = Receipt(#8/15/2023#, 100D, 100D)
        objReceipt.Process()
        Dim strFolder As String = Path.Combine(Path.GetTempPath(), "AppTests-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(strFolder)
        GlobalValues.EntitySourceFolder = strFolder
        GlobalValues.EntityFileName = "Model Test.minv"

        Controller.SaveCurrentEntity(False)
        Dim intWait As Integer = 0
        While Not Controller.SafeToExit AndAlso intWait < 200
            Threading.Thread.Sleep(50)
            intWait += 1
        End While
        Assert.True(Controller.SafeToExit)
        ' Saving on exit to a folder that is gone shows why and ends with an error, not a wait that never ends.
        GlobalValues.EntitySourceFolder = Path.Combine(strFolder, "Gone")
        Using dlg As New Dialogs()
            Dim tskExit As Threading.Tasks.Task = Threading.Tasks.Task.Run(Sub() Controller.SaveCurrentEntity(True))
            Dim datGiveUp As Date = Now.AddSeconds(5)
            While Not tskExit.IsCompleted AndAlso Now < datGiveUp
                Application.DoEvents()
            End While
            Assert.IsType(Of IOException)(Assert.Throws(Of AggregateException)(Function() tskExit.Wait(0)).InnerException)
            ' So does the wait of FrmMain.CloseEntity when the entity is switched.
            Controller.SaveCurrentEntity(False)
            Dim tskSwitch As Threading.Tasks.Task = Threading.Tasks.Task.Run(Sub()
                                                                                  While Not Controller.SafeToExit()
                                                                                  End While
                                                                              End Sub)
            datGiveUp = Now.AddSeconds(5)
            While Not tskSwitch.IsCompleted AndAlso Now < datGiveUp
                Application.DoEvents()
            End While
            Assert.IsType(Of IOException)(Assert.Throws(Of AggregateException)(Function() tskSwitch.Wait(0)).InnerException)
            ' A save that fails is told to the user, not only written to the console.
            Assert.Equal({"Save Error", "Save Error"}, dlg.Seen)
        End Using
        Dim objLoaded As Entity = Controller.LoadEntity(New EntityDefinition("Model Test", strFolder & "\" & "Model Test.minv"))
        ' A file holding a type that no entity holds (here in an account's tag) is refused, not built.
        objEntity.AccountCollection.GetAccount("11010").Tag = New Text.StringBuilder("note")
        Controller.SaveCurrentEntityAs(strFolder, "Tagged.minv")
        Using New Dialogs()
            Assert.Null(DataController.LoadEntityFromFile(Path.Combine(strFolder, "Tagged.minv")))
        End Using
        Directory.Delete(strFolder, True)

        GlobalValues.CurrentEntity = objLoaded
        Dim objLoadedReceipt As Transaction = objLoaded.TransactionCollection.GetObjectById(objReceipt.ID)
        Assert.Equal(#8/15/2023#, objLoadedReceipt.DateMarked)
        Assert.Equal(100D, objLoadedReceipt.TotalAmount)
        Dim objLoadedBank As BankAccount = objLoaded.BankAccountCollection.Items(0)
        Assert.Equal(100D, objLoadedBank(#8/31/2023#))
        Dim objNext As Transaction = Receipt(#9/1/2023#, 5D, 5D)
        Assert.True(objNext.Process())
        Assert.NotEqual(objReceipt.ID, objNext.ID)
    End Sub

End Class
