''' <summary>
''' One posting of the entity: dated, balanced line items with the details of the payment, receipt
''' or journal that made it. Process checks it and places it in CurrentEntity.TransactionCollection.
''' Template inherits it.
''' </summary>
<Serializable()> Public Class Transaction
    Inherits ManageInvestObjectBase

#Region "Transaction Properties"
    Private dteMarked As Date
    Property DateMarked() As Date
        Get
            Return dteMarked
        End Get
        Set(ByVal Value As Date)
            dteMarked = Value
        End Set
    End Property

    Private dteCreated As Date
    Property DateCreated() As Date
        Get
            Return dteCreated
        End Get
        Set(ByVal Value As Date)
            dteCreated = Value
        End Set
    End Property

    Private colLineItems As LineItemCollection
    ReadOnly Property LineItems() As LineItemCollection
        Get
            Return colLineItems
        End Get
    End Property

    Private strMemo As String = String.Empty
    Property Memo() As String
        Get
            Return strMemo
        End Get
        Set(ByVal Value As String)
            strMemo = Value
        End Set
    End Property

    Private enuType As TransactionType
    Property Type() As TransactionType
        Get
            Return enuType
        End Get
        Set(ByVal Value As TransactionType)
            enuType = Value
        End Set
    End Property

    ''' <summary>
    ''' The payment, receipt or journal type chosen on the form, e.g. "Purchase".
    ''' </summary>
    Private strPaymentReceiptJournalType As String = String.Empty
    Property PaymentReceiptJournalType() As String
        Get
            Return strPaymentReceiptJournalType
        End Get
        Set(ByVal Value As String)
            strPaymentReceiptJournalType = Value
        End Set
    End Property

    Private enuAdditionalInfoType As AdditionalInfoType
    Property AdditionalInfoType() As AdditionalInfoType
        Get
            Return enuAdditionalInfoType
        End Get
        Set(ByVal Value As AdditionalInfoType)
            enuAdditionalInfoType = Value
        End Set
    End Property

    Private strAdditionalInfoID As String
    Property AdditionalInfoID() As String
        Get
            Return strAdditionalInfoID
        End Get
        Set(ByVal Value As String)
            strAdditionalInfoID = Value
        End Set
    End Property

    Private strBusinessCardID As String
    Property BusinessCardID() As String
        Get
            Return strBusinessCardID
        End Get
        Set(ByVal Value As String)
            strBusinessCardID = Value
        End Set
    End Property

    Private strBankAccountID As String
    Property BankAccountID() As String
        Get
            Return strBankAccountID
        End Get
        Set(ByVal Value As String)
            strBankAccountID = Value
        End Set
    End Property

    Private strReferenceNumber As String
    Property ReferenceNumber() As String
        Get
            Return strReferenceNumber
        End Get
        Set(ByVal Value As String)
            strReferenceNumber = Value
        End Set
    End Property

    Private strDividendTagID As String
    Property DividendTagID() As String
        Get
            Return strDividendTagID
        End Get
        Set(ByVal Value As String)
            strDividendTagID = Value
        End Set
    End Property

    Private strTemplateName As String
    Property TemplateName() As String
        Get
            Return strTemplateName
        End Get
        Set(ByVal Value As String)
            strTemplateName = Value
        End Set
    End Property

    Private blnReversed As Boolean
    Property Reversed() As Boolean
        Get
            Return blnReversed
        End Get
        Set(ByVal Value As Boolean)
            blnReversed = Value
        End Set
    End Property

    Private blnProductOfReversal As Boolean
    Property IsProductOfReversal() As Boolean
        Get
            Return blnProductOfReversal
        End Get
        Set(ByVal Value As Boolean)
            blnProductOfReversal = Value
        End Set
    End Property

    Private blnYearEnd As Boolean
    Property IsYearEndTransaction() As Boolean
        Get
            Return blnYearEnd
        End Get
        Set(ByVal Value As Boolean)
            blnYearEnd = Value
        End Set
    End Property

    Private ObjTransactionLock As Object = New Object
#End Region

    Public Sub New()
        MyBase.New("TRN")
        colLineItems = New LineItemCollection
    End Sub

    'Added 1/25/06
    Public Function ContainsAsset(ByVal argAssetID As String) As Boolean
        ' Returns True at the first line whose AssetIDList holds argAssetID. Returns False when no
        ' line does, including when there are no lines; a line with no AssetIDList holds none.
        Dim itmLineItem As LineItem
        For Each itmLineItem In Me.LineItems.Items
            If Not itmLineItem.AssetIDList Is Nothing AndAlso itmLineItem.AssetIDList.Contains(argAssetID) Then Return True
        Next
        Return False
    End Function

    Public Function ContainsInvestor(ByVal argInvestorID As String) As Boolean
        Dim itmLineItem As LineItem
        For Each itmLineItem In Me.LineItems.Items
            If itmLineItem.InvestorID.Equals(argInvestorID) Then Return True
        Next
        Return False
    End Function

    Public Function NumberOfAssetSpecificLines() As Decimal
        Dim decCount As Decimal = 0
        Dim itmLineItem As LineItem
        For Each itmLineItem In Me.LineItems.Items
            ' A line counts once however many asset IDs it lists. A Nothing or empty AssetIDList
            ' means the line is not asset specific. The count comes back as a Decimal, so 3 such
            ' lines give 3D.
            If Not itmLineItem.AssetIDList Is Nothing AndAlso itmLineItem.AssetIDList.Count > 0 Then
                'Then we know this item is at least 1 asset specific.
                decCount += 1
            End If
        Next
        Return decCount
    End Function
    Public Sub AddLineItem(ByVal argLineItem As LineItem)
        ' The line is stamped with this transaction's ID before it joins the collection, so it
        ' records this transaction as its owner. Process stamps every line again once the
        ' transaction has its ID.
        argLineItem.OwnerTransactionID = Me.ID
        Me.LineItems.Add(argLineItem)
    End Sub

    Public Sub ClearLineItems()
        colLineItems = New LineItemCollection
    End Sub

    ''' <summary>
    ''' Determines whether a transaction is balanced.
    ''' </summary>
    ''' <returns>True if the transaction is balanced, false if not.</returns>
    Public Function IsBalanced() As Boolean
        ' The sums are compared with exact Decimal equality and no rounding tolerance. A
        ' transaction with no lines counts as balanced, since 0 equals 0. A line whose type is
        ' neither Debit nor Credit throws instead of returning False.
        Dim decTotalCredits As Decimal
        Dim decTotalDebits As Decimal
        Dim itmLineItem As LineItem
        For Each itmLineItem In Me.LineItems.Items
            If itmLineItem.LineItemType = LineItemType.Debit Then
                decTotalDebits += itmLineItem.Amount
            ElseIf itmLineItem.LineItemType = LineItemType.Credit Then
                decTotalCredits += itmLineItem.Amount
            Else
                Throw New Exception("This line item either has no type or has an illegal type")
            End If
        Next

        Return decTotalDebits.Equals(decTotalCredits)
    End Function

    ''' <summary>
    ''' The checks a transaction or template must pass before it is placed in its collection.
    ''' </summary>
    Protected Function CanBeProcessed() As Boolean
        'Recall, the smallest date allowed is the date the entity was formed.
        If Me.DateMarked < GlobalValues.CurrentEntity.DateFormed Then Return False

        'Now, we need to make sure that the date falls within the current period
        'if it does not, we should not process.
        If Me.DateMarked >= GlobalValues.CurrentEntity.StartOfPeriod AndAlso Me.DateMarked <= GlobalValues.CurrentEntity.EndOfPeriod Then
            'Do nothing, because everything is ok
        Else
            Return False
        End If
        'Don't change the marked date or the original date formed.

        'If the line contains a summary item, we need to not process.
        If Me.LineItems.ContainsSummary Then Return False

        'Need to check the balance before the transaction can be process.
        If Not Me.IsBalanced Then Return False

        ' Reached only after the formation-date check, the inclusive StartOfPeriod to EndOfPeriod
        ' check, the summary-line check and the balance check all pass.
        Return True
    End Function

    ''' <summary>
    ''' Places the transaction in CurrentEntity.TransactionCollection, which gives it its ID, then
    ''' stamps every line with that ID and posts it to its account. Any failed check returns False
    ''' before anything is changed.
    ''' </summary>
    Public Overridable Function Process() As Boolean
        If Not Me.CanBeProcessed Then Return False

        If GlobalValues.CurrentEntity.TransactionCollection.Add(Me) Is Nothing Then Return False
        Dim liItm As LineItem
        For Each liItm In Me.LineItems.Items
            liItm.OwnerTransactionID = Me.ID
            GlobalValues.CurrentEntity.AccountCollection.GetAccount(liItm.AccountNumber).Process(liItm)
        Next
        Return True
    End Function

    'Reverses a transaction by marking a new reversal transaction and marking this transaction as reversed.
    'Marking indicates the status and reason the reversal was created (enumerated type).
    'Also, marks the reversal as the product of a reversal for future reference.
    'Does no append the date to each line item memo because we cannot be certain of the memo. (This is a current limitation)
    'If the respective transactions are asset specificm it attaches the AssetID to the linetem
    'Copies information from the transaction to be reversed.
    'With argKeepDividendTag the reversal keeps the dividend or distribution tag, so it stays tied to that record.
    Public Function Reverse(ByVal argKeepDividendTag As Boolean) As Boolean

        'Create a new transaction to hold this reversal.
        Dim tnxReversedTransaction As New Transaction
        'Reverse the line items
        Dim liItm As LineItem
        ' The reversal is a plain Transaction, also for a Template. Each line keeps its account,
        ' amount, assets, investor, tax ID and flags, and only its type flips. Any type other than
        ' Debit becomes Debit.
        For Each liItm In Me.LineItems.Items
            'Set the new type as necessary - reverse it
            Dim newLineType As LineItemType
            If liItm.LineItemType = LineItemType.Debit Then
                newLineType = LineItemType.Credit
            Else
                newLineType = LineItemType.Debit
            End If
            Dim newLine As New LineItem(liItm.AccountNumber, liItm.Amount, newLineType, liItm.AssetIDList, liItm.InvestorID, liItm.TaxID, liItm.AutoGeneratedTax, liItm.AutoGeneratedBankLine)
            'Add it 
            tnxReversedTransaction.LineItems.Add(newLine)
        Next
        'Copy the rest of the information from the existing entity
        tnxReversedTransaction.BankAccountID = Me.BankAccountID
        tnxReversedTransaction.BusinessCardID = Me.BusinessCardID
        ' DateCreated is today, but DateMarked copies the original, so the reversal lands on the
        ' same accounting date.
        tnxReversedTransaction.DateCreated = Today
        tnxReversedTransaction.DateMarked = Me.DateMarked
        ' For ID TRN00012 with memo Rent, the memo reads "Reversal for: TRN00012 - Rent".
        tnxReversedTransaction.Memo = "Reversal for: " & Me.ID & " - " & Me.Memo
        tnxReversedTransaction.PaymentReceiptJournalType = Me.PaymentReceiptJournalType
        'Must put an asterisk in front of the check number for clarity
        tnxReversedTransaction.ReferenceNumber = "*" & Me.ReferenceNumber
        tnxReversedTransaction.Type = Me.Type
        ' A year-end reversal must drop out of the balances that leave year-end transactions out.
        tnxReversedTransaction.IsYearEndTransaction = Me.IsYearEndTransaction
        If argKeepDividendTag Then tnxReversedTransaction.DividendTagID = Me.DividendTagID

        'Process the reversed transaction
        If tnxReversedTransaction.Process() Then
            ' This transaction is flagged Reversed and gets " (Reversed)" on its memo only when the
            ' reversal processes. On False, Reverse leaves its flags and memo as they were.
            Me.Reversed = True
            Me.Memo = Me.Memo & " (Reversed)"
            tnxReversedTransaction.IsProductOfReversal = True
            Return True
        Else
            Return False
        End If
        'The transaction cannot be processed into the designated transaction collection.
    End Function

    'Calculates the total amount of the transaction
    'The total amount should be the sum of all the debit ACCOUNT line item amounts.
    'Added 9/09/08
    Public ReadOnly Property TotalAmount() As Decimal
        Get
            'Calculate the total amount
            Dim decTotalAmount As Decimal = 0
            ' Only debit lines count, so for a balanced transaction this also equals the credit
            ' total. Example: debits of 300 and 200 with a 500 credit give 500.
            Dim liItmLineItem As LineItem
            For Each liItmLineItem In Me.LineItems.Items
                If liItmLineItem.LineItemType = LineItemType.Debit Then
                    'Alters the grand total based on this amount
                    decTotalAmount += liItmLineItem.Amount
                End If
            Next
            Return decTotalAmount
        End Get
    End Property

    'Added 3/20/06
    Public Shared Function IsSignificantlyDifferent(ByVal argTransOne As Transaction, ByVal argTransTwo As Transaction) As Boolean

        'Check type
        If Not (argTransOne.Type = argTransTwo.Type) Then
            'Then they are different
            Return True
        End If

        'Check dates
        If Not argTransOne.DateMarked.Date.Equals(argTransTwo.DateMarked.Date) Then
            'Then they are different
            Return True
        End If

        'Check total amounts
        If Not (argTransOne.TotalAmount = argTransTwo.TotalAmount) Then
            'Then they are different
            Return True
        End If

        'Check payment/receipt journal types
        If Not argTransOne.PaymentReceiptJournalType.Equals(argTransTwo.PaymentReceiptJournalType) Then
            'Then they are different
            Return True
        End If

        'Go thru each line item in transaction one and check it at least once against the line items in transaction two
        'Store a list of lines already checked off
        Dim arlLineItemsChecked As New ArrayList
        Dim liItmOne As LineItem
        For Each liItmOne In argTransOne.LineItems.Items
            Dim blnLineItemMatch As Boolean = False
            'Check the entire transaction for a match
            Dim liItmTwo As LineItem
            For Each liItmTwo In argTransTwo.LineItems.Items
                'Then check this item.
                If Not arlLineItemsChecked.Contains(liItmTwo) Then
                    'This item wasnt checked yet, so check it vs. the original
                    'To check this item, I temporarily declare it with LinItmOne.
                    ' Bank and tax lines have no AssetIDList, so the lists are compared by their
                    ' IDs, a missing list counting as an empty one.
                    With liItmOne
                        If .AccountNumber.Equals(liItmTwo.AccountNumber) AndAlso _
                        .Amount = liItmTwo.Amount AndAlso _
                        String.Join(",", If(.AssetIDList, New ArrayList).ToArray) = String.Join(",", If(liItmTwo.AssetIDList, New ArrayList).ToArray) AndAlso _
                        .AutoGeneratedTax = liItmTwo.AutoGeneratedTax AndAlso _
                        .InvestorID.Equals(liItmTwo.InvestorID) AndAlso _
                        .LineItemType = liItmTwo.LineItemType AndAlso _
                        .TaxID.Equals(liItmTwo.TaxID) Then
                            'They are a match.
                            'Cread an arraylist of all commonly matched items.
                            arlLineItemsChecked.Add(liItmTwo)
                            'Signify a match.
                            blnLineItemMatch = True
                        End If
                    End With
                End If
                'Only execute the IsSignificantlyDifferent if a match is not initially found
                'satisfy the greater than or equal condition so an item that occurs more than once in item one
                'is single checked off not more than once. 
                If blnLineItemMatch Then Exit For
            Next

            If Not blnLineItemMatch Then
                'Then no match was found for a specific line item
                Return True
            End If
        Next

        'Otherwise, the loop ends and we had no line items that were not matched
        Return False
    End Function

    'Added 3/28/06
    Public Overrides Function ToString() As String
        'Display the transaction as unique items
        Dim strToRet As String = Me.ID & " " & Me.DateMarked & " Total Amount: " & FormatAsLocalCurrency(Me.TotalAmount, 2)

        ' Both prefixes can apply. PR is prepended last, giving for example "(PR)(R)TRN00012 ...".
        If Me.Reversed Then strToRet = "(R)" & strToRet
        If Me.IsProductOfReversal Then strToRet = "(PR)" & strToRet
        Return strToRet
    End Function

    'Added 11/10/09
    Public Function FullDisplayString() As String
        'Return the string showing all information about a transaction

        'Sort all the line items by their type
        ' Items returns a new list on every call, so the sorted copy is kept and listed; the
        ' stored line order stays as it is.
        Dim arlLines As ArrayList = Me.LineItems.Items
        arlLines.Sort(New LineItemComparer)

        Dim sbToRet As New System.Text.StringBuilder
        'Insert all the information from each line
        Dim liItm As LineItem
        For Each liItm In arlLines
            If liItm.LineItemType = LineItemType.Debit Then
                ' Credit lines get five leading spaces, which sets them apart from debit lines.
                sbToRet.Append("Debit ")
            Else : sbToRet.Append("     Credit ")
            End If

            Dim acctOfInterest As Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(liItm.AccountNumber)
            sbToRet.Append(liItm.AccountNumber & " " & acctOfInterest.Name & "   " & FormatAsLocalCurrency(liItm.Amount, 2) & vbNewLine)
        Next
        Return sbToRet.ToString
    End Function


#Region "Nested class to perform comparisons"
    ''' <summary>
    ''' Orders lines only by the numeric value of LineItemType, so the enum's member order decides
    ''' which type comes first. Lines of the same type compare as equal, so their relative order is
    ''' not fixed.
    ''' </summary>
    Public Class LineItemComparer
        Implements IComparer

        ''' <summary>
        ''' Both arguments must be LineItem, or CType throws InvalidCastException.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            'Compares the priority enumerated type (memembers are defined in increasing order of priority
            Dim item1 As LineItem = CType(x, LineItem)
            Dim item2 As LineItem = CType(y, LineItem)
            Return item1.LineItemType.CompareTo(item2.LineItemType)
        End Function
    End Class
#End Region


#Region "Reporting Properties"

    'Added 7/30/10
    Public ReadOnly Property NetCashMovement() As Decimal
        'Must calculate the total cash movement

        Get
            ' Returns bank debits minus bank credits, so a positive result is cash in and a
            ' negative one is cash out. Example: a 1,000 debit and a 250 credit to bank accounts
            ' give 750. A transaction with no bank lines gives 0.
            Dim decTotalCashDebits As Decimal = 0
            Dim decTotalCashCredits As Decimal = 0

            'List the account numbers of the bank accounts
            Dim arlBankAccountList As New ArrayList
            Dim bnkAccount As BankAccount
            For Each bnkAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
                arlBankAccountList.Add(bnkAccount.GLAccountNumber)
            Next

            'Check only account numbers that match the bank accounts
            'Total them up. 
            Dim liItm As LineItem
            For Each liItm In Me.LineItems.Items
                ' Lines are matched against the GLAccountNumber of every bank account of the
                ' current entity, the same test MergeBankLines uses.
                If arlBankAccountList.Contains(liItm.AccountNumber) Then
                    'Then it is a match, now check the type
                    If liItm.LineItemType = LineItemType.Debit Then
                        decTotalCashDebits += liItm.Amount
                    Else : decTotalCashCredits += liItm.Amount
                    End If
                End If
            Next
            'Return the total
            Return decTotalCashDebits - decTotalCashCredits
        End Get
    End Property

#End Region
End Class
