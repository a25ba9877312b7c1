''' <summary>
''' Tracks a Transaction that repeats on a calendar. A CalendarTransaction holds one Transaction and
''' three date lists (scheduled, processed and cancelled); Schedule fills the scheduled list from a
''' Frequency, and Check and PerformTransaction look dates up in those lists.
''' CalendarTransactionCollection scans each item's scheduled dates to pick out the transactions due
''' on a given date, or on or before today. Several IComparer classes sort Transactions by amount,
''' date or ID, and sort LineItems by type. LineItem and LineItemCollection hold account postings
''' and look up account and owner details through CurrentEntity each time they are called, and
''' PredefinedTransaction pairs a trimmed name with a Transaction.
''' </summary>
<Serializable> Public Class CalendarTransaction
    Inherits ManageInvestObjectBase
    Implements ICloneable

    Private CalTransaction As Transaction
    Private CalTransStartDate As Date
    ''' <summary>
    ''' Filled by Schedule. PerformTransaction also moves a date here from the cancelled list when
    ''' the user confirms it.
    ''' </summary>
    Private CalScheduledTransOnDates As New ArrayList
    ''' <summary>
    ''' If a date is in this list, PerformTransaction throws for that date before it checks anything
    ''' else.
    ''' </summary>
    Private CalProcessedTransOnDates As New ArrayList
    Private CalCancelledTransOnDates As New ArrayList
    Private CalTransStopDate As Date
    Private CalFrequencyNumber As Long
    Private CalFrequencyString As String

    Private ObjTransactionLock As New Object

    Public Property FrequencyNumber() As Long
        Get
            Return CalFrequencyNumber
        End Get
        Set(ByVal Value As Long)
            CalFrequencyNumber = Value
        End Set
    End Property

    Public Property FrequencyString() As String
        Get
            Return CalFrequencyString
        End Get
        Set(ByVal Value As String)
            CalFrequencyString = Value
        End Set
    End Property

    Public Property StartDate() As Date
        Get
            Return CalTransStartDate
        End Get
        Set(ByVal Value As Date)
            CalTransStartDate = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter returns the stored list itself, not a copy, so callers that add or remove entries
    ''' change this object's schedule directly.
    ''' </summary>
    Public Property ScheduledOnDates() As ArrayList
        Get
            Return CalScheduledTransOnDates
        End Get
        Set(ByVal Value As ArrayList)
            CalScheduledTransOnDates = Value
        End Set
    End Property

    Public Property CancelledOnDates() As ArrayList
        Get
            Return CalCancelledTransOnDates
        End Get
        Set(ByVal Value As ArrayList)
            CalCancelledTransOnDates = Value
        End Set
    End Property

    Public Property ProcessedOnDates() As ArrayList
        Get
            Return CalProcessedTransOnDates
        End Get
        Set(ByVal Value As ArrayList)
            CalProcessedTransOnDates = Value
        End Set
    End Property

    Public Property StopDate() As Date
        Get
            Return CalTransStopDate
        End Get
        Set(ByVal Value As Date)
            CalTransStopDate = Value
        End Set
    End Property

    Public Property Transaction() As Transaction
        Get
            Return CalTransaction
        End Get
        Set(ByVal Value As Transaction)
            CalTransaction = Value
        End Set
    End Property

    Public ReadOnly Property TransactionType() As String
        Get
        End Get
    End Property

    Public Sub New()
        MyBase.New("CAT")
        CalScheduledTransOnDates = New ArrayList
        CalProcessedTransOnDates = New ArrayList
        CalCancelledTransOnDates = New ArrayList
    End Sub

    Public Sub New(ByVal ObjTrans As Transaction, ByVal DatStartDate As Date, ByVal DatStopDate As Date)
        MyBase.New("CAT")
        CalScheduledTransOnDates = New ArrayList
        CalProcessedTransOnDates = New ArrayList
        CalCancelledTransOnDates = New ArrayList
        Transaction = ObjTrans
        StartDate = DatStartDate
        StopDate = DatStopDate
    End Sub

    ''' <summary>
    ''' Compares only the date part of each scheduled entry with the date part of DateToCheck, so
    ''' time of day is ignored. For example, a schedule entry at 10 March 09:00 matches a check for
    ''' 10 March 17:00. If nothing matches, or the list is empty, the function ends without a Return
    ''' and yields the Boolean default, False.
    ''' </summary>
    Public Function Check(ByVal DateToCheck As Date) As Boolean
        Dim objScheduledDate As Date
        Dim objScheduledDateEnum As IEnumerator
        Dim objScheduledDateAsDate As Date

        objScheduledDateEnum = ScheduledOnDates.GetEnumerator
        While objScheduledDateEnum.MoveNext
            objScheduledDate = CType(objScheduledDateEnum.Current, Date)
            objScheduledDateAsDate = objScheduledDate.Date
            If objScheduledDateAsDate.Equals(DateToCheck.Date) Then
                Return True
            End If
        End While
    End Function

    ''' <summary>
    ''' Adds StartDate and then one date per step until a step reaches or passes StopDate, and then
    ''' drops that last step. For example, a start of 10 January, a stop of 10 April and a one-month
    ''' Frequency give 10 Jan, 10 Feb, 10 Mar and 10 Apr; 10 Apr fails the loop test and is removed.
    ''' Appends to any dates already in the list.
    ''' </summary>
    Public Sub Schedule(ByVal Frequency As Frequency, ByVal StopDate As Date)
        Dim objScheduleDate As Date
        Dim dblIncrementFactor As Double

        ' The first entry keeps StartDate's time of day. Later entries are built from
        ' StartDate.Date, so they fall at midnight.
        objScheduleDate = StartDate
        ScheduledOnDates.Add(StartDate)
        dblIncrementFactor = 1
        ' Step n is StartDate plus n times each Frequency part, not the previous date plus one
        ' step. So a 31 January start with monthly steps gives 29 February in a leap year and then
        ' 31 March, instead of sliding to the 29th for good.
        While objScheduleDate < StopDate
            objScheduleDate = StartDate.Date.AddMonths(Frequency.Months * dblIncrementFactor)
            objScheduleDate = objScheduleDate.Date.AddDays(Frequency.Days * dblIncrementFactor)
            ' Each date is counted from StartDate, with years added before the date is recorded.
            objScheduleDate = objScheduleDate.AddYears(Frequency.Years * dblIncrementFactor)
            ScheduledOnDates.Add(objScheduleDate)
            dblIncrementFactor += 1
        End While
        ' Removes the one date that ended the loop. If StartDate is already on or after StopDate,
        ' the loop never runs and this removes StartDate itself.
        ScheduledOnDates.RemoveAt(ScheduledOnDates.Count - 1)
    End Sub

    Public Sub PerformTransaction(ByVal ArgDate As Date)
        ' ArrayList.Contains uses Date equality, so ArgDate must match a stored entry down to the
        ' time of day. Check, by contrast, ignores the time.
        If ProcessedOnDates.Contains(ArgDate) Then
            Throw New Exception(Nothing)
        ElseIf CancelledOnDates.Contains(ArgDate) Then
            'execute transaction on this date
            If MessageBox.Show("Process: " & FormatDateAsString(ArgDate), Nothing, MessageBoxButtons.YesNo) <> DialogResult.Yes Then
                Exit Sub
            Else
                ' After the user confirms, the date leaves the cancelled list and joins the
                ' scheduled list, so the check below then shows the processing message.
                CancelledOnDates.Remove(ArgDate)
                ScheduledOnDates.Add(ArgDate)
            End If
        End If

        ' Reached for dates that were never cancelled and for cancelled dates the user has just
        ' confirmed. A date that is in no list does nothing.
        If ScheduledOnDates.Contains(ArgDate) Then
            MessageBox.Show("Processing: " & FormatDateAsString(ArgDate))
        End If
    End Sub

    Public Function Clone() As Object Implements ICloneable.Clone
    End Function
End Class

<Serializable> Public Class CalendarTransactionCollection
    Inherits ManageInvestCollectionBase

    Private ObjTransactionLock As New Object

    Public Sub New()
        MyBase.New("CAT", 5)
    End Sub

    Public Overrides Function Add(ByVal Obj As ManageInvestObjectBase) As ManageInvestObjectBase
        ' Forwards unchanged to the base collection.
        Return MyBase.Add(Obj)
    End Function

    ''' <summary>
    ''' Has two modes. With ArgIncludeEarlier False, it returns transactions whose schedule holds
    ''' exactly ArgDate, time included. Otherwise it returns each transaction with any scheduled
    ''' date on or before today, once each.
    ''' </summary>
    Public Function GetByScheduledDate(ByVal ArgDate As Date, Optional ByVal ArgIncludeEarlier As Boolean = True) As ArrayList
        Dim objResults As ArrayList
        Dim objTransListEnum As IEnumerator
        Dim objTransList As ArrayList
        Dim objCalTrans As CalendarTransaction
        Dim objCalTransEnum As IEnumerator
        Dim objDate As Date

        If Not ArgIncludeEarlier Then
            objResults = New ArrayList
            objTransListEnum = Me.Items.GetEnumerator
            While objTransListEnum.MoveNext
                objCalTrans = CType(objTransListEnum.Current, CalendarTransaction)
                If objCalTrans.ScheduledOnDates.Contains(ArgDate) Then
                    objResults.Add(objCalTrans)
                End If
            End While
            Return objResults
        Else
            objTransList = New ArrayList
            objTransListEnum = Me.Items.GetEnumerator
            While objTransListEnum.MoveNext
                objCalTrans = CType(objTransListEnum.Current, CalendarTransaction)
                objCalTransEnum = objCalTrans.ScheduledOnDates.GetEnumerator
                While objCalTransEnum.MoveNext
                    objDate = CType(objCalTransEnum.Current, Date)
                    ' This branch compares against the system's Today, not ArgDate, so the result
                    ' depends on when it runs.
                    If objDate <= Today Then
                        ' A transaction with several past dates is added only once, because this
                        ' guard checks the result list before adding.
                        If Not objTransList.Contains(objCalTrans) Then
                            objTransList.Add(objCalTrans)
                        End If
                    End If
                End While
            End While
            Return objTransList
        End If
    End Function

    ''' <summary>
    ''' With ArgIncludeEarlier True, this builds the same list as the earlier-dates branch of
    ''' GetByScheduledDate: each transaction with a scheduled date on or before today, once each.
    ''' With it False, the loop adds nothing and the result is an empty list.
    ''' </summary>
    Public Function ConstructTransactions(ByVal ArgDate As Date, Optional ByVal ArgIncludeEarlier As Boolean = True) As ArrayList
        Dim objResults As New ArrayList
        Dim objTransListEnum As IEnumerator
        Dim objTransList As ArrayList
        Dim objCalTrans As CalendarTransaction
        Dim objCalTransEnum As IEnumerator
        Dim objDate As Date
        If Not ArgIncludeEarlier Then
            objTransListEnum = Me.Items.GetEnumerator
            While objTransListEnum.MoveNext
                objCalTrans = CType(objTransListEnum.Current, CalendarTransaction)

            End While
            Return objResults
        Else
            objTransListEnum = Me.Items.GetEnumerator
            While objTransListEnum.MoveNext
                objCalTrans = CType(objTransListEnum.Current, CalendarTransaction)
                objCalTransEnum = objCalTrans.ScheduledOnDates.GetEnumerator
                While objCalTransEnum.MoveNext
                    objDate = CType(objCalTransEnum.Current, Date)
                    If objDate <= Today Then
                        If Not objResults.Contains(objCalTrans) Then
                            objResults.Add(objCalTrans)
                        End If
                    End If
                End While
            End While
            Return objResults
        End If
    End Function

    ''' <summary>
    ''' Unlike GetByScheduledDate, this stamps each returned Transaction's DateMarked with the date
    ''' it was found for. That lets the date comparers below order the results by due date.
    ''' </summary>
    Public Function GetTransactionsWithDates(ByVal ArgScheduledBefore As Date, Optional ByVal ArgIncludeEarlier As Boolean = True) As ArrayList
        Dim objResults As ArrayList
        Dim objTransListEnum As IEnumerator
        Dim objTransList As ArrayList
        Dim objCalTrans As CalendarTransaction
        Dim objCalTransEnum As IEnumerator
        Dim objDate As Date
        Dim objTrans As CalendarTransaction

        If Not ArgIncludeEarlier Then
            objResults = New ArrayList
            objTransListEnum = Me.Items.GetEnumerator
            While objTransListEnum.MoveNext
                objCalTrans = CType(objTransListEnum.Current, CalendarTransaction)
                If objCalTrans.ScheduledOnDates.Contains(ArgScheduledBefore) Then
                    ' Writes DateMarked on the Transaction owned by the stored CalendarTransaction
                    ' itself, so the stamp stays on that object after the call.
                    objCalTrans.Transaction.DateMarked = ArgScheduledBefore
                    objResults.Add(objCalTrans)
                End If
            End While
            Return objResults
        Else
            objTransList = New ArrayList
            objTransListEnum = Me.Items.GetEnumerator
            While objTransListEnum.MoveNext
                objCalTrans = CType(objTransListEnum.Current, CalendarTransaction)
                objCalTransEnum = objCalTrans.ScheduledOnDates.GetEnumerator
                While objCalTransEnum.MoveNext
                    objDate = CType(objCalTransEnum.Current, Date)
                    ' There is no duplicate check here, so a transaction yields one entry for
                    ' every scheduled date up to today. Each entry works on what Clone returns
                    ' rather than on the stored object.
                    If objDate <= Today() Then
                        objTrans = CType(objCalTrans.Clone, CalendarTransaction)
                        objTrans.Transaction.DateMarked = objDate
                        objTransList.Add(objTrans)
                    End If
                End While
            End While
            Return objTransList
        End If
    End Function
End Class

<Serializable> Public Class TransactionsByAmountAscend
    Implements IComparer

    ''' <summary>
    ''' Sorts Transactions by TotalAmount, smallest first. Any argument that is not a Transaction
    ''' makes the cast throw.
    ''' </summary>
    Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Return CType(x, Transaction).TotalAmount.CompareTo(CType(y, Transaction).TotalAmount)
    End Function
End Class

<Serializable> Public Class TransactionsByAmountDescend
    Implements IComparer

    Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        ' Swapping y and x reverses the order, so the largest TotalAmount comes first.
        Return CType(y, Transaction).TotalAmount.CompareTo(CType(x, Transaction).TotalAmount)
    End Function
End Class

<Serializable> Public Class TransactionsByDateAscending
    Implements IComparer

    Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        ' Orders by DateMarked, earliest first. GetTransactionsWithDates sets this value for
        ' scheduled entries.
        Return CType(x, Transaction).DateMarked.CompareTo(CType(y, Transaction).DateMarked)
    End Function
End Class

<Serializable> Public Class TransactionsByDateDescending
    Implements IComparer

    Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        ' Compares y with x, so the latest DateMarked comes first.
        Return CType(y, Transaction).DateMarked.CompareTo(CType(x, Transaction).DateMarked)
    End Function
End Class

<Serializable> Public Class TransactionsByID
    Implements IComparer

    Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        ' Orders Transactions by ID, using the CompareTo of ID's own type.
        Return CType(x, Transaction).ID.CompareTo(CType(y, Transaction).ID)
    End Function
End Class

''' <summary>
''' Describes the step between scheduled dates. Schedule multiplies every part by the step count, so
''' a Frequency of 0 days, 1 month and 1 year moves each step 13 months from the start.
''' </summary>
<Serializable> Public Class Frequency
    Private FrDays As Short
    Private FrMonths As Short
    Private FrYears As Short

    Private ObjTransactionLock As New Object

    Public Property Days() As Short
        Get
            Return FrDays
        End Get
        Set(ByVal Value As Short)
            FrDays = Value
        End Set
    End Property

    Public Property Months() As Short
        Get
            Return FrMonths
        End Get
        Set(ByVal Value As Short)
            FrMonths = Value
        End Set
    End Property

    Public Property Years() As Short
        Get
            Return FrYears
        End Get
        Set(ByVal Value As Short)
            FrYears = Value
        End Set
    End Property

    Public Sub New(ByVal Days As Short, ByVal Months As Short, ByVal Years As Short)
        Me.Days = Days
        Me.Months = Months
        Me.Years = Years
    End Sub
End Class

<Serializable> Public Class LineItemComparer
    Implements IComparer

    Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        ' Orders LineItems by the underlying value of their LineItemType enum, so all entries of
        ' one type are grouped together.
        Return CType(x, LineItem).LineItemType.CompareTo(CType(y, LineItem).LineItemType)
    End Function
End Class

<Serializable> Public Class LineItem
    Inherits ManageInvestObjectBase

    Private strOwnerTransactionID As String
    Private strAccountNumber As String
    Private colAssetIDs As ArrayList
    Private strInvestorID As String
    Private strTaxID As String
    Private decAmount As Decimal
    Private enuType As LineItemType
    Private blnReconciled As Boolean
    Private blnAutoGenTax As Boolean
    Private blnAutoGenBankLine As Boolean

    Private ObjTransactionLock As New Object

    Public Property OwnerTransactionID() As String
        Get
            Return strOwnerTransactionID
        End Get
        Set(ByVal Value As String)
            strOwnerTransactionID = Value
        End Set
    End Property

    ''' <summary>
    ''' Looked up by ID in CurrentEntity's transaction collection each time the property is read. No
    ''' reference is kept, so the result follows whatever that collection holds at the time.
    ''' </summary>
    Public ReadOnly Property Owner() As Transaction
        Get
            Return CurrentEntity.TransactionCollection.GetObjectById(OwnerTransactionID)
        End Get
    End Property

    Public Property AccountNumber() As String
        Get
            Return strAccountNumber
        End Get
        Set(ByVal Value As String)
            strAccountNumber = Value
        End Set
    End Property

    Public Property AssetIDList() As ArrayList
        Get
            Return colAssetIDs
        End Get
        Set(ByVal Value As ArrayList)
            colAssetIDs = Value
        End Set
    End Property

    Public Property InvestorID() As String
        Get
            Return strInvestorID
        End Get
        Set(ByVal Value As String)
            strInvestorID = Value
        End Set
    End Property

    Public Property TaxID() As String
        Get
            Return strTaxID
        End Get
        Set(ByVal Value As String)
            strTaxID = Value
        End Set
    End Property

    Public Property Amount() As Decimal
        Get
            Return decAmount
        End Get
        Set(ByVal Value As Decimal)
            decAmount = Value
        End Set
    End Property

    Public Property LineItemType() As LineItemType
        Get
            Return enuType
        End Get
        Set(ByVal Value As LineItemType)
            enuType = Value
        End Set
    End Property

    Public Property Reconciled() As Boolean
        Get
            Return blnReconciled
        End Get
        Set(ByVal Value As Boolean)
            blnReconciled = Value
        End Set
    End Property

    Public Property AutoGeneratedTax() As Boolean
        Get
            Return blnAutoGenTax
        End Get
        Set(ByVal Value As Boolean)
            blnAutoGenTax = Value
        End Set
    End Property

    Public Property AutoGeneratedBankLine() As Boolean
        Get
            Return blnAutoGenBankLine
        End Get
        Set(ByVal Value As Boolean)
            blnAutoGenBankLine = Value
        End Set
    End Property

    Public Sub New(ByVal argAccountNumber As String, ByVal argAmount As Decimal, ByVal argDRCR As LineItemType, Optional ByVal argAssetIDList As ArrayList = Nothing, Optional ByVal argInvestorID As String = "", Optional ByVal argTaxID As String = "", Optional ByVal argAutoGeneratedTax As Boolean = False, Optional ByVal argAutoGenBank As Boolean = False)
        MyBase.New("LIT")
        Me.AccountNumber = argAccountNumber
        Me.Amount = argAmount
        Me.LineItemType = argDRCR
        Me.AssetIDList = argAssetIDList
        Me.InvestorID = argInvestorID
        Me.TaxID = argTaxID
        Me.AutoGeneratedTax = argAutoGeneratedTax
        Me.AutoGeneratedBankLine = argAutoGenBank
    End Sub

    Public Overrides Function ToString() As String
        Dim strPadding As String = ""

        ' Credit lines get three leading spaces, so printed lists show credits indented under the
        ' other lines.
        If Me.LineItemType = LineItemType.Credit Then
            strPadding = "   "
        End If
        ' The line shows the enum member's name, the account number, the account name looked up
        ' through CurrentEntity, and the amount formatted as local currency to two decimal places.
        Return strPadding & [Enum].GetName(GetType(LineItemType), Me.LineItemType) & " " & Me.AccountNumber & " " & CurrentEntity.AccountCollection.GetAccount(Me.AccountNumber).Name & "  " & FormatAsLocalCurrency(Me.Amount, 2)
    End Function
End Class

<Serializable> Public Class LineItemCollection
    Inherits ManageInvestCollectionBase

    Private ObjTransactionLock As New Object

    Public Sub New()
        MyBase.New("LIT", 5)
    End Sub

    ''' <summary>
    ''' Returns True at the first line item whose account is a summary account. It returns False
    ''' when no account is a summary account, and also when the collection is empty.
    ''' </summary>
    Public Function ContainsSummary() As Boolean
        Dim objLineItemEnum As IEnumerator
        Dim objLineItem As LineItem

        objLineItemEnum = Me.Items.GetEnumerator
        While objLineItemEnum.MoveNext
            objLineItem = CType(objLineItemEnum.Current, LineItem)
            ' Each line item's AccountNumber is looked up in CurrentEntity's account collection to
            ' read its IsSummary flag.
            If CurrentEntity.AccountCollection.GetAccount(objLineItem.AccountNumber).IsSummary Then
                Return True
            End If
        End While
        Return False
    End Function
End Class

<Serializable> Public Class PredefinedTransaction
    Inherits ManageInvestObjectBase

    Private ObjOwnedTransaction As Transaction
    Private StrName As String

    Private ObjTransactionLock As New Object

    Public Sub New(ByVal ArgName As String, ByVal ArgTrans As Transaction)
        MyBase.New("PDT")
        ' Sets the Transaction before the Name. The Name setter calls Trim, so ArgName must not be
        ' Nothing.
        Me.Transaction = ArgTrans
        Me.Name = ArgName
    End Sub

    Public Property Transaction() As Transaction
        Get
            Return ObjOwnedTransaction
        End Get
        Set(ByVal Value As Transaction)
            ObjOwnedTransaction = Value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return StrName
        End Get
        Set(ByVal Value As String)
            ' Leading and trailing spaces are trimmed off on every assignment, so stored names
            ' never keep them, and a Nothing value throws.
            StrName = Value.Trim
        End Set
    End Property

End Class

<Serializable> Public Class PredefinedTransactionCollection
    Inherits ManageInvestCollectionBase

    Private ObjTransactionLock As New Object

    Public Sub New()
        ' Uses the same "PDT" code as PredefinedTransaction's base constructor, as the
        ' CalendarTransaction and LineItem collections do with their own item codes.
        MyBase.New("PDT", 5)
    End Sub
End Class
