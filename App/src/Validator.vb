''' <summary>
''' Shared text checks. IsBlank is true for text that is empty after trimming. IsNonSystem is true
''' only when every character is a letter or digit, so an empty string passes. IsEmail needs the
''' first ".com" to appear after the first "@".
''' </summary>
<Serializable()> Public Class Validator

    Public Shared Function IsBlank(ByVal Text As String) As Boolean
        If Text.Trim().Length = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Shared Function IsNonSystem(ByVal text As String) As Boolean
        Dim TempChar As Char
        For Each TempChar In text.ToCharArray
            If Not Char.IsLetterOrDigit(TempChar) Then
                Return False
            End If
        Next
        Return True
    End Function

    Public Shared Function IsEmail(ByVal text As String) As Boolean
        Dim IntAtPos As Short = text.IndexOf("@")
        If IntAtPos < 0 Then Return False
        Dim DecDotComPos As Short = text.IndexOf(".com")
        If (DecDotComPos > 0) And (DecDotComPos > IntAtPos) Then
            Return True
        Else
            Return False
        End If
    End Function


End Class
