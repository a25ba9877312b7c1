' Holds consumption tax definitions and a collection for looking them up. Each ConsumptionTax
' keeps a code and an optional sub-code, a percentage, a claimable input-credit percentage and
' four ledger account numbers. FullCode joins the code and sub-code, and ToString shows it. The
' collection's lookup helpers read the current entity's ConsumptionTaxCollection through
' GlobalValues rather than their own Items, so they give the same result on whichever instance
' they are called.
#Region "Tax Classes"

#Region "Consumption Tax"
<Serializable()> Public Class ConsumptionTax : Inherits ManageInvestObjectBase
#Region "Local Variables"

    Private strCode As String
    Private strSubCode As String
    Private strDescription As String
    Private decPercentage As Decimal
    Private decInputCredit As Decimal
    Private strPaidAccount As String
    Private strCollectedAccount As String
    Private strClearingAccount As String
    Private strExpenseAccount As String

#End Region

#Region "Consumption Init"
    ''' <summary>
    ''' Code and sub-code are trimmed before they are stored, so neither argument may be Nothing.
    ''' The description is stored as given. The four account numbers stay unset until they are
    ''' assigned through their properties.
    ''' </summary>
    Public Sub New(ByVal argCode As String, ByVal argSubCode As String, ByVal argDescription As String, ByVal argPercentage As Decimal, ByVal decClaimablePercentage As Decimal)
        MyBase.New("CTX")
        Me.Code = argCode.Trim
        Me.SubCode = argSubCode.Trim
        Me.Description = argDescription
        Me.Percentage = argPercentage
        Me.InputCreditPercent = decClaimablePercentage
    End Sub
#End Region

#Region "Consumption Properties"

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

    ''' <summary>
    ''' Set only from the constructor's claimable-percentage argument or through this property;
    ''' nothing in this file applies it to an amount.
    ''' </summary>
    Public Property InputCreditPercent() As Decimal
        Get
            Return Me.decInputCredit
        End Get
        Set(ByVal Value As Decimal)
            Me.decInputCredit = Value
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

    Public Property Percentage() As Decimal
        Get
            Return Me.decPercentage
        End Get
        Set(ByVal Value As Decimal)
            Me.decPercentage = Value
        End Set
    End Property

    Public Property PaidAccountNumber() As String
        Get
            Return Me.strPaidAccount
        End Get
        Set(ByVal Value As String)
            Me.strPaidAccount = Value
        End Set
    End Property

    Public Property CollectedAccountNumber() As String
        Get
            Return Me.strCollectedAccount
        End Get
        Set(ByVal Value As String)
            Me.strCollectedAccount = Value
        End Set
    End Property

    Public Property ClearingAccountNumber() As String
        Get
            Return Me.strClearingAccount
        End Get
        Set(ByVal Value As String)
            Me.strClearingAccount = Value
        End Set
    End Property

    Public Property ExpenseAccountNumber() As String
        Get
            Return Me.strExpenseAccount
        End Get
        Set(ByVal Value As String)
            Me.strExpenseAccount = Value
        End Set
    End Property

    ''' <summary>
    ''' A sub-code made only of spaces counts as empty. Example: Code "T1" with SubCode "A" gives
    ''' "T1-A", and with SubCode "" it gives "T1".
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
End Class
#End Region

#Region "Consumption Tax Collection"
<Serializable()> Public Class ConsumptionTaxCollection : Inherits ManageInvestCollectionBase

#Region "Tax Init"

    Public Sub New()
        MyBase.New("CTX")
    End Sub

#End Region

#Region "Tax Methods"
    ''' <summary>
    ''' Matches on Code alone with a case-sensitive comparison. So taxes "T1-A" and "T1-B" count as
    ''' the same tax, and "t1" does not match "T1".
    ''' </summary>
    Public Function Contains(ByVal Tax As ConsumptionTax) As Boolean
        For Each m_Tax As ConsumptionTax In Me.Items
            If m_Tax.Code.Equals(Tax.Code) Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Codes are trimmed and upper-cased before the duplicate check, so " t1" and "T1 " yield one
    ''' entry, "T1". Entries keep the order in which each code first appears.
    ''' </summary>
    Public Function GetUniqueCodes() As ArrayList
        Dim arrCodes As New ArrayList
        For Each Tax As ConsumptionTax In GlobalValues.CurrentEntity.ConsumptionTaxCollection.Items
            If Not arrCodes.Contains(Tax.Code.Trim.ToUpper) Then arrCodes.Add(Tax.Code.Trim.ToUpper)
        Next
        Return arrCodes
    End Function
    ''' <summary>
    ''' Needs an exact, case-sensitive FullCode match. The loop does not stop at a hit, so with
    ''' duplicates the last match is returned. With no match the function returns Nothing.
    ''' </summary>
    Public Function GetTaxByCode(ByVal argFullCode As String) As ConsumptionTax
        For Each Tax As ConsumptionTax In GlobalValues.CurrentEntity.ConsumptionTaxCollection.Items
            If Tax.FullCode.Equals(argFullCode) Then GetTaxByCode = Tax
        Next
    End Function
#End Region

#Region "Transaction Lock Attributes"

    Private ObjTransactionLock As New Object

#End Region
End Class
#End Region
#End Region 'consumption
