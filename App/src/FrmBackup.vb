Imports System.IO

Public Class FrmBackup
    ' Implements BackUp of the Open Entity
    ' Enables User to Select  a Range of Attachments to be backed up

    Private CheckAllFlag As Boolean = True      ' Used in Check all, Uncheck all process
    Private LngTotalFileSize As Long                       ' Holds Total file Size of all File
    Private IntTotalFileCount As Integer               ' Holds Total File Counts
    Private FileLengths As New Dictionary(Of CheckBox, Long)   ' Length of each listed file as counted at load

    Public Property TotalFileSize() As Long
        Get
            Return LngTotalFileSize
        End Get
        Set(ByVal Value As Long)
            LngTotalFileSize = Value
        End Set
    End Property

    Public Property TotalFileCount() As Integer
        Get
            Return IntTotalFileCount
        End Get
        Set(ByVal Value As Integer)
            IntTotalFileCount = Value
        End Set
    End Property

    Public Sub BackUpResultCallback(ByVal ArgsResult As Boolean)

        If ArgsResult Then
            MessageBox.Show("Backup has been created at " + GlobalValues.CurrentEntity.BackupFolder, _
                 "Manage Invest", _
                 MessageBoxButtons.OK, _
                 MessageBoxIcon.Information)


        Else
            MessageBox.Show("Backup Could Not be created at " + GlobalValues.CurrentEntity.BackupFolder, _
                 "Manage Invest", _
                 MessageBoxButtons.OK, _
                 MessageBoxIcon.Hand)

        End If

    End Sub


    Private Sub FrmBackup_Load(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles MyBase.Load

        'Insert Help File
        Utilities.CascadeHelp(Me, "Backups.htm")


        ' Load filename as checkboxes to the panel
        LoadFileNamesAsCheckBoxes()

    End Sub

    Private Sub LoadFileNamesAsCheckBoxes()
        ' Get list of full file name - of the current  entity
        ' Update the entity file name and attached file names to the checkbox
        ' Added to the Panel pnlfiles

        PnlFiles.Controls.Clear()                    ' Clear the Control
        FileLengths.Clear()

        Dim dirinfo As New System.IO.DirectoryInfo(GlobalValues.EntitySourceFolder)
        Dim files() As System.IO.FileInfo
        Dim file As System.IO.FileInfo
        Dim Y As Integer
        Dim ChkFile As CheckBox
        Dim chkdirs() As System.IO.DirectoryInfo
        Dim chkfiles() As System.IO.FileInfo
        Dim chkdir As DirectoryInfo
        Dim chkfileinfo As FileInfo
        Dim chkfilecheckbox As CheckBox


        If dirinfo.Exists Then
            ' Reset before listing, because GetFileCheckBox adds every file to these totals.
            TotalFileSize = 0
            TotalFileCount = 0

            '  Add Main File
            Y = 4
            files = dirinfo.GetFiles()
            For Each file In files
                ChkFile = GetFileCheckBox(file, Y)
                ' Each box sits 27 pixels below the previous one, starting at 4.
                Y = Y + 27
                PnlFiles.Controls.Add(ChkFile)

                ' Select Entity The file , make it uncheckable
                If file.Name.Equals(GlobalValues.EntityFileName) Then
                    ChkFile.Text = file.Name + " (Current Entity File)"
                    ' Disabled and still checked from GetFileCheckBox, so the entity file is
                    ' always part of the backup and its totals.
                    ChkFile.Enabled = False
                End If

            Next

            ' Add Attachment Files
            chkdirs = dirinfo.GetDirectories()
            ' Only files directly inside each first-level subfolder are listed. Deeper folders are
            ' not walked.
            For Each chkdir In chkdirs

                ' get all files for each sub folder
                chkfiles = chkdir.GetFiles()
                For Each chkfileinfo In chkfiles
                    chkfilecheckbox = New CheckBox
                    chkfilecheckbox = GetFileCheckBox(chkfileinfo, Y)
                    Y = Y + 27
                    PnlFiles.Controls.Add(chkfilecheckbox)
                Next

            Next

            ' Screen Control in the Panel control
            _LblFileSize.Text = Decimal.Round(CDec(Me.TotalFileSize / (1024.0 * 1024.0)), 2).ToString + "Mb"
            ' The size label holds megabytes of 1,048,576 bytes rounded to two places. For
            ' example, 1,572,864 bytes shows as 1.5Mb.
            _LblFileCount.Text = Me.TotalFileCount.ToString


        Else
            MessageBox.Show(GlobalValues.EntitySourceFolder + " does not exist !", _
                "Manage Invest", _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Information)

        End If

    End Sub

    Private Function GetFileCheckBox(ByVal ArgFileInfo As FileInfo, _
    ByVal ArgY As Integer) As CheckBox
        ' Create a Checkbox and add the file as a text item
        ' Also update file sizes, and counts
        ' Increment Y for each file added

        Dim xchkFile As CheckBox

        xchkFile = New CheckBox
        ' Every file starts checked, so the totals after loading cover every listed file.
        xchkFile.Checked = True
        xchkFile.Text = ArgFileInfo.Name
        xchkFile.AutoSize = True
        xchkFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' The full path in Tag is what CheckClicked, the check buttons and OK read back.
        xchkFile.Tag = ArgFileInfo.FullName

        ' Enable Hints for the Long FileName

        ' Put tooltip
        TipFullFileName.SetToolTip(xchkFile, ArgFileInfo.FullName)

        xchkFile.Location = New System.Drawing.Point(10, ArgY)

        ' Update File Size, and File Count
        Me.TotalFileSize = Me.TotalFileSize + ArgFileInfo.Length
        Me.TotalFileCount = Me.TotalFileCount + 1
        FileLengths(xchkFile) = ArgFileInfo.Length
        ' Bound to Click rather than CheckedChanged, so setting Checked in code does not fire it.
        ' Check All and Uncheck All call CheckClicked themselves.
        AddHandler xchkFile.Click, AddressOf CheckClicked
        Return xchkFile

    End Function


    ''' <summary>
    ''' Runs on Click, which fires after the box has already toggled, so Checked holds the new
    ''' state. Keeps the running totals equal to the checked files only.
    ''' </summary>
    Public Sub CheckClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Subroutine to update the size and count - based on the Check Box's Checked State.

        Dim FullFileName As String
        Dim FileInfo As System.IO.FileInfo
        ' Length is the value counted at load, not read again from disk.
        FullFileName = CType(sender, CheckBox).Tag.ToString
        FileInfo = New System.IO.FileInfo(FullFileName)


        ' Update File Size, Count On ClickS
        If CType(sender, CheckBox).Checked Then
            Me.TotalFileCount += 1
            Me.TotalFileSize += FileLengths(CType(sender, CheckBox))
        Else
            Me.TotalFileCount -= 1
            Me.TotalFileSize -= FileLengths(CType(sender, CheckBox))
        End If

        ' Update the Controls
        _LblFileSize.Text = Decimal.Round(CDec(Me.TotalFileSize / (1024.0 * 1024.0)), 2).ToString + "Mb"
        _LblFileCount.Text = Me.TotalFileCount.ToString
    End Sub

    Private Sub BttnCheck_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles BttnCheck.Click

        Dim chk As CheckBox
        Dim fi As System.IO.FileInfo

        ' Every control in the panel is cast to CheckBox and must carry a path in Tag. Only
        ' LoadFileNamesAsCheckBoxes adds controls here.
        For Each chk In PnlFiles.Controls
            fi = New System.IO.FileInfo(chk.Tag.ToString)
            ' Matching is by file name only, so any listed file with the entity file's name is
            ' left as it is.
            If Not fi.Name.Equals(GlobalValues.EntityFileName) Then
                ' Only boxes whose state really changes are passed to CheckClicked, so a second
                ' Check All does not count a file twice.
                If Not chk.Checked Then
                    chk.Checked = True
                    CheckClicked(chk, e)
                End If
            End If
        Next

    End Sub

    Private Sub BttnExit_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles BttnExit.Click

        Me.Close()

    End Sub

    Private Sub BttnOk_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles BttnOk.Click

        Dim Files As New ArrayList
        Dim FileName As String
        Dim chk As CheckBox

        For Each chk In PnlFiles.Controls
            ' The disabled entity file is collected too, since it stays checked.
            If chk.Checked Then Files.Add(CStr(chk.Tag))
        Next

        ' Create Backup Folder If it does not exist
        If Not System.IO.Directory.Exists(GlobalValues.CurrentEntity.BackupFolder) Then
            System.IO.Directory.CreateDirectory(GlobalValues.CurrentEntity.BackupFolder)
        End If

        ' Create filename with  entity file name with current date time. 
        Dim Stamp As DateTime = DateTime.Now
        FileName = GlobalValues.CurrentEntity.BackupFolder & "\" & _
                    System.IO.Path.GetFileNameWithoutExtension(GlobalValues.EntityFileName) & "-" & _
                    Stamp.Day.ToString & "-" & _
                    Stamp.Month.ToString & "-" & _
                    Stamp.Year.ToString & "-" & _
                    Stamp.Hour.ToString & "-" & _
                    Stamp.Minute.ToString & "-" & _
                    Stamp.Second.ToString & _
                    ".zip"

        ' The date fields in FileName are not zero-padded, so two backups made in the same second
        ' get the same name. The size passed is the checked total at this moment.
        If ZipUtility.BackupZipFolderWithOutParentDirectoryStructure(Files, _
                            New System.IO.DirectoryInfo(GlobalValues.EntitySourceFolder), _
                            FileName, _
                            Me.TotalFileSize) Then

            MessageBox.Show("Backup has been created at " + FileName, _
                    "Manage Invest", _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Information)

        Else
            MessageBox.Show("Backup Could Not be created at " + FileName, _
                            "Manage Invest", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Hand)
        End If


    End Sub

    Private Sub BttnUncheck_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles BttnUncheck.Click

        Dim chk As CheckBox
        Dim FileInfo As System.IO.FileInfo

        For Each chk In PnlFiles.Controls
            FileInfo = New System.IO.FileInfo(chk.Tag.ToString)
            If Not FileInfo.Name.Equals(GlobalValues.EntityFileName) Then
                If chk.Checked Then
                    chk.Checked = False
                    CheckClicked(chk, e)
                End If
            End If
        Next

    End Sub


    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MessageBox.Show(GlobalValues.EntityFileName)
    End Sub


End Class
