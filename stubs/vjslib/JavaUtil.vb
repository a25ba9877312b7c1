' Stand-in for J#'s java.util and java.util.zip (vjslib): Enumeration, ZipEntry, ZipOutputStream
' and ZipFile, as far as ZipUtility and FrmImportExportTransactions use them. The archives are
' real zip files, written and read by System.IO.Compression.ZipArchive.
Imports System.IO.Compression
Imports java.io

Namespace java.util

    Public Interface Enumeration
        Function hasMoreElements() As Boolean
        Function nextElement() As Object
    End Interface

End Namespace

Namespace java.util.zip

    Public Class ZipEntry

        Public Const STORED As Integer = 0
        Public Const DEFLATED As Integer = 8

        Private ReadOnly strName As String
        Private intMethod As Integer = -1
        Private lngSize As Long = -1

        Public Sub New(ByVal name As String)
            If name Is Nothing Then Throw New ArgumentNullException("name")
            Me.strName = name
        End Sub

        Friend Sub New(ByVal argEntry As ZipArchiveEntry)
            Me.New(argEntry.FullName)
            Me.lngSize = argEntry.Length
        End Sub

        Public Function getName() As String
            Return Me.strName
        End Function

        Public Sub setMethod(ByVal method As Integer)
            If method <> STORED AndAlso method <> DEFLATED Then Throw New ArgumentException("invalid compression method")
            Me.intMethod = method
        End Sub

        Public Function getMethod() As Integer
            Return Me.intMethod
        End Function

        ''' <summary>The uncompressed size, or -1 when it is not known.</summary>
        Public Function getSize() As Long
            Return Me.lngSize
        End Function

        Public Function isDirectory() As Boolean
            Return Me.strName.EndsWith("/")
        End Function

        Public Overrides Function ToString() As String
            Return Me.strName
        End Function
    End Class

    ''' <summary>
    ''' Writes a zip archive to an output stream, one entry after another. Entry names are stored
    ''' with forward slashes and without a leading slash, as the zip format wants.
    ''' </summary>
    Public Class ZipOutputStream
        Inherits OutputStream

        Public Const STORED As Integer = ZipEntry.STORED
        Public Const DEFLATED As Integer = ZipEntry.DEFLATED

        Private ReadOnly objOut As OutputStream
        Private objArchive As ZipArchive
        Private objEntryStream As System.IO.Stream
        Private intDefaultMethod As Integer = DEFLATED

        Public Sub New(ByVal out As OutputStream)
            Me.objOut = out
            Me.objArchive = New ZipArchive(New SinkStream(out), ZipArchiveMode.Create, True)
        End Sub

        Public Sub setMethod(ByVal method As Integer)
            Me.intDefaultMethod = method
        End Sub

        Public Sub putNextEntry(ByVal e As ZipEntry)
            If Me.objArchive Is Nothing Then Throw New IOException("Stream closed")
            Me.closeEntry()
            Dim intMethod As Integer = If(e.getMethod() = -1, Me.intDefaultMethod, e.getMethod())
            Dim strName As String = e.getName().Replace("\"c, "/"c).TrimStart("/"c)
            Dim objEntry As ZipArchiveEntry = Me.objArchive.CreateEntry(strName, If(intMethod = STORED, CompressionLevel.NoCompression, CompressionLevel.Optimal))
            Me.objEntryStream = objEntry.Open()
        End Sub

        Friend Overrides Sub WriteBytes(ByVal b As Byte(), ByVal off As Integer, ByVal len As Integer)
            If Me.objEntryStream Is Nothing Then Throw New IOException("no current ZIP entry")
            Me.objEntryStream.Write(b, off, len)
        End Sub

        ''' <summary>Ends the current entry; with no entry open it does nothing.</summary>
        Public Sub closeEntry()
            If Me.objEntryStream IsNot Nothing Then
                Me.objEntryStream.Dispose()
                Me.objEntryStream = Nothing
            End If
        End Sub

        Public Overrides Sub flush()
            If Me.objEntryStream IsNot Nothing Then Me.objEntryStream.Flush()
        End Sub

        ''' <summary>Ends the archive (writes its directory) and closes the stream under it; a second close does nothing.</summary>
        Public Overrides Sub close()
            If Me.objArchive Is Nothing Then Return
            Me.closeEntry()
            Me.objArchive.Dispose()
            Me.objArchive = Nothing
            Me.objOut.close()
        End Sub

        ''' <summary>A write-only .NET stream over a java.io output stream.</summary>
        Private NotInheritable Class SinkStream
            Inherits System.IO.Stream

            Private ReadOnly objTarget As OutputStream
            Private lngWritten As Long

            Public Sub New(ByVal argTarget As OutputStream)
                Me.objTarget = argTarget
            End Sub

            Public Overrides Sub Write(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer)
                Me.objTarget.WriteBytes(buffer, offset, count)
                Me.lngWritten += count
            End Sub

            Public Overrides Sub Flush()
                Me.objTarget.flush()
            End Sub

            Public Overrides ReadOnly Property CanRead As Boolean
                Get
                    Return False
                End Get
            End Property

            Public Overrides ReadOnly Property CanSeek As Boolean
                Get
                    Return False
                End Get
            End Property

            Public Overrides ReadOnly Property CanWrite As Boolean
                Get
                    Return True
                End Get
            End Property

            Public Overrides ReadOnly Property Length As Long
                Get
                    Throw New NotSupportedException()
                End Get
            End Property

            Public Overrides Property Position As Long
                Get
                    Return Me.lngWritten
                End Get
                Set(ByVal value As Long)
                    Throw New NotSupportedException()
                End Set
            End Property

            Public Overrides Function Read(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer) As Integer
                Throw New NotSupportedException()
            End Function

            Public Overrides Function Seek(ByVal offset As Long, ByVal origin As System.IO.SeekOrigin) As Long
                Throw New NotSupportedException()
            End Function

            Public Overrides Sub SetLength(ByVal value As Long)
                Throw New NotSupportedException()
            End Sub
        End Class
    End Class

    ''' <summary>Reads the entries of a zip file.</summary>
    Public Class ZipFile

        Private objArchive As ZipArchive

        Public Sub New(ByVal file As File)
            Dim objStream As System.IO.FileStream = IOException.Wrap(Function() New System.IO.FileStream(file.getPath(), System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.Read))
            Try
                Me.objArchive = New ZipArchive(objStream, ZipArchiveMode.Read, False)
            Catch ex As System.IO.InvalidDataException
                objStream.Dispose()
                Throw New IOException(ex.Message, ex)
            End Try
        End Sub

        Public Sub New(ByVal name As String)
            Me.New(New File(name))
        End Sub

        ''' <summary>A fresh enumeration of the entries, in the order they stand in the archive.</summary>
        Public Function entries() As Enumeration
            If Me.objArchive Is Nothing Then Throw New IOException("zip file closed")
            Return New EntryEnumeration(Me.objArchive.Entries)
        End Function

        Public Function getInputStream(ByVal entry As ZipEntry) As InputStream
            If Me.objArchive Is Nothing Then Throw New IOException("zip file closed")
            Dim objEntry As ZipArchiveEntry = Me.objArchive.GetEntry(entry.getName())
            If objEntry Is Nothing Then Return Nothing
            Return New EntryInputStream(objEntry.Open())
        End Function

        Public Sub close()
            If Me.objArchive IsNot Nothing Then Me.objArchive.Dispose()
            Me.objArchive = Nothing
        End Sub

        Private NotInheritable Class EntryEnumeration
            Implements Enumeration

            Private ReadOnly colEntries As IList(Of ZipArchiveEntry)
            Private intNext As Integer

            Public Sub New(ByVal argEntries As IList(Of ZipArchiveEntry))
                Me.colEntries = argEntries
            End Sub

            Public Function hasMoreElements() As Boolean Implements Enumeration.hasMoreElements
                Return Me.intNext < Me.colEntries.Count
            End Function

            Public Function nextElement() As Object Implements Enumeration.nextElement
                If Not Me.hasMoreElements() Then Throw New InvalidOperationException("no more entries")
                Me.intNext += 1
                Return New ZipEntry(Me.colEntries(Me.intNext - 1))
            End Function
        End Class

        Private NotInheritable Class EntryInputStream
            Inherits InputStream

            Private objStream As System.IO.Stream

            Public Sub New(ByVal argStream As System.IO.Stream)
                Me.objStream = argStream
            End Sub

            Public Overrides Function read(ByVal b As SByte(), ByVal off As Integer, ByVal len As Integer) As Integer
                Return ReadFrom(Me.objStream, b, off, len)
            End Function

            Public Overrides Sub close()
                If Me.objStream IsNot Nothing Then Me.objStream.Dispose()
                Me.objStream = Nothing
            End Sub
        End Class
    End Class

End Namespace
