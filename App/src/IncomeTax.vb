' Models income tax brackets, the schedules that group them, and a collection of schedules. An
' IncomeTax holds an income range, a marginal rate, a set amount, a date range, an upper-limit
' flag and two account numbers. An IncomeTaxSchedule names a list of these brackets and adds an
' allowance amount. The collection's helpers read
' GlobalValues.CurrentEntity.IncomeTaxScheduleCollection instead of their own Items and treat each
' item there as an IncomeTax. Nothing here calculates tax; the values are only stored.
#Region "Income Tax Rate"
<Serializable()> Public Class IncomeTax : Inherits ManageInvestObjectBase


#Region "Local Variables"

    Private strCode As String
    Private strSubCode As String
    Private strDescription As String
    Private strPaidAccountNumber As String
    Private strOwingAccountNumber As String
    Private decMinIncomeLevel As Decimal
    Private decMaxIncomeLevel As Decimal
    Private decRate As Decimal
    Private decSetAmount As Decimal
    Private dteDateFrom As Date
    Private dteDateTo As Date
    Private blnUpperLimit As Boolean
#End Region

#Region "Income Tax Properties"
    Public Property UpperLimit() As Boolean
        Get
            Return Me.blnUpperLimit
        End Get
        Set(ByVal Value As Boolean)
            Me.blnUpperLimit = Value
        End Set
    End Property
    Public Property DateFrom() As Date
        Get
            Return Me.dteDateFrom
        End Get
        Set(ByVal Value As Date)
            Me.dteDateFrom = Value
        End Set
    End Property
    Public Property DateTo() As Date
        Get
            Return Me.dteDateTo
        End Get
        Set(ByVal Value As Date)
            Me.dteDateTo = Value
        End Set
    End Property
    Public Property Code() As String
        Get
            Return Me.strCode
        End Get
        Set(ByVal Value As String)
            Me.strCode = Value
        End Set
    End Property

    Public Property SubCode() As String
        Get
            Return Me.strSubCode
        End Get
        Set(ByVal Value As String)
            Me.strSubCode = Value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return Me.strDescription
        End Get
        Set(ByVal Value As String)
            Me.strDescription = Value
        End Set
    End Property

    Public Property PaidAccountNumber() As String
        Get
            Return Me.strPaidAccountNumber
        End Get
        Set(ByVal Value As String)
            Me.strPaidAccountNumber = Value
        End Set
    End Property

    Public Property OwingAccountNumber() As String
        Get
            Return Me.strOwingAccountNumber
        End Get
        Set(ByVal Value As String)
            Me.strOwingAccountNumber = Value
        End Set
    End Property

    Public Property MinimumIncomeLevel() As Decimal
        Get
            Return Me.decMinIncomeLevel
        End Get
        Set(ByVal Value As Decimal)
            Me.decMinIncomeLevel = Value
        End Set
    End Property
    Public Property MaximumIncomeLevel() As Decimal
        Get
            Return Me.decMaxIncomeLevel
        End Get
        Set(ByVal Value As Decimal)
            Me.decMaxIncomeLevel = Value
        End Set
    End Property
    Public Property MarginalRate() As Decimal
        Get
            Return Me.decRate
        End Get
        Set(ByVal Value As Decimal)
            Me.decRate = Value
        End Set
    End Property
    Public Property SetAmount() As Decimal
        Get
            Return Me.decSetAmount
        End Get
        Set(ByVal Value As Decimal)
            Me.decSetAmount = Value
        End Set
    End Property
    ''' <summary>
    ''' No constructor sets Code or SubCode, so both must be assigned before FullCode or ToString is
    ''' read, because SubCode.Trim is called. Example: Code "IT" with SubCode "2" gives "IT-2", and
    ''' with SubCode "" it gives "IT".
    ''' </summary>
    Public ReadOnly Property FullCode() As String
        Get
            If Me.SubCode.Trim.Length > 0 Then
                Return Me.Code & "-" & Me.SubCode
            Else
                Return Me.Code
            End If
        End Get
    End Property

#End Region

#Region "Transaction Lock Attributes"

    Private ObjTransactionLock As New Object

#End Region

#Region "Supporting Stuff"


    Public Overrides Function ToString() As String
        Return Me.FullCode
    End Function

#End Region

#Region "Income Tax Init"
    ''' <summary>
    ''' Sets the four amounts to zero. Code, SubCode, Description, the dates, the upper-limit flag
    ''' and the account numbers keep their defaults.
    ''' </summary>
    Sub New()
        MyBase.New("ITX")
        Me.MinimumIncomeLevel = 0
        Me.MaximumIncomeLevel = 0
        Me.MarginalRate = 0
        Me.SetAmount = 0
    End Sub
    ''' <summary>
    ''' The short name is kept as Description. The account numbers are left unset, unlike the next
    ''' overload when its last argument is True.
    ''' </summary>
    Public Sub New(ByVal argMinimumIncomeLevel As Decimal, ByVal argMaximumIncomeLevel As Decimal, ByVal argRate As Decimal, ByVal argSetAmount As Decimal, ByVal argDateFrom As Date, ByVal argDateTo As Date, ByVal ArgUpperLimit As Boolean, ByVal ArgShortName As String)
        MyBase.New("ITX")

        Me.Description = ArgShortName
        Me.MinimumIncomeLevel = argMinimumIncomeLevel
        Me.MaximumIncomeLevel = argMaximumIncomeLevel
        Me.MarginalRate = argRate
        Me.SetAmount = argSetAmount
        Me.DateFrom = argDateFrom
        Me.DateTo = argDateTo
        Me.UpperLimit = ArgUpperLimit
    End Sub
    Public Sub New(ByVal argMinimumIncomeLevel As Decimal, ByVal argMaximumIncomeLevel As Decimal, ByVal argRate As Decimal, ByVal argSetAmount As Decimal, ByVal argDateFrom As Date, ByVal argDateTo As Date, ByVal ArgUpperLimit As Boolean, ByVal ArgShortName As String, ByVal argGetDefaultTaxAccount As Boolean)
        MyBase.New("ITX")

        Me.Description = ArgShortName
        Me.MinimumIncomeLevel = argMinimumIncomeLevel
        Me.MaximumIncomeLevel = argMaximumIncomeLevel
        Me.MarginalRate = argRate
        Me.SetAmount = argSetAmount
        Me.DateFrom = argDateFrom
        Me.DateTo = argDateTo
        Me.UpperLimit = ArgUpperLimit

        ' Looks up the entity's account references by key. The "ITXPYBL" entry becomes the owing
        ' account and the "ITXEXP" entry becomes the paid account, each stored through ToString.
        ' When the flag is False, both stay unset.
        If argGetDefaultTaxAccount Then
            Me.OwingAccountNumber = GlobalValues.CurrentEntity.AccountReferences.Item("ITXPYBL").ToString
            Me.PaidAccountNumber = GlobalValues.CurrentEntity.AccountReferences.Item("ITXEXP").ToString
        End If
    End Sub
#End Region
End Class
#End Region

#Region "Income Tax Schedule"
<Serializable()> Public Class IncomeTaxSchedule : Inherits ManageInvestObjectBase

#Region "Local Variables"

    Private StrIncomeTaxScheduleRefNo As String
    Private StrName As String
    Private ColIncomeTaxes As ArrayList 'schedule consists of variable number of Income Taxes
    Private DecAllowanceAmount As Decimal
#End Region

#Region "Income Tax Schedule Properties"
    Public Property IncomeTaxScheduleRefNo() As String
        Get
            Return Me.StrIncomeTaxScheduleRefNo
        End Get
        Set(ByVal Value As String)
            Me.StrIncomeTaxScheduleRefNo = Value
        End Set
    End Property
    Public Property Name() As String
        Get
            Return Me.StrName
        End Get
        Set(ByVal Value As String)
            Me.StrName = Value
        End Set
    End Property
    Public Property IncomeTaxes() As ArrayList
        Get
            Return Me.ColIncomeTaxes
        End Get
        Set(ByVal Value As ArrayList)
            Me.ColIncomeTaxes = Value
        End Set
    End Property
    Public Property AllowanceAmount() As Decimal
        Get
            Return Me.DecAllowanceAmount
        End Get
        Set(ByVal Value As Decimal)
            Me.DecAllowanceAmount = Value
        End Set
    End Property
#End Region


#Region "Income Tax Schedule Init"

    ''' <summary>
    ''' The new list is replaced at once by the argument, so the schedule keeps the caller's own
    ''' ArrayList. Later changes made through either reference are seen by both, and a Nothing
    ''' argument leaves IncomeTaxes as Nothing.
    ''' </summary>
    Public Sub New(ByVal ArgName As String, ByVal ArgIncomeTaxes As ArrayList, ByVal ArgAllowanceAmount As Decimal)
        MyBase.New("ITXS")
        Me.Name = ArgName
        Me.IncomeTaxes = New ArrayList
        Me.IncomeTaxes = ArgIncomeTaxes
        Me.AllowanceAmount = ArgAllowanceAmount
    End Sub
    ''' <summary>
    ''' Starts with an empty bracket list, so AddIncomeTax can be called at once;
    ''' IncomeTaxScheduleRefNo stays unset.
    ''' </summary>
    Public Sub New(ByVal ArgName As String, ByVal ArgAllowanceAmount As Decimal)
        MyBase.New("ITXS")
        Me.Name = ArgName
        Me.IncomeTaxes = New ArrayList
        Me.AllowanceAmount = ArgAllowanceAmount
    End Sub

    ''' <summary>
    ''' Only this overload sets the reference number. The allowance stays at zero.
    ''' </summary>
    Public Sub New(ByVal ArgRefNo As String, ByVal ArgName As String)
        MyBase.New("ITXS")
        Me.IncomeTaxScheduleRefNo = ArgRefNo
        Me.Name = ArgName
        Me.IncomeTaxes = New ArrayList
    End Sub
#End Region

#Region "Methods"

    ''' <summary>
    ''' Appends to the end with no duplicate or overlap check, so brackets stay in the order they
    ''' were added.
    ''' </summary>
    Public Sub AddIncomeTax(ByVal ArgIncomeTax As IncomeTax)
        Me.IncomeTaxes.Add(ArgIncomeTax)
    End Sub

#End Region

#Region "Supporting Stuff"

    Public Overrides Function ToString() As String
        Return Me.Name
    End Function

#End Region

End Class
#End Region

#Region "Income Tax Schedule Collection"
<Serializable()> Public Class IncomeTaxScheduleCollection : Inherits ManageInvestCollectionBase

#Region "Methods"

    Public Sub New()
        ' Passes the same "ITX" prefix that IncomeTax passes to its base.
        MyBase.New("ITX")

    End Sub

    ''' <summary>
    ''' Compares Code only, case-sensitively. So brackets that differ only by SubCode count as
    ''' already present.
    ''' </summary>
    Public Function Contains(ByVal Tax As IncomeTax) As Boolean
        For Each m_Tax As IncomeTax In Me.Items
            If m_Tax.Code.Equals(Tax.Code) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Keeps the first occurrence of each Description, in the order found, using an exact,
    ''' case-sensitive check. Every item read must be castable to IncomeTax, or the loop throws
    ''' InvalidCastException.
    ''' </summary>
    Public Function GetUniqueNames() As ArrayList
        Dim arrNames As New ArrayList
        For Each Tax As IncomeTax In GlobalValues.CurrentEntity.IncomeTaxScheduleCollection.Items
            If Not arrNames.Contains(Tax.Description) Then arrNames.Add(Tax.Description)
        Next
        Return arrNames
    End Function

    ''' <summary>
    ''' Each code is trimmed and upper-cased before the duplicate check, so " it" and "IT" give one
    ''' entry, "IT".
    ''' </summary>
    Public Function GetUniqueCodes() As ArrayList
        Dim arrCodes As New ArrayList
        For Each Tax As IncomeTax In GlobalValues.CurrentEntity.IncomeTaxScheduleCollection.Items
            If Not arrCodes.Contains(Tax.Code.Trim.ToUpper) Then arrCodes.Add(Tax.Code.Trim.ToUpper)
        Next
        Return arrCodes
    End Function

    ''' <summary>
    ''' Needs an exact, case-sensitive FullCode match. The loop keeps going after a hit, so the last
    ''' matching item wins, and Nothing comes back when none match.
    ''' </summary>
    Public Function GetTaxByCode(ByVal argFullCode As String) As IncomeTax
        For Each Tax As IncomeTax In GlobalValues.CurrentEntity.IncomeTaxScheduleCollection.Items
            If Tax.FullCode.Equals(argFullCode) Then GetTaxByCode = Tax
        Next
    End Function


#End Region

#Region "Transaction Lock Attributes"

    Private ObjTransactionLock As New Object

#End Region

End Class
#End Region
