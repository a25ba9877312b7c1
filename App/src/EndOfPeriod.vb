''' <summary>
''' Records one period close: the dates of the current and next periods, and three closing
''' transactions (income and expense clearing, profit allocation and rollover of others). Each
''' transaction is kept both as an ID string and as a Transaction object. The two forms are set
''' through separate properties, so nothing here keeps them in step. Instances sort by the start
''' date of the next period through IComparable.
''' </summary>
<Serializable()> Public Class EndOfPeriod
    Inherits ManageInvestObjectBase
    Implements IComparable


    Private dteStartDateOfCurrentPeriod As Date
    Private dteEndDateOfCurrentPeriod As Date

    Private dteStartDateOfNextPeriod As Date
    ''' <summary>
    ''' Backs EndDateOfNextPeriod despite its different spelling.
    ''' </summary>
    Private dteEndDateOfToNextPeriod As Date


    Private strTransactionIDIncomeAndExpenseClearing As String
    Private strTransactionIDProfitAllocation As String
    Private strTransactionIDRolloverOfOthers As String


    ''' <summary>
    ''' These objects are serialized with the class because they are not marked NonSerialized, so
    ''' Transaction must be serializable as well.
    ''' </summary>
    Private objTxnIncomeAndExpenseClearing As Transaction
    Private objTxnProfitAllocation As Transaction
    Private objTxnRolloverOfOthers As Transaction

	Property StartDateOfCurrentPeriod() As Date
		Get
			StartDateOfCurrentPeriod = dteStartDateOfCurrentPeriod
		End Get
		Set(ByVal value As Date)
			dteStartDateOfCurrentPeriod = value
		End Set
	End Property
	Property EndDateOfCurrentPeriod() As Date
		Get
			EndDateOfCurrentPeriod = dteEndDateOfCurrentPeriod
		End Get
		Set(ByVal value As Date)
			dteEndDateOfCurrentPeriod = value
		End Set
	End Property
	Property StartDateOfNextPeriod() As Date
		Get
			StartDateOfNextPeriod = dteStartDateOfNextPeriod
		End Get
		Set(ByVal value As Date)
			dteStartDateOfNextPeriod = value
		End Set
	End Property
	Property EndDateOfNextPeriod() As Date
		Get
			EndDateOfNextPeriod = dteEndDateOfToNextPeriod
		End Get
		Set(ByVal value As Date)
			dteEndDateOfToNextPeriod = value
		End Set
	End Property

	Property TransactionIDIncomeAndExpenseClearing() As String
		Get
			TransactionIDIncomeAndExpenseClearing = strTransactionIDIncomeAndExpenseClearing
		End Get
		Set(ByVal value As String)
			strTransactionIDIncomeAndExpenseClearing = value
		End Set
	End Property
	Property TransactionIDProfitAllocation() As String
		Get
			TransactionIDProfitAllocation = strTransactionIDProfitAllocation
		End Get
		Set(ByVal value As String)
			strTransactionIDProfitAllocation = value
		End Set
	End Property
	Property TransactionIDRolloverOfOthers() As String
		Get
			TransactionIDRolloverOfOthers = strTransactionIDRolloverOfOthers
		End Get
		Set(ByVal value As String)
			strTransactionIDRolloverOfOthers = value
		End Set
	End Property

	Property IncomeAndExpenseClearingTransaction() As Transaction
		Get
			IncomeAndExpenseClearingTransaction = objTxnIncomeAndExpenseClearing
		End Get
		Set(ByVal value As Transaction)
			objTxnIncomeAndExpenseClearing = value
		End Set
	End Property
	Property ProfitAllocationTransaction() As Transaction
		Get
			ProfitAllocationTransaction = objTxnProfitAllocation
		End Get
		Set(ByVal value As Transaction)
			objTxnProfitAllocation = value
		End Set
	End Property
	Property RolloverOfOthersTransaction() As Transaction
		Get
			RolloverOfOthersTransaction = objTxnRolloverOfOthers
		End Get
		Set(ByVal value As Transaction)
			objTxnRolloverOfOthers = value
		End Set
	End Property

    Sub New()
        ' Passes the "EOP" prefix to the base, the same prefix EndOfPeriodCollection uses.
        MyBase.New("EOP")
    End Sub

    ''' <summary>
    ''' Sorts by StartDateOfNextPeriod only, so two records with the same next-period start compare
    ''' as 0 whatever their other dates. argOther must be an EndOfPeriod or CType throws
    ''' InvalidCastException, and Nothing gives NullReferenceException.
    ''' </summary>
    Public Function CompareTo(ByVal argOther As Object) As Integer Implements IComparable.CompareTo
        Return Me.StartDateOfNextPeriod.CompareTo(CType(argOther, EndOfPeriod).StartDateOfNextPeriod)
    End Function

End Class
