' Describes one financial year as a start date and an end date. ToString formats both dates with
' the current entity's culture. The typed Equals treats two instances as the same year when both
' of their dates match, and Account.YearEndBalance relies on this to find year-end balances stored
' under another instance.
Option Explicit On
Option Strict On

<Serializable()> Public Class FinancialYear

    Private dteStartDate As Date
    Private dteEndDate As Date
    Private ObjTransactionLock As New Object

    Public Sub New(ByVal DteStart As Date, ByVal DteEnd As Date)
        dteStartDate = DteStart
        dteEndDate = DteEnd
    End Sub

    Public Property StartDate() As Date

        Get
            Return dteStartDate
        End Get

        Set(ByVal Value As Date)
            dteStartDate = Value
        End Set
    End Property

    Public Property EndDate() As Date
        Get
            Return Me.dteEndDate
        End Get
        Set(ByVal value As Date)
            Me.dteEndDate = value
        End Set
    End Property


    Public Overrides Function ToString() As String
        ' "d" is the culture's short date pattern, so the text depends on
        ' GlobalValues.CurrentEntity.CultureInfo.
        Return Me.StartDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & " to " & Me.EndDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
    End Function

    ''' <summary>
    ''' This overload takes a FinancialYear and is chosen when the argument is typed as one. It
    ''' compares both dates, and non-short-circuit And evaluates both comparisons.
    ''' </summary>
    Public Function Equals(ByVal FinYear As FinancialYear) As Boolean
        If Me.StartDate.Equals(FinYear.StartDate) And Me.EndDate.Equals(FinYear.EndDate) Then
            Return ( _
                True _
            )
        Else
            Return ( _
                False _
            )
        End If

    End Function

End Class
