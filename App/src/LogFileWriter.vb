' Collects timestamped log events in memory and writes them all at once to a fixed file in the
' Temp folder under ManageInvestRegistry.FilesPath. Nothing reaches disk until CloseLogFile is
' called.
Imports System.IO
Imports System.Text
Imports Microsoft.Win32
Public Class LogFileWriter

    Private StrFileName As String = ManageInvestRegistry.FilesPath & "\Temp\SimpleFundImport.log"
    Private ObjWriter As StreamWriter
    Private ObjReader As StreamReader
    Private StbFileBuilder As New StringBuilder
    Public Sub Log(ByVal StrText As String)
        StbFileBuilder.Append("Time: " & Today.ToLongDateString & "    " & Now.ToLongTimeString & vbNewLine & "Event: " & StrText & vbNewLine & "====================================================================" & vbNewLine)

    End Sub

    Public Sub CloseLogFile()

        If ObjReader IsNot Nothing Then
            ObjReader.Close()
        End If
        ' File.CreateText overwrites an existing file, so entries from earlier runs are replaced.
        ObjWriter = File.CreateText(StrFileName)


        ObjWriter.Write(StbFileBuilder.ToString)
        ObjWriter.Flush()
        ObjWriter.Close()
    End Sub

End Class
