Imports System.Text

''' <summary>
''' Inherits Transaction and adds a name, schedule settings, a list of dates to process and a list
''' of processed IDs.
''' </summary>
<Serializable()> Public Class Template
    Inherits Transaction

#Region "Template Properties"
    Private strName As String
    Property Name() As String
        Get
            Return strName
        End Get
        Set(ByVal Value As String)
            strName = Value
        End Set
    End Property

    Private blnScheduled As Boolean
    Property IsScheduled() As Boolean
        Get
            Return blnScheduled
        End Get
        Set(ByVal Value As Boolean)
            blnScheduled = Value
        End Set
    End Property
    ''' <summary>
    ''' Unset schedule dates keep Date.MinValue and an unset ScheduleNumber stays 0, so those
    ''' defaults cannot be told apart from real values.
    ''' </summary>
    Private dteSchedStart As Date
    Property ScheduleStart() As Date
        Get
            Return dteSchedStart
        End Get
        Set(ByVal Value As Date)
            dteSchedStart = Value
        End Set
    End Property
    Private dteSchedEnd As Date
    Property ScheduleEnd() As Date
        Get
            Return dteSchedEnd
        End Get
        Set(ByVal Value As Date)
            dteSchedEnd = Value
        End Set
    End Property
    Private intSchedNum As Integer
    Property ScheduleNumber() As Integer
        Get
            Return intSchedNum
        End Get
        Set(ByVal Value As Integer)
            intSchedNum = Value
        End Set
    End Property
    Private strSchedPeriod As String
    Property SchedulePeriod() As String
        Get
            Return strSchedPeriod
        End Get
        Set(ByVal Value As String)
            strSchedPeriod = Value
        End Set
    End Property

    ''' <summary>
    ''' Starts as an empty list rather than Nothing. The setter stores the caller's list itself, so
    ''' changes made through either reference are shared. The same holds for ProcessedIDs.
    ''' </summary>
    Private arrProcessDatesList As New ArrayList
    Property DatesToProcess() As ArrayList
        Get
            Return arrProcessDatesList
        End Get
        Set(ByVal Value As ArrayList)
            arrProcessDatesList = Value
        End Set
    End Property

    Private arrProcessedID As Arraylist = New Arraylist
    Property ProcessedIDs() As ArrayList
        Get
            Return arrProcessedID
        End Get
        Set(ByVal Value As ArrayList)
            arrProcessedID = Value
        End Set
    End Property
    Private dteProcessedLast As Date
    Property LastProcessedDate() As Date
        Get
            Return dteProcessedLast
        End Get
        Set(ByVal Value As Date)
            dteProcessedLast = Value
        End Set
    End Property

    Private ObjTransactionLock As Object = New Object

#End Region

    ''' <summary>
    ''' Replaces every line posted to a bank GL account with one net line per bank account. Example:
    ''' debits of 500 and 200 against 900 of credits give a net of -200, which becomes a 200 credit.
    ''' A net of exactly 0 becomes a 0 debit, and a bank account with no matching lines still gets
    ''' one.
    ''' </summary>
    Public Sub MergeBankLines()
        'Get all the line items to remove in an arraylist
        Dim arlLineItemsToRemove As New ArrayList

        'Loop using bankaccount collection as base
        'this prevenrs additional bank lines from being created.
        Dim bnkAccount As BankAccount
        For Each bnkAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
            Dim decTotalDebits As Decimal = 0
            Dim decTotalCredits As Decimal = 0

            'Loop thru trans line items for bank account lines.
            Dim lineMatch As LineItem
            For Each lineMatch In Me.LineItems.Items
                If lineMatch.AccountNumber.Equals(bnkAccount.GLAccountNumber) Then
                    'Store a reference to the line item to be removed
                    arlLineItemsToRemove.Add(lineMatch)
                    If lineMatch.LineItemType = LineItemType.Debit Then
                        'Add up the total debits
                        decTotalDebits += lineMatch.Amount
                    Else
                        'add up the total credits
                        decTotalCredits += lineMatch.Amount
                    End If
                End If
            Next

            'Now, create a new line for the net item
            Dim decNet As Decimal = decTotalDebits - decTotalCredits
            Dim enmLineTypeNet As LineItemType
            If decNet >= 0 Then
                enmLineTypeNet = LineItemType.Debit
            Else
                decNet = Math.Abs(decNet)
                enmLineTypeNet = LineItemType.Credit
            End If
            Dim newBankLine As New LineItem(bnkAccount.AccountNumber, decNet, enmLineTypeNet, Nothing, "", "", False, False)
            Me.LineItems.Add(newBankLine)
        Next

        'now finally remove the old ones to be merged
        Dim liItmRemove As LineItem
        ' Removal waits until all net lines are added, because removing inside the loops over
        ' LineItems.Items would change the collection while it is being enumerated.
        For Each liItmRemove In arlLineItemsToRemove
            Me.LineItems.Remove(liItmRemove)
        Next
    End Sub
    'Processes a template by marking the transaction correctly and placing it in the collection.
    'Must validate transaction prior to posting.
    'Added 9/09/08
    Public Overrides Function Process() As Boolean
        ' The checks are those of Transaction: the formation date, the inclusive StartOfPeriod to
        ' EndOfPeriod range, no summary line and a balance. Any failure returns False before the
        ' template is added to TemplateCollection.
        If Not Me.CanBeProcessed Then Return False

        GlobalValues.CurrentEntity.TemplateCollection.Add(Me)
        Return True
    End Function
    Public Sub New()
    End Sub
End Class
