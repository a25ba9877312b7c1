' Stand-in for J#'s java.io (vjslib): File, the file and buffered streams and IOException, as far
' as ZipUtility and FrmImportExportTransactions use them. The streams hand the work to
' System.IO.FileStream; read returns -1 at the end of a stream, as in Java.
Namespace java.io

    Public Class IOException
        Inherits java.lang.Exception

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal cause As System.Exception)
            MyBase.New(message, cause)
        End Sub

        ''' <summary>Runs an I/O action and reports a failure of the file system as an IOException.</summary>
        Friend Shared Function Wrap(Of T)(ByVal action As Func(Of T)) As T
            Try
                Return action()
            Catch ex As System.IO.IOException
                Throw New IOException(ex.Message, ex)
            Catch ex As UnauthorizedAccessException
                Throw New IOException(ex.Message, ex)
            Catch ex As ObjectDisposedException
                Throw New IOException("Stream closed", ex)
            End Try
        End Function
    End Class

    ''' <summary>A path name. Both separators are read as one and written as the system's own.</summary>
    Public Class File

        Private ReadOnly strPath As String

        Public Sub New(ByVal pathname As String)
            Me.strPath = Normalize(pathname)
        End Sub

        Public Sub New(ByVal parent As File, ByVal child As String)
            Dim strChild As String = Normalize(child).TrimStart(System.IO.Path.DirectorySeparatorChar)
            If parent Is Nothing OrElse parent.strPath.Length = 0 Then
                Me.strPath = strChild
            ElseIf parent.strPath.EndsWith(System.IO.Path.DirectorySeparatorChar) Then
                Me.strPath = parent.strPath & strChild
            Else
                Me.strPath = parent.strPath & System.IO.Path.DirectorySeparatorChar & strChild
            End If
        End Sub

        Private Shared Function Normalize(ByVal argPath As String) As String
            Dim chrSep As Char = System.IO.Path.DirectorySeparatorChar
            Dim strNormal As String = argPath.Replace("\"c, chrSep).Replace("/"c, chrSep)
            Dim strDouble As String = chrSep & chrSep
            While strNormal.Length > 1 AndAlso strNormal.Contains(strDouble)
                strNormal = strNormal.Replace(strDouble, chrSep)
            End While
            If strNormal.Length > 1 AndAlso strNormal.EndsWith(chrSep) AndAlso Not strNormal.EndsWith(":" & chrSep) Then
                strNormal = strNormal.Substring(0, strNormal.Length - 1)
            End If
            Return strNormal
        End Function

        Public Function getPath() As String
            Return Me.strPath
        End Function

        Public Function getName() As String
            Return Me.strPath.Substring(Me.strPath.LastIndexOf(System.IO.Path.DirectorySeparatorChar) + 1)
        End Function

        ''' <summary>The folder part of the path, or Nothing when the path names no folder.</summary>
        Public Function getParentFile() As File
            Dim intLast As Integer = Me.strPath.LastIndexOf(System.IO.Path.DirectorySeparatorChar)
            If intLast < 0 OrElse intLast = Me.strPath.Length - 1 Then Return Nothing
            If intLast = 0 Then Return New File(System.IO.Path.DirectorySeparatorChar.ToString())
            Return New File(Me.strPath.Substring(0, intLast))
        End Function

        Public Overrides Function ToString() As String
            Return Me.strPath
        End Function
    End Class

    Public MustInherit Class InputStream

        ''' <summary>Reads up to len bytes into b from off; returns the count, or -1 at the end.</summary>
        Public MustOverride Function read(ByVal b As SByte(), ByVal off As Integer, ByVal len As Integer) As Integer

        Public Overridable Function available() As Integer
            Return 0
        End Function

        Public Overridable Sub close()
        End Sub

        ''' <summary>Reads from a .NET stream into a signed-byte buffer.</summary>
        Friend Shared Function ReadFrom(ByVal argStream As System.IO.Stream, ByVal b As SByte(), ByVal off As Integer, ByVal len As Integer) As Integer
            If argStream Is Nothing Then Throw New IOException("Stream closed")
            If len = 0 Then Return 0
            Dim bytBuffer(len - 1) As Byte
            Dim intRead As Integer = IOException.Wrap(Function() argStream.Read(bytBuffer, 0, len))
            If intRead <= 0 Then Return -1
            Buffer.BlockCopy(bytBuffer, 0, b, off, intRead)
            Return intRead
        End Function
    End Class

    Public MustInherit Class OutputStream

        ''' <summary>Writes len bytes of b from off.</summary>
        Public Overridable Sub write(ByVal b As SByte(), ByVal off As Integer, ByVal len As Integer)
            Dim bytBuffer(len - 1) As Byte
            Buffer.BlockCopy(b, off, bytBuffer, 0, len)
            Me.WriteBytes(bytBuffer, 0, len)
        End Sub

        Friend MustOverride Sub WriteBytes(ByVal b As Byte(), ByVal off As Integer, ByVal len As Integer)

        Public Overridable Sub flush()
        End Sub

        Public Overridable Sub close()
        End Sub
    End Class

    Public Class FileInputStream
        Inherits InputStream

        Private objStream As System.IO.FileStream

        Public Sub New(ByVal name As String)
            Me.objStream = IOException.Wrap(Function() New System.IO.FileStream(name, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.ReadWrite))
        End Sub

        Public Sub New(ByVal file As File)
            Me.New(file.getPath())
        End Sub

        Public Overrides Function read(ByVal b As SByte(), ByVal off As Integer, ByVal len As Integer) As Integer
            Return ReadFrom(Me.objStream, b, off, len)
        End Function

        Public Overrides Function available() As Integer
            If Me.objStream Is Nothing Then Throw New IOException("Stream closed")
            Return CInt(Math.Min(Integer.MaxValue, Me.objStream.Length - Me.objStream.Position))
        End Function

        Public Overrides Sub close()
            If Me.objStream IsNot Nothing Then Me.objStream.Dispose()
            Me.objStream = Nothing
        End Sub
    End Class

    Public Class FileOutputStream
        Inherits OutputStream

        Private objStream As System.IO.FileStream

        Public Sub New(ByVal name As String)
            Me.objStream = IOException.Wrap(Function() New System.IO.FileStream(name, System.IO.FileMode.Create, System.IO.FileAccess.Write, System.IO.FileShare.Read))
        End Sub

        Public Sub New(ByVal file As File)
            Me.New(file.getPath())
        End Sub

        Friend Overrides Sub WriteBytes(ByVal b As Byte(), ByVal off As Integer, ByVal len As Integer)
            If Me.objStream Is Nothing Then Throw New IOException("Stream closed")
            Dim objStream As System.IO.FileStream = Me.objStream
            IOException.Wrap(Function()
                                 objStream.Write(b, off, len)
                                 Return len
                             End Function)
        End Sub

        ''' <summary>Like Java's, flushing or closing a closed file stream does nothing.</summary>
        Public Overrides Sub flush()
            If Me.objStream IsNot Nothing Then Me.objStream.Flush()
        End Sub

        Public Overrides Sub close()
            If Me.objStream IsNot Nothing Then Me.objStream.Dispose()
            Me.objStream = Nothing
        End Sub
    End Class

    Public Class BufferedInputStream
        Inherits InputStream

        Private ReadOnly objIn As InputStream

        Public Sub New(ByVal [in] As InputStream)
            Me.objIn = [in]
        End Sub

        Public Overrides Function read(ByVal b As SByte(), ByVal off As Integer, ByVal len As Integer) As Integer
            Return Me.objIn.read(b, off, len)
        End Function

        Public Overrides Function available() As Integer
            Return Me.objIn.available()
        End Function

        Public Overrides Sub close()
            Me.objIn.close()
        End Sub
    End Class

    Public Class BufferedOutputStream
        Inherits OutputStream

        Private ReadOnly objOut As OutputStream

        Public Sub New(ByVal out As OutputStream, ByVal size As Integer)
            If size <= 0 Then Throw New ArgumentException("Buffer size <= 0")
            Me.objOut = out
        End Sub

        Friend Overrides Sub WriteBytes(ByVal b As Byte(), ByVal off As Integer, ByVal len As Integer)
            Me.objOut.WriteBytes(b, off, len)
        End Sub

        Public Overrides Sub flush()
            Me.objOut.flush()
        End Sub

        Public Overrides Sub close()
            Me.objOut.flush()
            Me.objOut.close()
        End Sub
    End Class

End Namespace
