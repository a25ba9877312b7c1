' Writes and reads zip archives through the java.util.zip and java.io stream classes, copying file
' data in fixed-size chunks and calling Application.DoEvents between chunks so the window keeps
' repainting during long copies. The Zip overloads and ZipFolderWithOutParentDirectoryStructure
' each open one archive, add a DEFLATED entry per file, then close the zip stream before its
' underlying file stream. BackupZipFolderWithOutParentDirectoryStructure does the same for a
' filtered set of files, drives a FrmReportProgress window and stamps the current entity's
' LastBackup on success. UnzipBackedUpZipFile reverses this, walking the archive twice: once to
' size the progress bar, once to extract.
Imports System
Imports System.Collections
Imports System.IO
Imports java.util
Imports java.io

Public Class ZipUtility
    ''' <summary>
    ''' Chunk size and BufferedOutputStream size used by UnzipBackedUpZipFile, and the divisor that
    ''' turns its byte counts into progress steps; the zip methods size their own arrays.
    ''' </summary>
    Public Const BUFFER As Integer = 2048

    ''' <summary>
    ''' Has no Try block, so a missing source file or an unwritable target throws straight to the
    ''' caller, unlike the DirectoryInfo overload below.
    ''' </summary>
    Public Shared Sub Zip(ByVal argsStringFileList As ArrayList, ByVal argsZipFileNameWithPath As String)
        Dim LobjFileOutputStream As New FileOutputStream(argsZipFileNameWithPath)
        Dim LobjZipOutputStream As New java.util.zip.ZipOutputStream(LobjFileOutputStream)

        ' Entries are added in list order; a path listed twice gives a duplicate entry name, which
        ' ZipOutputStream.putNextEntry rejects with an exception.
        For Each LstrFileNameAsString As String In argsStringFileList

            'read the file
            Dim LobjFileInputStream As New FileInputStream(LstrFileNameAsString)

            ' The first three characters of the full path are dropped, so 'C:\data\a.txt' is
            ' stored as 'data\a.txt'.
            Dim LobjZipEntry As New java.util.zip.ZipEntry(LstrFileNameAsString.Substring(3).Replace("\\", "/"))
            LobjZipEntry.setMethod(java.util.zip.ZipOutputStream.DEFLATED)
            LobjZipOutputStream.putNextEntry(LobjZipEntry)

            ' VB array bounds are upper bounds, so this holds 1025 elements and each read takes at
            ' most that many bytes.
            Dim data(1024) As SByte
            Dim totalWrittenBytes As Integer = 0
            Dim read As Integer = 0

            Do
                read = LobjFileInputStream.read(data, 0, data.Length)
                ' Java streams return -1 at end of data; testing for zero as well also ends the
                ' loop on an empty read.
                If read <= 0 Then Exit Do
                LobjZipOutputStream.write(data, 0, read)
                totalWrittenBytes += read
                Application.DoEvents()
            Loop While read > 0

            LobjZipOutputStream.closeEntry()
            LobjFileInputStream.close()

            Application.DoEvents()

        Next


        ' Closing the zip stream writes the archive's central directory through the still-open
        ' file stream, so it must come before the file stream is closed.
        LobjZipOutputStream.close()
        LobjFileOutputStream.close()

    End Sub

    ''' <summary>
    ''' Uses the same three-character trim as the list overload; errors go to a message box and are
    ''' not rethrown, so the caller cannot tell a failed archive from a finished one.
    ''' </summary>
    Public Shared Sub Zip(ByVal argsDirInfo As DirectoryInfo, ByVal argsZipFileNameWithPath As String)


        Try
            Dim LobjFileOutputStream As New FileOutputStream(argsZipFileNameWithPath)
            Dim LobjZipOutputStream As New java.util.zip.ZipOutputStream(LobjFileOutputStream)

            ' GetFiles with AllDirectories lists files only, so empty subfolders produce no
            ' entries.
            Dim files() As FileInfo = argsDirInfo.GetFiles( _
                  "*.*", SearchOption.AllDirectories)
            For Each LobjFileInfo As FileInfo In files

                'read the file
                Dim LstrFileNameAsString As String = LobjFileInfo.FullName

                System.Console.WriteLine(LstrFileNameAsString)

                Dim LobjFileInputStream As New FileInputStream(LstrFileNameAsString)

                Dim LobjZipEntry As New java.util.zip.ZipEntry(LstrFileNameAsString.Substring(3).Replace("\\", "/"))
                LobjZipEntry.setMethod(java.util.zip.ZipOutputStream.DEFLATED)
                LobjZipOutputStream.putNextEntry(LobjZipEntry)

                Dim data(1024) As SByte
                Dim totalWrittenBytes As Integer = 0
                Dim read As Integer = 0

                Do
                    read = LobjFileInputStream.read(data, 0, data.Length)
                    If read <= 0 Then Exit Do
                    LobjZipOutputStream.write(data, 0, read)
                    totalWrittenBytes += read
                    Application.DoEvents()
                Loop While read > 0

                LobjZipOutputStream.closeEntry()
                LobjFileInputStream.close()

                Application.DoEvents()

            Next


            LobjZipOutputStream.close()
            LobjFileOutputStream.close()
        Catch ex2 As java.lang.Exception

            ' Java-library exceptions land here and any other exception in the next handler; a
            ' partly written archive file is left on disk.
            MessageBox.Show(ex2.ToString & " " & ex2.StackTrace)

        Catch ex As Exception

            MessageBox.Show(ex.ToString & vbNewLine & ex.StackTrace)

        End Try

    End Sub

    ''' <summary>
    ''' Entry names are relative to the folder's parent, so the folder itself stays the top level. A
    ''' root folder has no parent. Failures are shown in a message box, not thrown.
    ''' </summary>
    Public Shared Sub ZipFolderWithOutParentDirectoryStructure(ByVal argsDirInfo As DirectoryInfo, ByVal argsZipFileNameWithPath As String)


        Try

            Dim LstrParentDirectory As String = argsDirInfo.Parent.FullName
            System.Console.WriteLine(LstrParentDirectory)

            Dim LobjFileOutputStream As New FileOutputStream(argsZipFileNameWithPath)
            Dim LobjZipOutputStream As New java.util.zip.ZipOutputStream(LobjFileOutputStream)

            Dim files() As FileInfo = argsDirInfo.GetFiles( _
                  "*.*", SearchOption.AllDirectories)

            For Each LobjFileInfo As FileInfo In files

                'read the file
                Dim LstrFileNameAsString As String = LobjFileInfo.FullName
                Dim LobjFileInputStream As New FileInputStream(LstrFileNameAsString)

                'Trim the FileName Path
                Dim LstrTrimmedFileName As String = LstrFileNameAsString.Substring(LstrParentDirectory.Length)
                ' Example: folder C:\data\proj has parent C:\data (7 characters), so
                ' C:\data\proj\a\b.txt becomes '\proj\a\b.txt' and then 'proj\a\b.txt'; a parent
                ' such as 'C:\' already ends with the separator, leaving no leading backslash to
                ' drop.
                If LstrTrimmedFileName.StartsWith("\") Then LstrTrimmedFileName = LstrTrimmedFileName.Substring(1)
                System.Console.WriteLine(LstrTrimmedFileName)


                ' The entry name keeps Windows backslashes as its separators.
                Dim LobjZipEntry As New java.util.zip.ZipEntry(LstrTrimmedFileName)
                LobjZipEntry.setMethod(java.util.zip.ZipOutputStream.DEFLATED)
                LobjZipOutputStream.putNextEntry(LobjZipEntry)

                Dim data(1024) As SByte
                Dim totalWrittenBytes As Integer = 0
                Dim read As Integer = 0

                Do
                    read = LobjFileInputStream.read(data, 0, data.Length)
                    If read <= 0 Then Exit Do
                    LobjZipOutputStream.write(data, 0, read)
                    totalWrittenBytes += read
                    Application.DoEvents()
                Loop While read > 0

                LobjZipOutputStream.closeEntry()
                LobjFileInputStream.close()

                Application.DoEvents()

            Next

            LobjZipOutputStream.close()
            LobjFileOutputStream.close()

        Catch ex2 As java.lang.Exception

            MessageBox.Show(ex2.ToString & " " & ex2.StackTrace)

        Catch ex As Exception

            MessageBox.Show(ex.ToString & vbNewLine & ex.StackTrace)

        End Try

    End Sub


    Public Shared Function BackupEntityAndFiles(ByVal argsFileList As ArrayList, ByVal argsDirInfo As DirectoryInfo, ByVal argsZipFileNameWithPath As String) As Boolean
        Dim LblnFlag As Boolean = False
        Try
            Dim LObjFileStream As FileStream = System.IO.File.Create(argsZipFileNameWithPath)
            Dim LobjGzip As New System.IO.Compression.GZipStream(LObjFileStream, IO.Compression.CompressionMode.Compress)

            For Each LstrFileNameAsString As String In argsFileList
                'read the file
                Dim LobjFileInputStream As FileStream = System.IO.File.OpenRead(LstrFileNameAsString)

            Next

        Catch ex As Exception
            Console.WriteLine(ex.ToString() & " " & ex.StackTrace)

            Return LblnFlag
        End Try
    End Function



    ''' <summary>
    ''' Archives only files under the folder whose full path is in argsFileList (an exact,
    ''' case-sensitive string match) or whose name equals GlobalValues.EntityFileName ignoring case;
    ''' ArgTotalSizeinBytes only scales the progress bar. Returns True after the archive is closed,
    ''' False on any exception.
    ''' </summary>
    Public Shared Function BackupZipFolderWithOutParentDirectoryStructure( _
                  ByVal argsFileList As ArrayList, _
                  ByVal argsDirInfo As DirectoryInfo, _
                  ByVal argsZipFileNameWithPath As String, _
                  ByVal ArgTotalSizeinBytes As Long) As Boolean
        Dim LblnFlag As Boolean = False
        Dim LobjFileOutputStream As FileOutputStream = Nothing
        Dim LobjFileInputStream As FileInputStream = Nothing
        Try

            ' A root folder has no parent, so this throws and the method returns False before the
            ' archive file is created.
            Dim LstrParentDirectory As String = argsDirInfo.Parent.FullName

            LobjFileOutputStream = New FileOutputStream(argsZipFileNameWithPath)
            Dim LobjZipOutputStream As New java.util.zip.ZipOutputStream(LobjFileOutputStream)

            Dim files() As FileInfo = argsDirInfo.GetFiles( _
                  "*.*", SearchOption.AllDirectories)


            ' GlobalValues.CurrentEntity must be set; it is read here for the title and again when
            ' LastBackup is stamped.
            Dim LObjFR As New FrmReportProgress("Creating backup at " & GlobalValues.CurrentEntity.BackupFolder)
            LObjFR.HideCancel()

            LObjFR.UpdateSetMinorMessageOnly("Creating backup Entity File (*.minv) at " & argsZipFileNameWithPath)
            ' Maximum is the expected kilobytes plus two, e.g. 5,000,000 bytes gives CInt(4882.8)
            ' + 2 = 4885; the read buffer below is 1024 bytes, the same unit.
            LObjFR.UpdateSetMaxValue(CInt(ArgTotalSizeinBytes / 1024) + 2)
            LObjFR.Show()
            Dim LdataReadSizeTotal As Integer = 0

            For Each LobjFileInfo As FileInfo In files

                'read the file
                Dim LstrFileNameAsString As String = LobjFileInfo.FullName

                If argsFileList.Contains(LstrFileNameAsString) OrElse LobjFileInfo.Name.ToLower.Equals(GlobalValues.EntityFileName.ToLower) Then

                    LobjFileInputStream = New FileInputStream(LstrFileNameAsString)

                    'Trim the FileName Path
                    Dim LstrTrimmedFileName As String = LstrFileNameAsString.Substring(LstrParentDirectory.Length)
                    If LstrTrimmedFileName.StartsWith("\") Then LstrTrimmedFileName = LstrTrimmedFileName.Substring(1)

                    Dim LobjZipEntry As New java.util.zip.ZipEntry(LstrTrimmedFileName)
                    LobjZipEntry.setMethod(java.util.zip.ZipOutputStream.DEFLATED)
                    LobjZipOutputStream.putNextEntry(LobjZipEntry)

                    ' Upper bound 1023 gives exactly 1024 elements.
                    Dim data(1023) As SByte
                    Dim LdataRead As Integer = 0


                    While True
                        LdataRead = LobjFileInputStream.read(data, 0, data.Length)
                        ' Only Java's -1 end-of-stream value ends this loop.
                        If LdataRead = -1 Then Exit While

                        LobjZipOutputStream.write(data, 0, LdataRead)
                        LdataReadSizeTotal += LdataRead
                        ' The total runs across all archived files and is shown in megabytes to
                        ' two places, e.g. 3,670,016 bytes shows as 3.5.
                        Dim dblDataSizeread As Double = Math.Round(LdataReadSizeTotal / (1024 * 1024), 2)
                        LObjFR.UpdateSetProgress("Compressing Data for " & LstrTrimmedFileName & " " & dblDataSizeread.ToString & " M Bytes have been copied.")

                        Application.DoEvents()
                    End While
                    Console.WriteLine("intlen " & LdataReadSizeTotal.ToString)

                    LobjZipOutputStream.flush()
                    LobjZipOutputStream.closeEntry()
                    LobjFileInputStream.close()

                End If
            Next

            LobjFileOutputStream.flush()
            LobjZipOutputStream.close()
            LobjFileOutputStream.close()
            LObjFR.UpdateSetComplete()

            ' Reached only after every stream closed without error; Today.Date carries no time
            ' part.
            GlobalValues.CurrentEntity.LastBackup = Today.Date
            LblnFlag = True
            Return LblnFlag
        Catch ex2 As java.lang.Exception
            Console.WriteLine(ex2.ToString() & " " & ex2.StackTrace)
            Return LblnFlag

        Catch ex As Exception
            Console.WriteLine(ex.ToString() & " " & ex.StackTrace)

            Return LblnFlag
        Finally
            ' A read or write that throws would otherwise leave both files open.
            If LobjFileInputStream IsNot Nothing Then LobjFileInputStream.close()
            If LobjFileOutputStream IsNot Nothing Then LobjFileOutputStream.close()
        End Try
    End Function

    ''' <summary>
    ''' A null or empty archive name returns without doing anything. A null or empty target uses the
    ''' current directory. A failure (a corrupt archive, a target that cannot be written) is thrown
    ''' to the caller.
    ''' </summary>
    Public Shared Sub UnzipBackedUpZipFile(ByVal ArgsFile As String, ByVal ArgsPath As String)
        Try

            If Not ArgsFile Is Nothing AndAlso Not ArgsFile.Equals(String.Empty) = True Then
            Else
                Exit Sub
            End If

            If Not ArgsPath Is Nothing AndAlso Not ArgsPath.Equals(String.Empty) Then
            Else
                ArgsPath = Environment.CurrentDirectory
            End If

            'show progress of the dataload in progress
            Dim LObjFR As New FrmReportProgress("Extracting files ...")
            LObjFR.HideCancel()
            LObjFR.Show()

            'first create the desired directory
            If Not Directory.Exists(ArgsPath) = True Then
                Directory.CreateDirectory(ArgsPath)
                'progress routine.
                LObjFR.UpdateSetMinorMessageOnly("Creating directory at... " & ArgsPath)
            End If

            'Open Zip archive as a file and read it
            Dim archive As New java.io.File(ArgsFile)
            Dim outputPath As New java.io.File(ArgsPath)
            ' Normalised output folder with exactly one trailing separator, e.g. 'D:\restore' and
            ' 'D:\restore\' both give 'D:\restore\'; the trailing separator keeps a sibling such
            ' as 'D:\restore2' from passing the prefix test below.
            Dim LstrOutputRoot As String = System.IO.Path.GetFullPath(ArgsPath).TrimEnd(System.IO.Path.DirectorySeparatorChar) & System.IO.Path.DirectorySeparatorChar
            LObjFR.UpdateSetMinorMessageOnly("Assigning resources for the process to begin...")

            'Open a ZipFile object to work with the archive
            Dim LobjZipFile As New java.util.zip.ZipFile(archive)
            LObjFR.UpdateSetMinorMessageOnly("Opening the zip file to read...")

            'Get an enumeration of the file's constituents
            Dim zipEntries As Enumeration = LobjZipFile.entries
            ' Two enumerations are taken because the counting pass uses up the first; the second
            ' drives extraction.
            Dim zipEntries2 As Enumeration = LobjZipFile.entries

            LObjFR.UpdateSetMinorMessageOnly("Extracting entries list from the zip file...")

            Dim totalBytesInZip As Long = 0
            Dim Ltotal As Integer = 0
            While zipEntries.hasMoreElements
                Ltotal += 1
                Dim entry As java.util.zip.ZipEntry = CType(zipEntries.nextElement, java.util.zip.ZipEntry)
                totalBytesInZip += entry.getSize
            End While

            ' Maximum is uncompressed bytes per BUFFER plus one per entry plus two, e.g. 3 entries
            ' totalling 4,096,000 bytes give 2000 + 3 + 2 = 2005.
            LObjFR.UpdateSetMaxValue(CInt(totalBytesInZip / BUFFER) + Ltotal + 2)
            ' Counts one per extracted file plus every byte read, and is divided by BUFFER when
            ' reported.
            Dim bytesRead As Integer = 0
            While zipEntries2.hasMoreElements

                'Get handle on next entry
                Dim entry As java.util.zip.ZipEntry = CType(zipEntries2.nextElement, java.util.zip.ZipEntry)
                Dim zipEntryName As String = entry.getName
                Dim destination As java.io.File = New java.io.File(outputPath, zipEntryName)

                'Only extract entries that resolve to a location inside the output folder
                Dim LstrDestinationFullPath As String = System.IO.Path.GetFullPath(destination.getPath)
                ' An entry whose name climbs out of the target, e.g. '..\x.txt' resolving to
                ' 'D:\x.txt', fails this case-insensitive prefix test and is skipped without any
                ' message.
                If Not LstrDestinationFullPath.StartsWith(LstrOutputRoot, StringComparison.OrdinalIgnoreCase) Then
                    Continue While
                End If

                Dim new_destination As java.io.File = destination.getParentFile


                Console.WriteLine("file/dir path is " & destination.getPath.Replace("/", "\"))


                'Cater for directories
                If Not Directory.Exists(new_destination.getPath() & "\") Then
                    Directory.CreateDirectory(new_destination.getPath() & "\")
                    LObjFR.UpdateSetMinorMessageOnly("Creating Directory at... " & new_destination.getPath() & "\")
                End If

                'Write files
                If Not entry.isDirectory Then

                    'build required output directory without filename :)
                    Dim sNewDirWithPath As String = destination.getPath.Replace("/", "\")
                    ' Drops the file name to get its folder, e.g. 'D:\restore\proj\a.txt' minus
                    ' 'a.txt' leaves 'D:\restore\proj\'.
                    Dim sNewDir As String = sNewDirWithPath.Substring(0, sNewDirWithPath.Length - destination.getName.Length)
                    If Not Directory.Exists(sNewDir) Then
                        LObjFR.UpdateSetMinorMessageOnly("Creating Directory at... " & sNewDir)
                        Directory.CreateDirectory(sNewDir)
                    End If

                    Dim dest As New BufferedInputStream(LobjZipFile.getInputStream(entry))
                    LObjFR.UpdateSetProgress("Extracting:  " & zipEntryName & " ...")

                    ' Counts the file itself, matching the per-entry term in the progress maximum.
                    bytesRead += 1
                    Dim Lread As Integer = 0
                    ' Upper bound BUFFER gives 2049 elements, but each read asks for at most
                    ' BUFFER bytes.
                    Dim data(BUFFER) As SByte
                    ' An existing file at the destination is overwritten, not appended to.
                    Dim fos As New FileOutputStream(destination)
                    Dim dest_out As New BufferedOutputStream(fos, BUFFER)
                    Application.DoEvents()
                    While True
                        Lread = dest.read(data, 0, BUFFER)
                        If Lread = -1 Then Exit While
                        bytesRead += Lread
                        dest_out.write(data, 0, Lread)
                        ' Progress value is the running counter over BUFFER, e.g. 4097 gives
                        ' CInt(2.0005) = 2.
                        LObjFR.UpdateSetMessageValue("Copying data across for " & zipEntryName & " ...", CInt(bytesRead / BUFFER))
                        Application.DoEvents()
                    End While
                    dest_out.flush()
                    dest_out.close()
                    dest.close()
                    LObjFR.UpdateSetMinorMessageOnly("Finalizing  " & zipEntryName & " ...")
                End If
            End While
            LobjZipFile.close()
            LObjFR.UpdateSetComplete()

        Catch ex As java.io.IOException
            ' Java I/O failures are rethrown unchanged; any other exception is written to the
            ' console first, then rethrown with Throw so its original stack trace is kept.
            Throw
        Catch ex As Exception
            Console.WriteLine(ex.ToString() & " " & ex.StackTrace)
            Throw
        End Try
    End Sub

End Class
