Imports System.IO

''' <summary>
''' Handles restoration of a backup file.
''' </summary>
''' <remarks></remarks>
<System.Runtime.InteropServices.ComVisible(False)> _
Partial Public Class RestoreBackup

    Delegate Sub DirectoryMovementCompletedEventHandler()
    Delegate Sub ExtractionCompletedEventHandler()
    Event ExtractionCompleted As ExtractionCompletedEventHandler
    Event DirectoryMovementCompleted As DirectoryMovementCompletedEventHandler

    Private _strZipFileToRestoreFrom As String
    Private _strTempFolderLocation As String
    Private _strTempFolderpath As String
    Private _strRestoreLocation As String
    Private _strrestorepath As String
    ''' <summary>
    ''' CopyDirRecurse is Shared and reports through this field, so the progress form is shared by
    ''' every instance of this class.
    ''' </summary>
    Private Shared _frmProgressObj As FrmReportProgress
    Private Shared _frmTrackerObj As FrmSimpleTracker
    Private FileInFoSelectedFile As FileInfo
    Private _FrmSelectEntityObjRef As FrmSelectEntity
    Private _FrmMainRef As FrmMain
    Private _boolCopyFailed As Boolean
    Private _boolExtractionFailed As Boolean
    ''' <summary>
    ''' The overwrite default is True and Shared, so changing OverWriteFiles affects every restore
    ''' in the process.
    ''' </summary>
    Shared _boolOverWrite As Boolean = True

    Public Sub New()

        _strZipFileToRestoreFrom = ""
        _strTempFolderLocation = ""
        _strTempFolderpath = ""
        _strRestoreLocation = ""
        _strrestorepath = ""
        FileInFoSelectedFile = Nothing
        _FrmSelectEntityObjRef = Nothing
        _FrmMainRef = Nothing

    End Sub

    ''' <summary>
    ''' A Reference to FrmMain
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property FrmMainRef() As FrmMain
        Get
            Return _FrmMainRef
        End Get
        Set(ByVal value As FrmMain)
            _FrmMainRef = value
        End Set
    End Property

    ''' <summary>
    ''' A reference to Frmselectentity.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property FrmSelectEntityRef() As FrmSelectEntity
        Get
            Return _FrmSelectEntityObjRef
        End Get
        Set(ByVal value As FrmSelectEntity)
            _FrmSelectEntityObjRef = value
        End Set
    End Property

    ''' <summary>
    ''' The Selected MinvFile
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SelectedMinvFile() As FileInfo
        Get
            Return FileInFoSelectedFile
        End Get
        Set(ByVal value As FileInfo)
            FileInFoSelectedFile = value
        End Set
    End Property

    ''' <summary>
    ''' The restore path
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property RestorePath() As String
        Get
            Return _strrestorepath
        End Get
        Set(ByVal value As String)
            _strrestorepath = value
        End Set
    End Property

    ''' <summary>
    ''' The tracker form.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Property TrackerForm() As FrmSimpleTracker
        Get
            Return _frmTrackerObj
        End Get
        Set(ByVal value As FrmSimpleTracker)
            _frmTrackerObj = value
        End Set
    End Property

    ''' <summary>
    ''' Overwrites files that are staged to be overwritten
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Property OverWriteFiles() As Boolean
        Get
            Return _boolOverWrite
        End Get
        Set(ByVal value As Boolean)
            _boolOverWrite = value
        End Set
    End Property

    ''' <summary>
    ''' The location to which the files will be restored.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property RestoreLocation() As String
        Get
            Return _strRestoreLocation
        End Get
        Set(ByVal value As String)
            _strRestoreLocation = value
        End Set
    End Property

    ''' <summary>
    ''' The location to which the zip file will be extraced.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property TempFolderPath() As String
        Get
            Return _strTempFolderpath
        End Get
        Set(ByVal value As String)
            _strTempFolderpath = value
        End Set
    End Property

    ''' <summary>
    ''' The location that the temp folder will be created.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property TempFolderLocation() As String
        Get
            Return _strTempFolderLocation
        End Get
        Set(ByVal value As String)
            _strTempFolderLocation = value
        End Set
    End Property

    ''' <summary>
    ''' Gets the zip file that the user wants from restore.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ZipToRestoreFrom() As String
        Get
            Return _strZipFileToRestoreFrom
        End Get
        Set(ByVal value As String)
            _strZipFileToRestoreFrom = value
        End Set
    End Property

    ''' <summary>
    ''' A reference to the progress form.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Property ProgressForm() As FrmReportProgress
        Get
            Return _frmProgressObj
        End Get
        Set(ByVal value As FrmReportProgress)
            _frmProgressObj = value
        End Set
    End Property

    ''' <summary>
    ''' Gets the file to be restored.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ObtainFileToRestoreFrom()

        'Prepare the open file dialog.
        Dim FileDialog As New OpenFileDialog

        'Check to see if the entity's backup directory is available.
        If Not GlobalValues.CurrentEntity Is Nothing AndAlso _
          (New DirectoryInfo(GlobalValues.CurrentEntity.BackupFolder)).Exists Then

            'Set it as the default
            FileDialog.InitialDirectory = _
                GlobalValues.CurrentEntity.BackupFolder
        Else

            'Set it to the root of the current drive.
            FileDialog.InitialDirectory = _
                System.Environment.CurrentDirectory.Substring(0, 3)

        End If

        'Filter for only zips
        FileDialog.Filter = "Zip files (*.zip)|*.zip"
        FileDialog.DefaultExt = "zip"

        'Restore the current directory when the dialog closes.
        FileDialog.RestoreDirectory = True

        'Get the selected file.
        If FileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

            'Stage it for restoration.
            If System.IO.File.Exists(FileDialog.FileName) Then
                ' On cancel or a missing file, ZipToRestoreFrom keeps its previous value. A new
                ' instance has an empty string, which ConfirmTempFolder refuses.
                ZipToRestoreFrom = FileDialog.FileName
            End If

        End If

    End Sub

    ''' <summary>
    ''' Confirms the folder that the temporary folder will be created in.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ConfirmTempFolder()

        'Will only continue if we have a zip file to restore from.
        If Not ZipToRestoreFrom Is Nothing AndAlso Not ZipToRestoreFrom.Equals( _
          String.Empty) Then

            'Obtains a folder from the user. The obtained folder will then be assigned to the TempFolderLocation
            Dim ObjFolderConfirmer As New FrmFolderConfirmer( _
                My.Computer.FileSystem.SpecialDirectories.MyDocuments)
            ' The folder form is shown modelessly. The restore continues in
            ' OnObtainedTempDirectoryLocation only when a folder is confirmed, then extraction,
            ' ExtractionCompleted, ConfirmRestoreTarget and the copy follow in that order.
            AddHandler ObjFolderConfirmer.ObtainedDirectoryName, _
              AddressOf OnObtainedTempDirectoryLocation

            'Gets the folder.
            ObjFolderConfirmer.Show()

        End If

    End Sub

    ''' <summary>
    ''' Unzips the backed up file.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub UnzipBackupFileToRestoreFrom()

        Console.WriteLine("Thread 2")
        'Will start the unzipping process in to the TempFolderPath. 
        'When this is completed we will be able to continue on.
        _boolExtractionFailed = False
        Try
            ZipUtility.UnzipBackedUpZipFile(ZipToRestoreFrom, TempFolderPath)
        Catch ex As Exception
            _boolExtractionFailed = True
            MessageBox.Show("The backup could not be extracted: " & ex.Message, "Restoration Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Creates a temp folder in the confirmed location.
    ''' </summary>
    ''' <param name="ArgsStrTempFolderLocation"></param>
    ''' <remarks></remarks>
    Private Sub OnObtainedTempDirectoryLocation(ByVal ArgsStrTempFolderLocation As String)

        ' Pending UI messages are processed before the blocking extraction wait begins.
        Application.DoEvents()
        'Create the temp folder and store it in TempFolderLocation
        TempFolderLocation = FileUtility.AppendTerminalBackslash( _
            ArgsStrTempFolderLocation)

        'Creates the temp folder. If the temp folder already exists this part of the code will be skipped.
        'And will go return a ref of the folder that we are using.
        Dim objTempFolder As New DirectoryInfo(TempFolderLocation)

        ' Creating the temp location only when it is missing lets an existing folder be reused.
        If Not objTempFolder.Exists Then objTempFolder.Create()

        'Creates the folder that the backed up files will be placed on
        Dim strOldTempDir As String = Path.Combine(objTempFolder.FullName, "TempDir")
        If Directory.Exists(strOldTempDir) Then Directory.Delete(strOldTempDir, True)
        Dim SubDir As DirectoryInfo = objTempFolder.CreateSubdirectory("TempDir")
        ' A TempDir left from an earlier extraction is removed first, so only the new files
        ' are present.
        TempFolderPath = SubDir.FullName

        'Creates a thread for the extraction process.
        Dim ThreadForExtraction As New System.Threading.Thread( _
            AddressOf UnzipBackupFileToRestoreFrom)
        ' A background thread does not keep the process alive if the application exits during
        ' extraction.
        ThreadForExtraction.IsBackground = True
        ThreadForExtraction.Start()

        ' The UI thread polls every 100 ms and pumps messages while extraction runs, so forms stay
        ' responsive. This also means user input can be handled during the wait.
        Dim ThreadisStillOperating As Boolean = True
        While ThreadisStillOperating = True

            'Calm down for a moment.
            Threading.Thread.Sleep(100)

            If ThreadForExtraction.IsAlive() Then
                ThreadisStillOperating = True
            Else
                ThreadisStillOperating = False
            End If

            Application.DoEvents()

        End While

        ' The thread is already finished here. Join only confirms it before ExtractionCompleted is
        ' raised on the UI thread.
        ThreadForExtraction.Join()

        'Unzipping is complete.
        If Not _boolExtractionFailed Then RaiseEvent ExtractionCompleted()

    End Sub

    ''' <summary>
    ''' Confirms the location that the backup will be restored to.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ConfirmRestoreTarget()

        'Allows the user to select a the folder that he wants to copy the system files to.
        'Default folder will be the windows drive.
        Dim CurrentWindowsRootPath As String = IO.Path.GetPathRoot(If(System.Environment.GetEnvironmentVariable("SystemRoot"), System.Environment.CurrentDirectory))
        ' GetPathRoot keeps the drive root, so a SystemRoot of "C:\Windows" gives
        ' "C:\ManageInvestData" (where there is no SystemRoot, the root of the current folder).
        Dim DefaultManageInvestDataFolder As String = CurrentWindowsRootPath & "ManageInvestData"
        RestoreLocation = DefaultManageInvestDataFolder

        'Confirms the user's backup file selection.
        Dim ObjFolderConfirmer As New FrmFolderConfirmer(RestoreLocation)

        'Tells the folder confirmer listener that this is coming from a backup.
        ObjFolderConfirmer.FormRestore = True

        'Confirm the choice of the user
        ObjFolderConfirmer.Description = "Please confirm the destination location for the restored files." & vbNewLine & _
            "This will be set as the data directory for the restored entity."
        ' The copy starts from this handler, and only after the user confirms a destination.
        AddHandler ObjFolderConfirmer.ObtainedDirectoryName, AddressOf OnObtainedRestoreDirectoryName

        'Gets the folder.
        ObjFolderConfirmer.Show()

    End Sub

    Private Sub OnObtainedRestoreDirectoryName(ByVal ArgsStrRestoreFolderLocation As String)

        RestoreLocation = FileUtility.AppendTerminalBackslash(ArgsStrRestoreFolderLocation)

        'The file movement thread.
        Dim FileMovementThread As System.Threading.Thread

        Dim StrmovementDirectoryPath As String = FileUtility.AppendTerminalBackslash(RestoreLocation)
        If Directory.Exists(StrmovementDirectoryPath) Then

            'Will backup to an existing directory.
            Dim movementdirectory As New DirectoryInfo(StrmovementDirectoryPath)

            ' A drive root is never checked for existing files, so restoring straight to a root
            ' shows no overwrite prompt.
            If movementdirectory.FullName <> movementdirectory.Root.FullName Then

                Dim intFileCounter As Integer = movementdirectory.GetFiles("*.*", SearchOption.AllDirectories).Length
                ' Any single file anywhere below the destination, including in subfolders,
                ' triggers the prompt.
                If intFileCounter > 0 Then

                    'Checks to make sure that you are sure that you wanted to overwrite the files.
                    Dim TheDialog As DialogResult = MessageBox.Show("The selected directory contains old files for this entity. Some or all of these files may be overwritten." & vbNewLine & vbNewLine & _
                                                            "Are you sure you still wish to continue?", _
                                                            "File Copy Confirmation", MessageBoxButtons.YesNo, _
                                                            MessageBoxIcon.Question)

                    ' Answering No ends the restore before any copy. The extracted temp folder is
                    ' not removed on this path.
                    If TheDialog = Windows.Forms.DialogResult.No Then Exit Sub

                End If

            End If

        End If

        'Launch the progress meter.
        ProgressForm = New FrmReportProgress("Copying files to " & RestoreLocation)
        ' The copy cannot be cancelled once started.
        ProgressForm.HideCancel()
        ProgressForm.UpdateSetMinorMessageOnly("Please wait one moment...")
        ProgressForm.Show()

        'Starts the file movement
        FileMovementThread = New System.Threading.Thread(AddressOf CopyDir)
        FileMovementThread.IsBackground = True
        FileMovementThread.Start()

        'Calm down for a moment.
        While FileMovementThread.IsAlive
            Threading.Thread.Sleep(100)
            Application.DoEvents()
        End While
        FileMovementThread.Join()

        If Not _boolCopyFailed Then RaiseEvent DirectoryMovementCompleted()

    End Sub

    ''' <summary>
    ''' Copies the directory.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CopyDir()
        Dim srcdir As New DirectoryInfo(FileUtility.AppendTerminalBackslash( _
            TempFolderPath))
        ' The file count covers all subfolders and becomes the progress maximum. For example, 3
        ' top-level files and 2 in a subfolder give 5.
        Dim intFileCount As Integer = srcdir.GetFiles("*.*", SearchOption.AllDirectories).Length

        'Prepare the progress meter.
        ProgressForm.UpdateSetMaxValue(intFileCount)

        'Move the files from the temporary folder to the restore directory.
        _boolCopyFailed = False
        Try
            CopyDirRecurse(TempFolderPath, RestoreLocation, RestoreLocation, OverWriteFiles, intFileCount)
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
            _boolCopyFailed = True
            MessageBox.Show("The restored files could not be copied: " & ex.Message, "Restoration Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        'The copy is complete.
        ProgressForm.UpdateSetComplete()

    End Sub

    ''' <summary>
    ''' Copies the old directory to the new directory recursively
    ''' </summary>
    ''' <param name="sourcePath"></param>
    ''' <param name="destinationPath"></param>
    ''' <param name="originalDestination"></param>
    ''' <param name="overwrite"></param>
    ''' <param name="ArgsProgressCounter"></param>
    ''' <remarks></remarks>
    Private Overloads Shared Sub CopyDirRecurse(ByVal sourcePath As String, ByVal destinationPath As String, ByVal originalDestination As String, ByVal overwrite As Boolean, ByVal ArgsProgressCounter As Integer)

        'Perserves the original counter
        Dim intSubProgCounter As Integer = ArgsProgressCounter

        'Gets the file locations stuff
        sourcePath = FileUtility.AppendTerminalBackslash(sourcePath)
        destinationPath = FileUtility.AppendTerminalBackslash(destinationPath)

        'Creates the destination path if it does not exist
        If Not System.IO.Directory.Exists(destinationPath) Then
            System.IO.Directory.CreateDirectory(destinationPath)
            ' Missing destination folders, including nested ones reached by recursion, are created
            ' before their files are copied.
            ProgressForm.UpdateSetMinorMessageOnly("Creating directory at " & destinationPath & " ...")
        End If

        Dim strFilePath As String

        'Obtains the source directory of the currently used path.
        Dim Directory As New IO.DirectoryInfo(sourcePath)

        'Stores the file system objects of the source directory.
        Dim FileSystemObjects As IO.FileSystemInfo()
        ProgressForm.UpdateSetMinorMessageOnly("Making a list of all the file to copy from " & sourcePath & " ...")


        'Get the file system objects.
        strFilePath = Nothing
        FileSystemObjects = Directory.GetFileSystemInfos

        'Goes through each of the file system objects
        For intCounter As Integer = 0 To FileSystemObjects.Length - 1

            'Stores the current item
            Dim fsCurrentItem As System.IO.FileSystemInfo = FileSystemObjects(intCounter)

            'Goes through folders. If folders are found it will recall this function
            'and look in the next directory.
            If TypeOf fsCurrentItem Is System.IO.FileInfo Then

                'Store the files here.
                strFilePath = System.IO.Path.Combine(destinationPath, fsCurrentItem.Name)

                'File already exists, then overwrite.
                If IO.File.Exists(strFilePath) Then
                    ' With overwrite off, an existing file is left as is and the progress meter
                    ' does not advance for it.
                    If overwrite Then
                        ProgressForm.UpdateSetProgress("Overwriting file from " & fsCurrentItem.FullName & " to " & strFilePath & "...")
                        System.IO.File.Copy(fsCurrentItem.FullName, strFilePath, True)
                    End If
                    'If file does not exist, then create file.
                Else
                    ProgressForm.UpdateSetProgress("Copying file from " & fsCurrentItem.FullName & " to " & strFilePath & "...")
                    ' Copy without the overwrite flag throws if the target exists, so it is only
                    ' reached after the Exists check above.
                    System.IO.File.Copy(fsCurrentItem.FullName, strFilePath)
                End If

            Else

                ' A subfolder is skipped when its full name, with a terminal backslash, equals
                ' originalDestination, ignoring case. This keeps a destination nested inside the
                ' source from being copied into itself.
                If Not String.Equals(FileUtility.AppendTerminalBackslash(fsCurrentItem.FullName), originalDestination, StringComparison.OrdinalIgnoreCase) Then
                    ProgressForm.UpdateSetMinorMessageOnly("Creating directory at " & fsCurrentItem.FullName & "...")
                    'Any file system objects that are not classed as files.
                    CopyDirRecurse(fsCurrentItem.FullName, (destinationPath & fsCurrentItem.Name), originalDestination, overwrite, intSubProgCounter)
                End If

            End If

        Next intCounter
    End Sub

    ''' <summary>
    ''' Sets the restore path once the files have been moved and continues the restore.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RestoreBackup_DirectoryMovementCompleted() Handles Me.DirectoryMovementCompleted

        'Will continue the second step.
        Dim ObjTempDir As New DirectoryInfo(TempFolderPath)
        ' The first subfolder returned from the extraction folder is taken as the restored
        ' entity's folder. For example, RestoreLocation "C:\ManageInvestData\" with TempDir
        ' holding "Acme" gives "C:\ManageInvestData\Acme". GetDirectories()(0) throws if the
        ' archive extracted no folder.
        RestorePath = FileUtility.AppendTerminalBackslash(RestoreLocation) & ObjTempDir.GetDirectories()(0).Name

        ' This must run after RestorePath is set, because PostDirMovement deletes TempFolderPath,
        ' which is the folder read above.
        PostDirMovement()

    End Sub

    ''' <summary>
    ''' Confirms the location that the backup file will be restored.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RestoreBackup_ExtractionCompleted() Handles Me.ExtractionCompleted
        ConfirmRestoreTarget()
    End Sub

    ''' <summary>
    ''' Second path after the unzipping process.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub PostDirMovement()

        'The Temporary folder should then be cleared out.
        'At this point all that should remain is the desired directory!
        FileUtility.DestroyFolder(TempFolderPath)

        'Shows the files that were archived and allows the user to select the files that they want to restore.
        Dim MinvDirectory As New IO.DirectoryInfo(RestorePath)
        ' .minv files are searched in every subfolder of RestorePath, not only at its top level.
        Dim arrinfoMInvFiles() As IO.FileInfo = MinvDirectory.GetFiles("*.minv", SearchOption.AllDirectories)

        If arrinfoMInvFiles.Length > 0 Then
            ' With several entity files the user picks one, and the restore continues in
            ' OnFileConfirmed.
            If arrinfoMInvFiles.Length > 1 Then

                'Allows the user to choose the file.
                Dim ObjFileConfirmer As New FrmFileConfirmer(arrinfoMInvFiles)
                AddHandler ObjFileConfirmer.FileConfirmed, AddressOf OnFileConfirmed
                ObjFileConfirmer.Show()

            Else

                'Only one file found.
                SelectedMinvFile = arrinfoMInvFiles(0)
                restoreEntity()
            End If
        Else

            'Alerts the user that no entity files were restored.
            Dim msg As String = "No entity files (*.minv) were detected from the restored zip file." & _
                " The restoration process was terminated. "
            ' Nothing is rolled back here: the copied files stay in RestoreLocation.
            MessageBox.Show(msg, "Restoration Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If

    End Sub

    ''' <summary>
    ''' Confirms the file selection from the user.
    ''' </summary>
    ''' <param name="Sender"></param>
    ''' <param name="argsFileInfo"></param>
    ''' <remarks></remarks>
    Public Sub OnFileConfirmed(ByVal Sender As Object, ByVal argsFileInfo As FileInfo)

        'Will close off the form.
        Dim ObjFileConfirmer As FrmFileConfirmer = CType(Sender, FrmFileConfirmer)
        ' The confirmer is closed before the entity is loaded. DoEvents lets the close be
        ' processed first.
        ObjFileConfirmer.Close()

        Application.DoEvents()

        'Will obtain a file.
        SelectedMinvFile = argsFileInfo
        restoreEntity()
    End Sub

    ''' <summary>
    ''' Opens the restored entity file. An open entity is saved and closed first; the restored one is
    ''' registered, made current and shown with its menus (from the entity list through its LoadedEnity event).
    ''' </summary>
    Private Sub restoreEntity()
        If IsCurrentlyAnEntityOpen() AndAlso FrmMainRef IsNot Nothing Then
            GlobalValues.CurrentEntity.IsOpen = False
            If Not FrmMainRef.CloseEntity(False) Then Exit Sub
            For Each ChildForm As Form In FrmMainRef.MdiChildren
                ChildForm.Close()
            Next
        End If
        CreateNewEntityWhileOneIsOpen()
        Controller.SaveEntityRegistry()
        If FrmSelectEntityRef IsNot Nothing Then
            FrmSelectEntityRef.RaiseEventLoadedEnity()
        Else
            FrmMainRef.EnityReady(Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Checks to see if an entity is opened.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsCurrentlyAnEntityOpen() As Boolean

        Dim boolIsCurrentlyOpen As Boolean = False

        Try

            If Not GlobalValues.CurrentEntity Is Nothing Then boolIsCurrentlyOpen = True


        Catch ex As Exception

            ' Any exception while reading CurrentEntity is reported as no entity open.
            boolIsCurrentlyOpen = False

        End Try

        Return boolIsCurrentlyOpen

    End Function

    ''' <summary>
    ''' Will create a new entity.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CreateNewEntityWhileOneIsOpen()

        'Prepare the open entities.
        Dim entdef As New EntityDefinition(System.IO.Path.GetFileNameWithoutExtension(Me.SelectedMinvFile.Name), Me.SelectedMinvFile.FullName)
        ' The entity is loaded before the registry is touched, so a load failure leaves the
        ' registry unchanged.
        Dim ent As Entity = Controller.LoadEntity(entdef)

        'Registeredentity
        Dim newEntity As Boolean = True
        ' This flag is set purely from a name match with a different path. No prompt is shown.
        Dim userReallyWantsToReplace As Boolean = False
        For Each enti As EntityDefinition In GlobalValues.EntityRegistry.Items
            If enti.Name.Equals(entdef.Name) Then
                'Perform the replacement.
                newEntity = False
                ' A match on both name and path means the entity is already registered as is, so
                ' neither Add nor Update runs.
                If enti.FullPath.Equals(entdef.FullPath) Then Exit For
                userReallyWantsToReplace = True
                ' Update finds the listed entry by its ID, so the new definition takes it.
                entdef.IdNo = enti.IdNo
            End If

        Next enti

        'If we have a new entity, and no matter what, then add it to the registry.
        If newEntity Then GlobalValues.EntityRegistry.Add(entdef)
        ' Update runs only when a registered entity has the same name but a different path.
        If userReallyWantsToReplace Then GlobalValues.EntityRegistry.Update(entdef)

        'Set the current entity.
        GlobalValues.EntityFileName = Me.SelectedMinvFile.Name
        GlobalValues.EntitySourceFolder = System.IO.Path.GetDirectoryName(Me.SelectedMinvFile.FullName)
        GlobalValues.CurrentEntity = ent
        ' The culture is applied after CurrentEntity is assigned, because it is read from that
        ' entity.
        Application.CurrentCulture = GlobalValues.CurrentEntity.CultureInfo
    End Sub

End Class
