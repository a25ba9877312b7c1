' Wraps a CultureInfo for display in a list: ToString gives the native name, adding the English
' name in brackets for cultures that are not English.
Imports System.Globalization

<Serializable()> Public Class CultureDisplay

#Region "Properties"
    Private objCulture As CultureInfo

    Public Sub New(ByVal argCulture As CultureInfo)
        objCulture = argCulture
    End Sub

    Public ReadOnly Property CultureInfo() As CultureInfo
        Get
            Return objCulture
        End Get
    End Property

    Public Overrides Function ToString() As String
        ' Any two-letter code containing "en" counts as English, e.g. French shows "français
        ' [French]" while English shows just "English".
        If Not CultureInfo.TwoLetterISOLanguageName.Contains("en") Then
            Return CultureInfo.NativeName & "  [" & CultureInfo.EnglishName & "]"
        Else
            Return CultureInfo.NativeName
        End If
    End Function

    Public Function EnglishName() As String
        Return CultureInfo.EnglishName
    End Function

#End Region

End Class
