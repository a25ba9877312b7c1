Option Strict On
Option Explicit On

''' <summary>
''' Pay-off lines of an option for the derivative form's chart.
''' </summary>
Public NotInheritable Class ChartMaker

    ''' <summary>
    ''' Profit or loss per unit of the underlying at expiry, against the underlying's price, for an
    ''' option taken (bought) or written (sold). Four points: twice the premium below the strike
    ''' (not below zero), the strike, the break-even (strike plus premium for a call, minus for a
    ''' put) and twice the premium above the strike. For example a call taken at strike 10.00 for
    ''' a premium of 1.00 gives (8, -1), (10, -1), (11, 0), (12, 1).
    ''' </summary>
    Public Shared Function GetChartValues(ByVal ArgAction As DerivativeAction, ByVal ArgType As DerivativeType, ByVal ArgPremium As Decimal, ByVal ArgStrikePrice As Decimal) As ChartValues
        Dim objValues As New ChartValues
        objValues.StrikePrice = ArgStrikePrice
        If ArgType = DerivativeType.CALL Then
            objValues.BreakEven = ArgStrikePrice + ArgPremium
        Else
            objValues.BreakEven = ArgStrikePrice - ArgPremium
        End If

        Dim decLow As Decimal = Math.Max(0D, ArgStrikePrice - 2 * ArgPremium)
        Dim decHigh As Decimal = ArgStrikePrice + 2 * ArgPremium
        Dim colX As Decimal() = {decLow, Math.Min(ArgStrikePrice, objValues.BreakEven), Math.Max(ArgStrikePrice, objValues.BreakEven), decHigh}

        Dim decYMin As Decimal = Decimal.MaxValue
        Dim decYMax As Decimal = Decimal.MinValue
        For Each decX As Decimal In colX
            ' The holder's gain at expiry; the writer's is its opposite.
            Dim decPayoff As Decimal
            If ArgType = DerivativeType.CALL Then
                decPayoff = Math.Max(decX - ArgStrikePrice, 0D) - ArgPremium
            Else
                decPayoff = Math.Max(ArgStrikePrice - decX, 0D) - ArgPremium
            End If
            If ArgAction = DerivativeAction.Write Then decPayoff = -decPayoff
            objValues.AddValues(decX, decPayoff)
            decYMin = Math.Min(decYMin, decPayoff)
            decYMax = Math.Max(decYMax, decPayoff)
        Next

        objValues.SuggestedXMin = decLow
        objValues.SuggestedXMax = decHigh
        objValues.SuggestedYMin = decYMin - ArgPremium
        objValues.SuggestedYMax = decYMax + ArgPremium
        Return objValues
    End Function

End Class
