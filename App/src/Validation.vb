Option Strict On
Option Explicit On

Imports System.Globalization

''' <summary>
''' Checks of text typed into the number boxes.
''' </summary>
Public NotInheritable Class Validation

    ''' <summary>
    ''' True for text a number box may hold while it is typed into: an empty box, a lone decimal
    ''' separator, or a number in the entity's culture (thread culture without an entity), group
    ''' separators and a sign allowed. "1,234.5", "1." and "." pass; "12a" does not.
    ''' </summary>
    Public Shared Function IsNumeric(ByVal ArgsText As String) As Boolean
        If ArgsText Is Nothing Then Return True
        Dim strText As String = ArgsText.Trim
        If strText.Length = 0 Then Return True

        Dim objCulture As CultureInfo
        If GlobalValues.CurrentEntity Is Nothing Then
            objCulture = System.Threading.Thread.CurrentThread.CurrentCulture
        Else
            objCulture = GlobalValues.CurrentEntity.CultureInfo
        End If
        If strText.Equals(objCulture.NumberFormat.NumberDecimalSeparator) Then Return True

        Dim decValue As Decimal
        Return Decimal.TryParse(strText, NumberStyles.Number, objCulture, decValue)
    End Function

End Class
