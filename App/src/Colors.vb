' Maps an integer index to a fixed System.Drawing color through one shared lookup; the class is
' MustInherit, so it is used only through that shared function, never as an instance.
Imports System.Data.SqlClient

<Serializable()> Public MustInherit Class Colors
    Private Shared ColorLimit As Integer = 10

    ''' <summary>
    ''' Indexes 0 to 9 give distinct colors and 10 gives white; any other index matches no case, so
    ''' NewColor keeps its default, e.g. index 11 or -1 returns Color.Empty.
    ''' </summary>
    Public Shared Function GetColorByIndex(ByVal Index As Integer) As Color
        Dim NewColor As Color

        Select Case Index
            Case 0
                NewColor = Color.Blue
            Case 1
                NewColor = Color.Red
            Case 2
                NewColor = Color.Yellow
            Case 3
                NewColor = Color.Green
            Case 4
                NewColor = Color.Orange
            Case 5
                NewColor = Color.Purple
            Case 6
                NewColor = Color.DarkBlue
            Case 7
                NewColor = Color.DarkRed
            Case 8
                NewColor = Color.DarkGreen
            Case 9
                NewColor = Color.DarkOrange
            Case 10
                NewColor = Color.White
        End Select

        Return NewColor

    End Function

End Class
