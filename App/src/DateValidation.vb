Option Strict On
Option Explicit On

''' <summary>
''' Date checks against the current entity.
''' </summary>
Public NotInheritable Class DateValidation

    ''' <summary>
    ''' True when the date (its day only) lies in the current entity's financial period, both ends
    ''' included.
    ''' </summary>
    Public Shared Function IsWithinEntityFinancialPeriod(ByVal ArgDate As Date) As Boolean
        Return ArgDate.Date >= GlobalValues.CurrentEntity.StartOfPeriod.Date AndAlso ArgDate.Date <= GlobalValues.CurrentEntity.EndOfPeriod.Date
    End Function

End Class
