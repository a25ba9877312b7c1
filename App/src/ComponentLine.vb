''' <summary>
''' Carries one named amount together with an income account number and a tax-deferred flag, does no
''' calculation, and lets every value be changed after construction through its properties.
''' </summary>
<Serializable()> _
Public Class ComponentLine

#Region "Member Variables"

    Private strName As String

    Private blnIsTaxDeferred As Boolean

    Private strIncomeAccountNumber As String

    Private decAmount As Decimal

#End Region

    Public Property Name() As String
        Get
            Return Me.strName
        End Get
        Set(ByVal value As String)
            Me.strName = value
        End Set
    End Property

    Public Property IncomeAccountNumber() As String
        Get
            Return Me.strIncomeAccountNumber
        End Get
        Set(ByVal value As String)
            Me.strIncomeAccountNumber = value
        End Set
    End Property
    Public Property Amount() As Decimal
        Get
            Return Me.decAmount
        End Get
        Set(ByVal value As Decimal)
            Me.decAmount = value
        End Set
    End Property


    Public Property TaxDeferred() As Boolean
        Get
            Return Me.blnIsTaxDeferred
        End Get
        Set(ByVal value As Boolean)
            Me.blnIsTaxDeferred = value
        End Set
    End Property

    ''' <summary>
    ''' Stores the arguments as given with no checks, so a Nothing name or account number and a zero
    ''' or negative amount are all accepted; the flag argument comes before the amount.
    ''' </summary>
    Public Sub New(ByVal argName As String, ByVal argIncomeAccountNumber As String, ByVal argIsTaxDeferred As Boolean, ByVal argAmount As Decimal)
        Me.Name = argName
        Me.IncomeAccountNumber = argIncomeAccountNumber
        Me.Amount = argAmount
        Me.TaxDeferred = argIsTaxDeferred
    End Sub
End Class
