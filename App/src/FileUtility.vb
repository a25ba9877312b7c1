Option Strict On
Option Explicit On

Imports System.IO

''' <summary>
''' Folder helpers for start-up, the entity screens, the import backup and the restore.
''' </summary>
Public NotInheritable Class FileUtility

    ''' <summary>
    ''' Ends the path with a separator so a file or folder name can be appended. A path that already
    ''' ends with "\" or the platform separator is returned as it is.
    ''' </summary>
    Public Shared Function AppendTerminalBackslash(ByVal ArgsPath As String) As String
        If ArgsPath.EndsWith("\") OrElse ArgsPath.EndsWith(Path.DirectorySeparatorChar.ToString) Then
            Return ArgsPath
        End If
        Return ArgsPath & Path.DirectorySeparatorChar
    End Function

    ''' <summary>
    ''' Total size in bytes of every file in the folder and its subfolders.
    ''' </summary>
    Public Shared Function GetDirectorySize(ByVal ArgsDirectory As DirectoryInfo) As Long
        Dim lngSize As Long = 0
        For Each objFile As FileInfo In ArgsDirectory.GetFiles("*", SearchOption.AllDirectories)
            lngSize += objFile.Length
        Next
        Return lngSize
    End Function

    ''' <summary>
    ''' Deletes the folder with everything in it. A folder that is not there is left alone.
    ''' </summary>
    Public Shared Sub DestroyFolder(ByVal ArgsFolderPath As String)
        If Directory.Exists(ArgsFolderPath) Then
            Directory.Delete(ArgsFolderPath, True)
        End If
    End Sub

End Class
