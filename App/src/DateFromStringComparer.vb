Imports System.Data.SqlClient
Imports System.Collections

<Serializable()> Public Class DateFromStringComparer
    Implements IComparer

    ''' <summary>
    ''' x and y must be strings shaped a/b/year. Both are read as day/month/year first, so ambiguous
    ''' dates such as 03/04/2008 always compare day first.
    ''' </summary>
    Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim strDateX, strdateY As String

        strDateX = CType(x, String)
        strdateY = CType(y, String)

        Dim NewX, NewY As DateTime
        Try
            NewX = New DateTime(CInt(strDateX.Split("/".ToCharArray())(2)), CInt(strDateX.Split("/".ToCharArray())(1)), CInt(strDateX.Split("/".ToCharArray())(0)))
        Catch
            ' Reached when the string fails as day first, e.g. "12/25/2008" with month 25. It
            ' is then reread as month/day/year, and a string failing both ways throws from here.
            NewX = New DateTime(CInt(strDateX.Split("/".ToCharArray())(2)), CInt(strDateX.Split("/".ToCharArray())(0)), CInt(strDateX.Split("/".ToCharArray())(1)))
        End Try
        Try
            NewY = New DateTime(CInt(strdateY.Split("/".ToCharArray())(2)), CInt(strdateY.Split("/".ToCharArray())(1)), CInt(strdateY.Split("/".ToCharArray())(0)))
        Catch
            NewY = New DateTime(CInt(strdateY.Split("/".ToCharArray())(2)), CInt(strdateY.Split("/".ToCharArray())(0)), CInt(strdateY.Split("/".ToCharArray())(1)))
        End Try
        Return NewX.CompareTo(NewY)

    End Function

End Class
