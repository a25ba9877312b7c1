''' <summary>
''' Represents one general-ledger account in a tree that is linked by account numbers. Each account
''' stores its parent's Number, and Children finds an account's children by scanning the current
''' entity's account collection. Process routes a line item to Credit or Debit, which record the
''' line on a detail account and adjust CurrentBalance on that account and on every ancestor, with
''' the sign set by the account type. BalanceOn, MorningBalanceOn and YearEndBalance do not read
''' CurrentBalance: the first two recompute a total from the stored lines and their owning
''' transactions, and YearEndBalance reads stored year-end figures, with summary accounts adding up
''' their children. Asset, tax, parent and children are resolved through GlobalValues.CurrentEntity
''' on each use, so an entity must be current before these members are read.
''' </summary>
<Serializable()> Public Class Account
    Inherits ManageInvestObjectBase
    Implements IComparable

    ' Summary description for Account.


#Region "Class Member Declarations"
    ''' <summary>
    ''' strNumber may carry the "-" and sub-number suffix that the SubNumber setter appends.
    ''' strAssetId and strTaxId hold only ids, which are looked up again on every read of Asset and
    ''' Tax.
    ''' </summary>
    Private strName, strNumber, strSubNumber, strAssetId, strCardId, strTaxId As String
    ''' <summary>
    ''' Lines posted through Credit and Debit. BalanceOn and MorningBalanceOn pool both lists and
    ''' use each line's own LineItemType for the sign.
    ''' </summary>
    Private colDebitLines, colCreditLines As ArrayList
    Private enuType As AccountType
    ''' <summary>
    ''' Running total kept by Credit and Debit. It also receives amounts pushed up from descendant
    ''' accounts by the parent walks.
    ''' </summary>
    Private decCurrentBalance As Decimal
    Private blnIsSummary As Boolean
    ''' <summary>
    ''' Parent link by account Number, not by reference. It is Nothing at the top, and Children,
    ''' Level, IsChildOf and the parent balance walks all follow it.
    ''' </summary>
    Private strParentNumber As String
    Private blnActive As Boolean
    Private intLevel As Int16
    Private objTag As Object
    Private ColIncomeTaxSchedules As ArrayList
    Private strRollToAccNo As String
    Private strMemPresType As String
    Private colNotes As ArrayList
    Private strNoteVersionName As String
    ''' <summary>
    ''' Keys are FinancialYear objects, and YearEndBalance reads the values with CDec.
    ''' </summary>
    Private hshEndOfYearBalances As Hashtable
    Private ObjTransactionLock As New Object
    Private blnTaxable As Boolean
    Private decPercentageDeduction As Decimal

#End Region

    Public Property IncomeTaxSchedules() As ArrayList
        Get
            Return Me.ColIncomeTaxSchedules
        End Get
        Set(ByVal value As ArrayList)
            Me.ColIncomeTaxSchedules = value
        End Set
    End Property

    Public Property PercentageDeduction() As Decimal
        Get
            Return decPercentageDeduction
        End Get
        Set(ByVal value As Decimal)
            decPercentageDeduction = value
        End Set
    End Property

    Public Property Taxable() As Boolean
        Get
            Return blnTaxable
        End Get
        Set(ByVal value As Boolean)
            blnTaxable = value
        End Set
    End Property


    Public Property NoteCollection() As ArrayList
        Get
            Return colNotes
        End Get
        Set(ByVal value As ArrayList)
            ' Rebuilds the list as distinct Integers, so {1, 2, 1} becomes {1, 2}. If an item
            ' cannot be converted, or value is Nothing, the Catch stores value itself unchanged.
            Try
                colNotes = New ArrayList()
                For Each objNote As Object In value
                    If Not colNotes.Contains(objNote) Then
                        colNotes.Add(CInt(objNote))
                    End If
                Next
            Catch
                colNotes = value
            End Try
        End Set
    End Property

    Public Property NoteVersionName() As String
        Get
            Return strNoteVersionName
        End Get
        Set(ByVal value As String)
            strNoteVersionName = value
        End Set
    End Property

    Public Property EndOfYearBalances() As Hashtable
        Get
            Return Me.hshEndOfYearBalances
        End Get
        Set(ByVal hshEndOfYearBalances As Hashtable)
            Me.hshEndOfYearBalances = hshEndOfYearBalances
        End Set
    End Property

    ' constructors
    Public Sub New()

        MyBase.New("ACC")
        Me.Name = "default"
        Me.Number = "00000"
        ' Writes the field directly so the SubNumber setter's suffix rule does not run, and Number
        ' stays "00000".
        strSubNumber = "0000"
        colCreditLines = New ArrayList
        colDebitLines = New ArrayList
        enuType = AccountType.Asset
        decCurrentBalance = 0
        blnIsSummary = False
        strParentNumber = Nothing

    End Sub

    ''' <summary>
    ''' Number is assigned before SubNumber because the SubNumber setter appends to Number: "1200"
    ''' with "01" gives "1200-01". A Nothing sub number leaves the field Nothing. The parent is kept
    ''' only by its Number.
    ''' </summary>
    Public Sub New(ByVal argNumber As String, ByVal argSubNumber As String, ByVal argName As String, ByVal argAccountType As AccountType, ByVal argIsSummary As Boolean, Optional ByVal argCardID As String = Nothing, Optional ByVal argAsset As Asset = Nothing, Optional ByVal argTax As ConsumptionTax = Nothing, Optional ByVal argParent As Account = Nothing, Optional ByVal argActive As Boolean = True, Optional ByVal argTaxable As Boolean = False)

        MyBase.New("ACC")

        Me.Name = argName
        Me.Number = argNumber
        Me.SubNumber = argSubNumber
        strCardId = argCardID

        If Not argAsset Is Nothing Then
            Me.strAssetId = argAsset.ID
        End If

        If Not argTax Is Nothing Then
            Me.strTaxId = argTax.ID
        End If

        Me.Type = argAccountType

        colDebitLines = New ArrayList
        colCreditLines = New ArrayList

        Me.CurrentBalance = 0

        ' The IsSummary setter consults Children, so GlobalValues.CurrentEntity must already be
        ' set when this constructor runs.
        Me.IsSummary = argIsSummary

        If Not argParent Is Nothing Then
            Me.ParentNumber = argParent.Number
        End If

        Me.Active = argActive
        Me.Taxable = argTaxable

    End Sub

    ''' <summary>
    ''' Works like the constructor above, except that the type arrives as text and goes through
    ''' TypeString, which throws for a name it does not accept. A Nothing card id leaves the field
    ''' unset.
    ''' </summary>
    Public Sub New(ByVal argNumber As String, ByVal argSubNumber As String, ByVal argName As String, ByVal argType As String, ByVal argIsSummary As Boolean, Optional ByVal argCardID As String = Nothing, Optional ByVal argAsset As Asset = Nothing, Optional ByVal argTax As ConsumptionTax = Nothing, Optional ByVal argParent As Account = Nothing, Optional ByVal argActive As Boolean = True, Optional ByVal argTaxable As Boolean = False)

        MyBase.New("ACC")

        Me.Name = argName
        Me.Number = argNumber
        Me.SubNumber = argSubNumber
        If Not argCardID Is Nothing Then
            strCardId = argCardID
        End If

        If Not argAsset Is Nothing Then
            Me.strAssetId = argAsset.ID
        End If
        If Not argTax Is Nothing Then
            Me.strTaxId = argTax.ID
        End If

        colDebitLines = New ArrayList
        colCreditLines = New ArrayList
        Me.TypeString = argType
        Me.CurrentBalance = 0
        Me.IsSummary = argIsSummary

        If Not argParent Is Nothing Then
            Me.ParentNumber = argParent.Number
        End If
        Me.Active = argActive
        Me.Taxable = argTaxable

    End Sub


    'class properties
    Public Property Number() As String
        Get
            Return strNumber
        End Get

        Set(ByVal value As String)
            strNumber = value
        End Set
    End Property

    Public Property PreserveType() As String
        Get
            Return strMemPresType
        End Get
        Set(ByVal value As String)
            strMemPresType = value
        End Set
    End Property

    Public Property SubNumber() As String
        Get
            Return strSubNumber
        End Get

        Set(ByVal value As String)
            ' Nothing is ignored and keeps the earlier sub number. The suffix is added unless the
            ' sub number is empty or Number already ends with "-" and it. Number "1200" with "01"
            ' becomes "1200-01", and with "20" it becomes "1200-20".
            If Not value Is Nothing Then
                strSubNumber = value
                If Me.SubNumber <> "" AndAlso Not Me.Number.EndsWith("-" & Me.SubNumber) Then
                    Me.Number = Me.Number & "-" & Me.SubNumber
                End If
            End If
        End Set
    End Property
    Public Property RollToAccountNumber() As String
        Get
            Return strRollToAccNo
        End Get

        Set(ByVal value As String)
            strRollToAccNo = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return strName
        End Get
        Set(ByVal value As String)
            strName = value
        End Set
    End Property

    Public Property Type() As AccountType
        Get
            Return enuType
        End Get

        Set(ByVal value As AccountType)
            enuType = value
        End Set
    End Property

    Public Property CurrentBalance() As Decimal
        Get
            Return decCurrentBalance
        End Get
        Set(ByVal value As Decimal)
            decCurrentBalance = value
        End Set
    End Property

    Public ReadOnly Property DebitLines() As ArrayList
        Get
            Return Me.colDebitLines
        End Get
    End Property

    Public ReadOnly Property CreditLines() As ArrayList
        Get
            Return Me.colCreditLines
        End Get
    End Property

    Public Property IsSummary() As Boolean
        Get
            ' Once any account names this one as its parent, the flag is set to True and stays
            ' True, even if those children are later removed.
            If Me.Children.Count > 0 Then
                blnIsSummary = True
            End If
            Return Me.blnIsSummary

        End Get
        Set(ByVal value As Boolean)
            ' Refuses to make a detail account of an account that still has children.
            If Me.Children.Count > 0 And value = False Then
                Throw New Exception("Cannot set an Account with children to be Detail")
            End If
            blnIsSummary = value
        End Set
    End Property

    Public Property ParentNumber() As String
        Get
            Return strParentNumber
        End Get

        Set(ByVal value As String)
            strParentNumber = value
        End Set
    End Property

    Public Property CardID() As String
        Get
            Return strCardId
        End Get

        Set(ByVal value As String)
            Me.strCardId = value
        End Set
    End Property

    Public Property Asset() As Asset
        Get
            ' Looks the asset up by its stored id each time, so the result follows the current
            ' entity's asset collection.
            Return GlobalValues.CurrentEntity.AssetCollection.GetObjectById(strAssetId)
        End Get
        Set(ByVal value As Asset)
            If value Is Nothing Then
                ' With Nothing, an empty id is stored instead.
                strAssetId = ""
            Else
                strAssetId = value.ID
            End If
        End Set
    End Property

    Public Property Tax() As ConsumptionTax
        Get
            Return GlobalValues.CurrentEntity.ConsumptionTaxCollection.GetObjectById(Me.strTaxId)
        End Get
        Set(ByVal value As ConsumptionTax)
            ' Only the ID of the given tax is kept.
            strTaxId = value.ID
        End Set
    End Property

    ' class methods
    Public Function BalanceOn( _
                    ByVal argDate As Date, _
                    Optional ByVal argIncludeYearEnd As Boolean = True _
               ) As Decimal
        ' A summary account returns the sum of its active children, computed recursively. An
        ' inactive child adds nothing, so its whole subtree is left out.
        If Children.Count <> 0 Then

            Dim decTotal As Decimal = 0
            For Each objAccount As Account In Me.Children()
                If objAccount.Active Then
                    decTotal = objAccount.BalanceOn(argDate, argIncludeYearEnd) + decTotal
                End If
            Next
            Return decTotal
        End If

        Dim decBalance As Decimal = 0
        ' Credit and debit lines are pooled into one list. Each line's owning transaction is then
        ' fetched by id to get its date and year-end flag.
        Dim alcLine As New ArrayList
        alcLine.AddRange(Me.CreditLines)
        alcLine.AddRange(Me.DebitLines)

        For Each objLine As LineItem In alcLine

            With objLine
                Dim objTrans As Transaction = _
                    GlobalValues.CurrentEntity.TransactionCollection.GetObjectById(.OwnerTransactionID)

                ' The comparison is inclusive, so lines dated on argDate itself count.
                If objTrans.DateMarked <= argDate Then
                    'Transactions dated after the selcected date will not be included in the balance

                    If argIncludeYearEnd OrElse Not objTrans.IsYearEndTransaction _
                    Then

                        ' Asset and Expense balances grow with debits, and all other types grow
                        ' with credits. With debits of 100 and credits of 30, an asset gives 70
                        ' and a liability gives -70.
                        Select Case Type
                            Case AccountType.Asset, AccountType.Expense
                                If .LineItemType = LineItemType.Debit Then
                                    decBalance += .Amount
                                Else
                                    decBalance -= .Amount
                                End If
                            Case Else
                                If .LineItemType = LineItemType.Debit Then
                                    decBalance -= .Amount
                                Else
                                    decBalance += .Amount
                                End If
                        End Select

                    End If

                End If
            End With

        Next

        Return decBalance

    End Function
    Public Function MorningBalanceOn( _
            ByVal argDate As Date, _
            Optional ByVal argIncludeYearEnd As Boolean = True _
    ) As Decimal

        ' Gives the balance at the start of argDate. Summary accounts recurse over their active
        ' children in the same way BalanceOn does.
        If Children.Count <> 0 Then

            Dim decTotal As Decimal = 0
            For Each objAccount As Account In Me.Children()
                If objAccount.Active Then
                    decTotal = objAccount.MorningBalanceOn(argDate, argIncludeYearEnd) + decTotal
                End If
            Next
            Return decTotal
        End If

        Dim decBalance As Decimal = 0
        Dim alcLine As New ArrayList
        alcLine.AddRange(Me.CreditLines)
        alcLine.AddRange(Me.DebitLines)

        For Each objLine As LineItem In alcLine

            With objLine
                Dim objTrans As Transaction = GlobalValues.CurrentEntity.TransactionCollection.GetObjectById(.OwnerTransactionID)

                ' Only lines dated strictly before argDate are counted by type. A line dated
                ' exactly argDate adds its transaction's NetCashMovement if that transaction is an
                ' OpeningBalance, whatever the account type or argIncludeYearEnd.
                If objTrans.DateMarked < argDate Then
                    'Transactions dated after the selcected date will not be included in the balance

                    If argIncludeYearEnd OrElse Not objTrans.IsYearEndTransaction _
                    Then

                        Select Case Me.Type
                            Case AccountType.Asset, AccountType.Expense
                                If .LineItemType = LineItemType.Debit Then
                                    decBalance += .Amount
                                Else
                                    decBalance -= .Amount
                                End If
                            Case Else
                                If .LineItemType = LineItemType.Debit Then
                                    decBalance -= .Amount
                                Else
                                    decBalance += .Amount
                                End If
                        End Select

                    End If

                ElseIf objTrans.DateMarked = argDate AndAlso objTrans.Type = TransactionType.OpeningBalance Then
                    'Add Net Cash Movement to morning balance as OB transactions will be dated 1 month before period
                    decBalance += objTrans.NetCashMovement

                End If
            End With

        Next

        Return decBalance

    End Function


    ''' <summary>
    ''' Scans every account in the current entity on each call and keeps those whose ParentNumber
    ''' equals this Number. Accounts with no parent number are skipped. Contains, IsSummary and the
    ''' balance methods call this repeatedly, so their cost grows with the size of the collection.
    ''' </summary>
    Public Function Children() As ArrayList

        Dim alcChildren As New ArrayList

        For Each objAccount As Account In GlobalValues.CurrentEntity.AccountCollection.Items
            'Added an IS NOTHING condition because GetAccount thew an exception in
            'ManageInvest's top account(00000) 
            If Not objAccount.ParentNumber Is Nothing AndAlso objAccount.ParentNumber.Equals(Number) Then
                alcChildren.Add(objAccount)
            End If
        Next

        Return alcChildren

    End Function

    Public Property Active() As Boolean
        Get
            Return blnActive
        End Get

        Set(ByVal value As Boolean)
            blnActive = value
        End Set
    End Property

    Public Property Level() As Int16
        Get
            Const intMAXIMUM_ACCOUNT_DEPTH As Int16 = Int16.MaxValue
            Dim intDepth As Int16 = 0

            ' The walk ends through the Catch. GetAccount returns Nothing for a Nothing or unknown
            ' number, and reading ParentNumber on Nothing then raises. An account with no parent
            ' returns 1, and an account whose parent has no parent returns 2, so the result is one
            ' more than the number of ancestors.
            Dim objAccount As Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(ParentNumber)
            While 1

                Try
                    intDepth += 1
                    objAccount = GlobalValues.CurrentEntity.AccountCollection.GetAccount(objAccount.ParentNumber)

                Catch ex As Exception
                    ' The computed depth is also written to intLevel, so any value given through
                    ' the setter is replaced on the next read.
                    Me.intLevel = intDepth
                    Return intDepth

                End Try
            End While
        End Get
        Set(ByVal Value As Int16)
            intLevel = Value
        End Set

    End Property

    Public Property TypeString() As String
        Get
            Select Case enuType
                Case AccountType.Asset : Return "Asset"
                Case AccountType.Equity : Return "Equity"
                Case AccountType.Expense : Return "Expense"
                Case AccountType.Income : Return "Income"
                Case AccountType.Liability : Return "Liability"
            End Select
            ' Returned for an enum value that is not listed above.
            Return ""
        End Get
        Set(ByVal Value As String)
            ' Matching ignores case and accepts singular or plural names, except for Income, which
            ' accepts only the singular.
            Dim strType As String = Value.ToUpper
            Select Case strType
                Case "ASSET" : enuType = AccountType.Asset
                Case "ASSETS" : enuType = AccountType.Asset
                Case "EQUITY" : enuType = AccountType.Equity
                Case "EQUITIES" : enuType = AccountType.Equity
                Case "EXPENSE" : enuType = AccountType.Expense
                Case "EXPENSES" : enuType = AccountType.Expense
                Case "INCOME" : enuType = AccountType.Income
                Case "LIABILITY" : enuType = AccountType.Liability
                Case "LIABILITIES" : enuType = AccountType.Liability
                Case Else
                    Throw New Exception(Value & " is not a valid Account Type")
            End Select
        End Set
    End Property

    Public Property Tag() As Object
        Get
            Return objTag
        End Get
        Set(ByVal Value As Object)
            objTag = Value
        End Set
    End Property

    ''' <summary>
    ''' Activates the whole subtree, because each child activates its own children in turn.
    ''' </summary>
    Public Sub Activate()
        Me.blnActive = True
        For Each objAccount As Account In Me.Children
            objAccount.Activate()
        Next
    End Sub

    ''' <summary>
    ''' Deactivates all descendants. BalanceOn and MorningBalanceOn then skip them.
    ''' </summary>
    Public Sub DeActivate()
        Me.blnActive = False
        For Each objAccount As Account In Me.Children
            objAccount.DeActivate()
        Next
    End Sub

    Public Function Credit(ByVal argLineItem As LineItem) As Boolean
        'return true if successful
        If Not Me.IsSummary Then
            ' Keeps a line from being listed twice in CreditLines.
            If Not Me.CreditLines.Contains(argLineItem) Then
                Me.CreditLines.Add(argLineItem)
            End If

            ' A credit lowers Asset and Expense balances and raises all other types. The same
            ' change is then applied to every ancestor through the parent walk.
            If enuType.Equals(AccountType.Asset) Or enuType.Equals(AccountType.Expense) Then
                CurrentBalance -= argLineItem.Amount
                Me.DecreaseParentCurrentBalanceBy(argLineItem.Amount)
            Else
                CurrentBalance += argLineItem.Amount
                Me.IncreaseParentCurrentBalanceBy(argLineItem.Amount)
            End If
            Return True
        End If
        Return False
    End Function

    Public Function Debit(ByVal argLineItem As LineItem) As Boolean
        'return true if successful
        If Not Me.IsSummary Then
            ' Keeps a line from being listed twice in DebitLines.
            If Not Me.DebitLines.Contains(argLineItem) Then
                Me.DebitLines.Add(argLineItem)
            End If

            ' A debit raises Asset and Expense balances and lowers all other types. Every ancestor
            ' gets the same change.
            If enuType.Equals(AccountType.Asset) Or enuType.Equals(AccountType.Expense) Then
                CurrentBalance += argLineItem.Amount
                Me.IncreaseParentCurrentBalanceBy(argLineItem.Amount)
            Else
                CurrentBalance -= argLineItem.Amount
                Me.DecreaseParentCurrentBalanceBy(argLineItem.Amount)
            End If
            Return True
        End If
        Return False
    End Function


    Public Function Process(ByVal argLineItem As LineItem) As Boolean
        'returns true if successful
        'returns false if account number is not correct
        If argLineItem.AccountNumber.Equals(Me.Number) Then
            If argLineItem.LineItemType = LineItemType.Credit Then
                Return Me.Credit(argLineItem)
            ElseIf argLineItem.LineItemType = LineItemType.Debit Then
                Return Me.Debit(argLineItem)
            Else
                Throw New IllegalLineItemTypeException("Could not be processed, as " & CInt(argLineItem.LineItemType) & " is not a valid LineItemType")
            End If
        End If
        Return False
    End Function

    Public Overrides Function ToString() As String
        ' With no sub number, the number is padded with extra spaces before the name.
        If Me.SubNumber Is Nothing Then
            Return Number & "            : " & Name
        Else
            Return Number & " : " & Name
        End If
    End Function

    ''' <summary>
    ''' Adds argAmount to the parent, then the grandparent, and so on up the chain. The walk stops
    ''' when GetAccount returns Nothing for a Nothing or unknown parent number.
    ''' </summary>
    Private Sub IncreaseParentCurrentBalanceBy(ByVal argAmount As Decimal)
        Dim strParent As String = Me.ParentNumber

        Dim accParent As Account = _
            GlobalValues.CurrentEntity.AccountCollection.GetAccount(strParent)
        While Not accParent Is Nothing
            accParent.CurrentBalance += argAmount
            strParent = accParent.ParentNumber
            accParent = GlobalValues.CurrentEntity.AccountCollection.GetAccount(strParent)
        End While

    End Sub

    ''' <summary>
    ''' Mirror of IncreaseParentCurrentBalanceBy: subtracts argAmount at each level up to the root.
    ''' </summary>
    Private Sub DecreaseParentCurrentBalanceBy(ByVal argAmount As Decimal)
        Dim strParent As String = Me.ParentNumber
        Dim accParent As Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(strParent)
        While Not accParent Is Nothing
            accParent.CurrentBalance -= argAmount
            strParent = accParent.ParentNumber
            accParent = GlobalValues.CurrentEntity.AccountCollection.GetAccount(strParent)
        End While

    End Sub


    Public Function YearEndBalance(ByVal argFinYear As FinancialYear) As Decimal

        Dim decBalance As Decimal = 0

        ' A summary account adds up YearEndBalance over all its children, including inactive ones,
        ' unlike BalanceOn.
        If Me.IsSummary Then
            For Each acc As Account In Children() 'Summary Account
                decBalance += acc.YearEndBalance(argFinYear)
            Next
            Return decBalance
        Else 'Account is a Detail Account
            If Not Me.EndOfYearBalances Is Nothing AndAlso TypeOf Me.EndOfYearBalances Is Hashtable Then

                ' Keys are matched through FinancialYear.Equals(FinancialYear), which compares
                ' start and end dates, so a different instance with the same dates is found. A
                ' year with no entry, or no table at all, gives 0.
                For Each finYr As FinancialYear In Me.EndOfYearBalances.Keys
                    If finYr.Equals(argFinYear) Then
                        Return CDec(Me.EndOfYearBalances(finYr))
                    End If
                Next

            End If

            Return 0
        End If
    End Function

#Region "IComparable Members"
    ''' <summary>
    ''' Items.Sort in AccountCollection.Sort uses this. Accounts are ordered by Number, and equal
    ''' numbers are then ordered by SubNumber.
    ''' </summary>
    Public Function CompareTo(ByVal argOther As Object) As Integer Implements System.IComparable.CompareTo
        Try
            Dim acc As Account = DirectCast(argOther, Account)
            If Me.Number.CompareTo(acc.Number) = 0 Then 'The two account numbers are the same
                ' A Nothing sub number is replaced by "" through the setter, which changes the
                ' compared account itself. An empty value adds no suffix.
                If acc.SubNumber Is Nothing Then acc.SubNumber = ""
                If Me.SubNumber Is Nothing Then Me.SubNumber = ""
                Return Me.SubNumber.CompareTo(acc.SubNumber)
            Else
                Return Me.Number.CompareTo(acc.Number)
            End If
        Catch ex As Exception
            ' Every exception here, including a failed cast of argOther, is reported with this
            ' duplicate-number message.
            Throw New Exception("A serious error has occured within the GL accounts: There is a duplicate account number.")
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Checks whether argAccount is any descendant, not only a direct child, searching the children
    ''' depth-first.
    ''' </summary>
    Public Function Contains(ByVal argAccount As Account) As Boolean
        If Me.Children.Count = 0 Then
            Return False
        End If

        If Me.Children.Contains(argAccount) Then
            Return True
        End If

        For Each objChild As Account In Me.Children
            If objChild.Contains(argAccount) Then
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Builds a comma-separated list of note numbers. A Note contributes its Number and any other
    ''' item goes through CStr, so {3, 5} gives "3,5" once the trailing comma is trimmed.
    ''' </summary>
    Public Function NoteNos() As String
        Dim str As String = ""
        If Not NoteCollection Is Nothing Then
            For Each objNote As Object In NoteCollection
                If TypeOf objNote Is Note Then
                    str += DirectCast(objNote, Note).Number & ","
                Else
                    str += CStr(objNote) & ","
                End If
            Next
        End If
        If str.EndsWith(",") Then Return str.TrimEnd(",".ToCharArray()(0))
        Return str
    End Function

    ''' <summary>
    ''' Produces " (Note 3)" for one note, " (Notes 3,5)" for more than one, and "" for an empty or
    ''' missing list.
    ''' </summary>
    Public Function NoteToString() As String
        If Not NoteCollection Is Nothing Then
            If NoteCollection.Count = 0 Then Return ""
            If NoteCollection.Count = 1 Then Return " (Note " + NoteNos() + ")"
            If NoteCollection.Count > 1 Then Return " (Notes " + NoteNos() + ")"
        End If
        Return ""
    End Function

    Function IsChildOf(ByVal argAccountNumber As String) As Boolean
        ' The upward walk stops with False at a missing or empty parent number and at "00000", so
        ' "00000" is never reported as an ancestor.
        If (Me.ParentNumber Is Nothing) OrElse Me.ParentNumber.Equals("") OrElse Me.ParentNumber.Equals("00000") Then
            Return False
        ElseIf Me.ParentNumber.Equals(argAccountNumber) Then
            Return True
        Else
            Try
                ' Recurses up the parents. If a parent number is unknown, GetAccount gives Nothing
                ' and the call on it raises, which ends in False.
                Return GlobalValues.CurrentEntity.AccountCollection.GetAccount(Me.ParentNumber).IsChildOf(argAccountNumber)
            Catch ex As Exception
                Return False
            End Try
        End If
    End Function

End Class
