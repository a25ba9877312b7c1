' Finds the internal rate of return of dated cash flows passed as a Hashtable keyed by Date. The
' constructor sorts the dates, takes the earliest as the base date and precomputes each later
' date's distance from it in years. IRR then bisects the rate, calling NPV, which discounts every
' flow by (1 + rate) raised to its year distance.
Imports System.Math

Public Class InternalRateOfReturnCalculator

    Private dteStartDate As Date
    Private colDates As ArrayList
    Private hshCashFlows As Hashtable
    Private hshFactors As Hashtable

    Public Sub New(ByVal argCashFlows As Hashtable)
        hshCashFlows = argCashFlows

        If hshCashFlows IsNot Nothing Then colDates = New ArrayList(argCashFlows.Keys)
        colDates.Sort()

        If colDates.Count > 0 Then
            ' The earliest date is the base from which every exponent is measured.
            dteStartDate = CDate(colDates(0))
        End If

        FillFactorsTable()
    End Sub

    Private Sub FillFactorsTable()

        hshFactors = New Hashtable

        For Each dte As Date In colDates
            ' No factor is stored for the base date; NPV's CDec of the missing entry gives 0, so
            ' (1 + rate)^0 = 1 and the first flow is never discounted.
            If colDates.IndexOf(dte) = 0 Then Continue For

            Dim NewDate As Date = dte
            Dim OldCashFlow As Decimal = CDec(hshCashFlows(NewDate))

            Dim span As System.TimeSpan = NewDate.Subtract(dteStartDate)
            ' For example, a date 366 days after the base gives 365 days, exactly 1 year; a date 1
            ' day after gives an exponent of 0.
            Dim decDaysDiff As Decimal = span.Days - 1 'we remove 1 because this date equates to the date after we want to add interest
            Dim decYearsDiff As Decimal = decDaysDiff / 365

            hshFactors.Add(dte, decYearsDiff)
        Next

    End Sub

    Public Function IRR(Optional ByVal argStartGuess As Decimal = 0.1D) As Decimal

        ' Bisection runs between rates of -1 and 10, with NPV rounded to 5 places.
        Return CalculateIRR(5)
    End Function

    Private Function CalculateIRR(ByVal argNumberOfDecimalPlaces As Integer) As Decimal

        Dim decNPV As Decimal = Decimal.MinusOne
        Dim decMaxPercent As Decimal = 10
        Dim decMinPercent As Decimal = -1
        Dim decNextGuess As Decimal = Decimal.Zero

        ' The loop ends when the rounded NPV is exactly zero, or when the bounds can no longer be split.
        While Decimal.Compare(decNPV, 0) <> 0
            ' The first guess is (10 + -1) / 2 = 4.5, that is a rate of 450%.
            decNextGuess = Decimal.Divide(Decimal.Add(decMaxPercent, decMinPercent), 2)
            ' When the midpoint equals a bound, Decimal precision cannot narrow the interval
            ' further.
            If decNextGuess = decMinPercent OrElse decNextGuess = decMaxPercent Then Exit While
            decNPV = NPV(decNextGuess, argNumberOfDecimalPlaces)

            ' A positive NPV raises the lower bound, a negative one lowers the upper bound; the
            ' bisection therefore assumes NPV falls as the rate rises.
            If Decimal.Compare(decNPV, Decimal.Zero) > 0 Then
                decMinPercent = decNextGuess
            ElseIf Decimal.Compare(decNPV, Decimal.Zero) < 0 Then
                decMaxPercent = decNextGuess
            End If

        End While

        Return decNextGuess
    End Function

    Private Function NPV(ByVal argRate As Decimal, ByVal argNumberOfDecimalPlaces As Integer) As Decimal

        Dim decSum As Decimal = 0
        For Each dte As Date In colDates
            Dim decCashFlow As Decimal = CDec(hshCashFlows(dte))
            Dim decPowerFactor As Decimal = CDec(hshFactors(dte))
            Dim decUp As Decimal = CDec(((1 + argRate) ^ decPowerFactor))
            Dim decAnswer As Decimal = decCashFlow / decUp
            decSum += decAnswer
        Next

        ' Rounding to the requested places lets an NPV within half a unit of that place count as
        ' exactly zero, which ends the bisection.
        Return Decimal.Round(decSum, argNumberOfDecimalPlaces)

    End Function

End Class
