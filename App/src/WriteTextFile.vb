' Writes a StringBuilder's text to a file in the given directory, overwriting any existing file
' and closing the writer even if the write fails.
Imports System.IO
Public Class WriteTextFile


    Public Shared Sub Write(ByVal argDirectory As String, ByVal argFileName As String, ByVal argBuilder As System.Text.StringBuilder)
        Dim MyFileWriter As StreamWriter = New StreamWriter(argDirectory & "\" & argFileName)
        Try
            MyFileWriter.Write(argBuilder.ToString)
        Finally
            MyFileWriter.Close()
        End Try
    End Sub
End Class
