' Holds an entity's accounting-period setting together with the start and end months of its year.
' The constructor assigns each value through its property. The months are stored exactly as given,
' with no check on their range or on their order against each other.
Option Strict On

<Serializable()> _
Public Class AccountingPeriodParameters

    Private enuAccountingPeridos As AccountingPeriods
    Private intStartMonthOfYear As Short
    Private intEndMonthOfYear As Short
    Private ObjTransactionLock As New Object

    ''' <summary>
    ''' Sets the period setting first, then the start month, then the end month.
    ''' </summary>
    Public Sub New(ByVal argAccountingPeriods As AccountingPeriods, ByVal argStartMonth As Short, ByVal argEndMonth As Short)

        Me.AccountingPeriods = argAccountingPeriods
        Me.StartMonthOfYear = argStartMonth
        Me.EndMonthOfYear = argEndMonth

    End Sub

    Public Property AccountingPeriods() As AccountingPeriods
        Get
            Return enuAccountingPeridos
        End Get
        Set(ByVal value As AccountingPeriods)
            enuAccountingPeridos = value
        End Set
    End Property

    Public Property StartMonthOfYear() As Short
        Get
            Return intStartMonthOfYear
        End Get
        Set(ByVal value As Short)
            intStartMonthOfYear = value
        End Set
    End Property

    Public Property EndMonthOfYear() As Short
        Get
            Return intEndMonthOfYear
        End Get
        Set(ByVal value As Short)
            intEndMonthOfYear = value
        End Set
    End Property


End Class
