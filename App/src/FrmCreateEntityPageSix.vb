''' <summary>
''' Final page of the new-entity wizard: it collects an optional password plus data, attachments and
''' backup folders, then completes and saves the entity. The Activated handler fills default folder
''' paths once per entity. The Next handler is a chain of checks, and any failed check or "No"
''' answer returns the user to the page with nothing saved. Only after all the checks pass does it
''' create the folders, set up default exchanges, the GICS table and a Cash asset, save the entity,
''' add it to the entity registry and pass control to the WizardController. Back, Next and Cancel
''' all go through the WizardController, so that property must be set before the page is used.
''' </summary>
Public Class FrmCreateEntityPageSix
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

#Region "Class members"
    ''' <summary>
    ''' Wizard driver that this page hands itself to for Next, Back and Cancel; it is only set
    ''' through the WizardController property.
    ''' </summary>
    Private objWizardController As WizardController
    ''' <summary>
    ''' Name of the entity whose default folders were last written into the text boxes; it stays
    ''' Nothing until the first activation.
    ''' </summary>
    Private strDefaultFoldersEntityName As String

#End Region

    ''' <summary>
    ''' Activated fires each time the form regains focus, including after any message box or browse
    ''' dialog closes, so the defaults must not be rewritten on every call.
    ''' </summary>
    Private Sub FrmCreateEntityPageSix_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        'only fill in the default folders once per entity, so that user input survives dialogs
        If strDefaultFoldersEntityName IsNot Nothing AndAlso strDefaultFoldersEntityName = GlobalValues.CurrentEntity.Name Then
            Exit Sub
        End If
        ' Appending "" stores a real string even if the name is Nothing, so the IsNot Nothing test
        ' passes on later activations.
        strDefaultFoldersEntityName = GlobalValues.CurrentEntity.Name & ""
        ' The root of the startup path without its separator is its drive, e.g. "C:\Program Files\App"
        ' gives "C:", so the default becomes "C:\ManageInvestData\<entity name>" (under Mono the
        ' root "/" gives "\ManageInvestData\<entity name>").
        txtDataDirectory.Text = IO.Path.GetPathRoot(Application.StartupPath).TrimEnd("\"c, "/"c) & "\ManageInvestData\" & GlobalValues.CurrentEntity.Name
        ' Backup sits beside the data folder rather than inside it, e.g. entity "Family" gives
        ' "C:\ManageInvestData\Family-Backup".
        txtBackupDirectory.Text = IO.Path.GetPathRoot(Application.StartupPath).TrimEnd("\"c, "/"c) & "\ManageInvestData\" & GlobalValues.CurrentEntity.Name & "-Backup"
        ' Must run after the data folder text is set, because it is derived from it, e.g.
        ' "C:\ManageInvestData\Family\Attachments".
        txtAttachmentsDirectory.Text = txtDataDirectory.Text & "\Attachments"
    End Sub

    ''' <summary>
    ''' The Next, Back and Cancel handlers all call through this value, so the wizard must assign it
    ''' before showing the page.
    ''' </summary>
    Public Property WizardController() As WizardController
        Get
            Return objWizardController
        End Get
        Set(ByVal Value As WizardController)
            objWizardController = Value
        End Set
    End Property

    ''' <summary>
    ''' Each check below exits early on failure, so entity fields, folders and the registry change
    ''' only when every check has passed.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' 0 means both password boxes are blank after trimming, and 1 means at least one of them
        ' has text.
        Dim intPasswordStatus As Integer
        If txtPassword.Text.Trim.Length = 0 AndAlso txtConfirmPassword.Text.Trim.Length = 0 Then
            intPasswordStatus = 0
        Else : intPasswordStatus = 1
        End If
        If intPasswordStatus = 1 Then
            ' Only the Password box is length-checked, so text in Confirm alone still fails here
            ' with length 0. For example, " ab " trims to "ab" (2 characters) and is rejected.
            If txtPassword.Text.Trim.Length < 4 Then
                MessageBox.Show("Please enter a password that is at least 4 characters.", "Username Too Short.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtPassword.SelectAll()
                Exit Sub
            ElseIf Not txtPassword.Text.Trim.Equals(txtConfirmPassword.Text.Trim) Then
                MessageBox.Show("The passwords you have entered do not match." & ControlChars.NewLine & ControlChars.NewLine & _
                    "Please enter the same value into the Password and Confirm Password fields.", "Password Mismatch.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Else
            ' Button1 (Yes) is the default, so pressing Enter continues without a password, which
            ' is then saved as an empty string.
            If MessageBox.Show("You have not entered a password." & ControlChars.NewLine & ControlChars.NewLine & _
                "Are you sure you wish to continue without a password?", "Continue without a password?", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                txtPassword.Focus()
                Exit Sub
            End If
        End If

        ' Checked in the order data, attachments, backup, and only the first empty folder is
        ' reported.
        If txtDataDirectory.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter a Data Folder.", "No Data Folder Specified.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf txtAttachmentsDirectory.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter an Attachments Folder.", "No Attachments Folder Specified.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf txtBackupDirectory.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter a Backup Folder.", "No Backup Folder Specified.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim blnPrimaryAccountSelected As Boolean = False

        ' Scans every account without stopping early, so the flag is True if any account is
        ' primary.
        For Each bnkAccount As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
            If bnkAccount.IsPrimary Then
                blnPrimaryAccountSelected = True
            End If
        Next

        'select primary account if only one account is present and is not designated as primary yet
        If Not blnPrimaryAccountSelected Then
            ' A lone account is promoted without asking. Zero accounts or two or more fall through
            ' to the selection dialog.
            If GlobalValues.CurrentEntity.BankAccountCollection.Items.Count = 1 Then
                Dim bnkTheOnlyAccount As BankAccount = DirectCast(GlobalValues.CurrentEntity.BankAccountCollection.Items(0), BankAccount)
                bnkTheOnlyAccount.IsPrimary = True
            Else
                MessageBox.Show("You have not selected a primary bank account. Please select a primary bank account before proceeding.", "Select Primary Account", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Dim frmSelector As New FrmSelectPrimaryBank
                ' Setting OwnerForm and opening the dialog modally ties the selector to this page
                ' until it closes.
                frmSelector.OwnerForm = Me
                frmSelector.ShowDialog()
            End If
        End If

        ' The DirectoryInfo constructor throws on a malformed path, and this Catch turns that into
        ' the message below.
        Try
            Dim objDataFolder As New System.IO.DirectoryInfo(txtDataDirectory.Text)
            ' GetFiles counts only files directly in the folder, not in subfolders, so a folder
            ' holding only subfolders raises no warning. A folder with 3 files shows "contains 3
            ' file(s)".
            If objDataFolder.Exists AndAlso objDataFolder.GetFiles.GetLength(0) > 0 Then

                If MessageBox.Show("The folder specified as Data Folder (" & txtDataDirectory.Text.Trim() & ") already exists, and contains " & objDataFolder.GetFiles.GetLength(0) & " file(s)." & ControlChars.NewLine & _
                "To ensure that those files are not lost, please choose another folder." & ControlChars.NewLine & "If you still wish to use this folder, those files may be overwritten." & ControlChars.NewLine & _
                ControlChars.NewLine & "Do you still wish to use this folder?" & ControlChars.NewLine & "Yes - use this folder (files may be overwritten)" & ControlChars.NewLine & "No - choose another folder.", _
                "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(txtDataDirectory.Text.Trim() & " folder, assigned as Data Folder, does not yet exist and could not be created." & ControlChars.NewLine & ControlChars.NewLine & _
                "Please ensure that this is a valid name for a folder, and does not contain any prohibited characters such as a double quote or apostrophe.", "Illegal Folder Name.", _
                MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End Try

        ' Same existing-files warning as for the data folder, applied to the attachments path.
        Try
            Dim objAttachmentsFolder As New System.IO.DirectoryInfo(txtAttachmentsDirectory.Text)
            If objAttachmentsFolder.Exists AndAlso objAttachmentsFolder.GetFiles.GetLength(0) > 0 Then

                If MessageBox.Show("The folder specified as Attachments Folder (" & txtAttachmentsDirectory.Text.Trim() & ") already exists, and contains " & objAttachmentsFolder.GetFiles.GetLength(0) & " file(s)." & ControlChars.NewLine & _
                "To ensure that those files are not lost, please choose another folder." & ControlChars.NewLine & "If you still wish to use this folder, those files may be overwritten." & ControlChars.NewLine & _
                ControlChars.NewLine & "Do you still wish to use this folder?" & ControlChars.NewLine & "Yes - use this folder (files may be overwritten)" & ControlChars.NewLine & "No - choose another folder.", _
                "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(txtAttachmentsDirectory.Text.Trim() & " folder, assigned as Attachments Folder, does not yet exist and could not be created." & ControlChars.NewLine & ControlChars.NewLine & _
                "Please ensure that this is a valid name for a folder, and does not contain any prohibited characters such as a double quote or apostophe.", "Illegal Folder Name.", _
                MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End Try

        ' Same existing-files warning again, for the backup path.
        Try
            Dim objBackupFolder As New System.IO.DirectoryInfo(txtBackupDirectory.Text)
            If objBackupFolder.Exists AndAlso objBackupFolder.GetFiles.GetLength(0) > 0 Then

                If MessageBox.Show("The folder specified as Backup Folder (" & txtBackupDirectory.Text.Trim() & ") already exists, and contains " & objBackupFolder.GetFiles.GetLength(0) & " file(s)." & ControlChars.NewLine & _
                "To ensure that those files are not lost, please choose another folder." & ControlChars.NewLine & "If you still wish to use this folder, those files may be overwritten." & ControlChars.NewLine & _
                ControlChars.NewLine & "Do you still wish to use this folder?" & ControlChars.NewLine & "Yes - use this folder (files may be overwritten)" & ControlChars.NewLine & "No - choose another folder.", _
                "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(txtBackupDirectory.Text.Trim() & " folder, assigned as Backup Folder, does not yet exist and could not be created." & ControlChars.NewLine & ControlChars.NewLine & _
                "Please ensure that this is a valid name for a folder, and does not contain any prohibited characters such as a double quote or apostrophe.", "Illegal Folder Name.", _
                MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End Try

        ' Folders are created only after all three paths have passed the checks above.
        ' DirectoryInfo.Create also creates any missing parent directories.
        Dim objDataDirectoryInfo As New System.IO.DirectoryInfo(txtDataDirectory.Text.Trim())
        If Not objDataDirectoryInfo.Exists Then
            Try
                objDataDirectoryInfo.Create()
            Catch ex As Exception
                MessageBox.Show(txtDataDirectory.Text.Trim() & " folder, assigned as Data Folder, does not yet exist and could not be created." & ControlChars.NewLine & ControlChars.NewLine & _
                    "Please ensure that this is a valid name for a folder, does not contain any prohibited characters such as slashes.", "Illegal Folder Name.", _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End Try
        End If

        ' A failure here leaves the data folder already created while nothing on the entity is set
        ' yet.
        objDataDirectoryInfo = New System.IO.DirectoryInfo(txtAttachmentsDirectory.Text.Trim())
        If Not objDataDirectoryInfo.Exists Then
            Try
                objDataDirectoryInfo.Create()
            Catch ex As Exception
                MessageBox.Show(txtAttachmentsDirectory.Text.Trim() & " folder, assigned as Attachments Folder,  does not yet exist and could not be created." & ControlChars.NewLine & ControlChars.NewLine & _
                    "Please ensure that this is a valid name for a folder, and does not contain any prohibited characters such as slashes.", "Illegal Folder Name.", _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End Try
        End If

        ' The variable is reused a third time, now for the backup path.
        objDataDirectoryInfo = New System.IO.DirectoryInfo(txtBackupDirectory.Text.Trim())
        If Not objDataDirectoryInfo.Exists Then
            Try
                objDataDirectoryInfo.Create()
            Catch ex As Exception
                MessageBox.Show(txtBackupDirectory.Text.Trim() & " folder, assigned as Backup Folder, does not yet exist and could not be created." & ControlChars.NewLine & ControlChars.NewLine & _
                    "Please ensure that this is a valid name for a folder, and does not contain any prohibited characters such as slashes.", "Illegal Folder Name.", _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End Try
        End If

        ' The collection is replaced with an empty one before the defaults are added, so
        ' revisiting this page does not keep exchanges from an earlier pass.
        GlobalValues.CurrentEntity.ExchangeCollection = New ExchangeCollection
        SetupUtilities.MakeDefaultExchanges(GlobalValues.CurrentEntity.CultureInfo)

        ' Every value stored on the entity is trimmed, matching the trimmed paths used to create
        ' the folders.
        GlobalValues.CurrentEntity.Password = txtPassword.Text.Trim
        GlobalValues.CurrentEntity.DataFolder = txtDataDirectory.Text.Trim
        GlobalValues.CurrentEntity.BackupFolder = txtBackupDirectory.Text.Trim
        GlobalValues.CurrentEntity.AttachmentsFolder = txtAttachmentsDirectory.Text.Trim
        ' The saved file lives in the data folder and is named after the entity, e.g.
        ' "Family.minv".
        GlobalValues.EntitySourceFolder = GlobalValues.CurrentEntity.DataFolder
        GlobalValues.EntityFileName = GlobalValues.CurrentEntity.Name & ".minv"

        ' Default setup runs only after the entity's fields are set and before the save below, so
        ' the saved entity includes it.
        SetupUtilities.MakeDefaultGICSTable()

        With GlobalValues.CurrentEntity
            ' Every new entity starts with one Cash asset in its asset collection.
            .AssetCollection.Add(New Cash())
        End With

        ' Saving comes before registration, so the registry entry below points to a file that has
        ' already been written.
        Controller.SaveCurrentEntity(False)

        'add the entity just created to the entity registry
        Dim newEntityDefinition As New EntityDefinition(GlobalValues.CurrentEntity.Name, GlobalValues.EntitySourceFolder & "\" & GlobalValues.EntityFileName)
        GlobalValues.EntityRegistry.Add(newEntityDefinition)
        Controller.SaveEntityRegistry()

        ' This is only a notice: the wizard still advances, and taxes and capital gain rules are
        ' left for System Setup.
        If Not Controller.CultureHasDirectory(GlobalValues.CurrentEntity.CultureInfo) Then
            MessageBox.Show("Please note that not all configuration information could be loaded automatically." & ControlChars.NewLine & ControlChars.NewLine & _
                "Please configure the following items manually via System Setup:" & ControlChars.NewLine & "-income taxes," & ControlChars.NewLine & "-consumption taxes," & ControlChars.NewLine & "-capital gain calculation rules.", _
                "Manual Configuration Required", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' Reached only after every check, folder creation, save and registry update has succeeded.
        Me.WizardController.Next(Me)

    End Sub

    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        ' Navigation is left to the wizard driver, and the fields entered here stay in the text
        ' boxes.
        Me.WizardController.Back(Me)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' The wizard driver handles cancelling. Nothing is saved from this page unless Next
        ' completed.
        Me.WizardController.Cancel(Me)
    End Sub

#Region "Link label button event-handlers"
    ''' <summary>
    ''' All three browse links share one folder dialog, so each resets RootFolder to Desktop before
    ''' showing it. Cancelling leaves the text box unchanged.
    ''' </summary>
    Private Sub lnkBrowseDataDirectory_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBrowseDataDirectory.LinkClicked
        fbdData.RootFolder = Environment.SpecialFolder.Desktop
        If fbdData.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Picking a new data folder does not update the attachments path that was derived from
            ' the old one.
            txtDataDirectory.Text = fbdData.SelectedPath
        End If
    End Sub

    Private Sub lnkBrowseAttachmentDirectory_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBrowseAttachmentDirectory.LinkClicked
        fbdData.RootFolder = Environment.SpecialFolder.Desktop
        If fbdData.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Replaces the attachments path only when the dialog returns OK.
            txtAttachmentsDirectory.Text = fbdData.SelectedPath
        End If
    End Sub

    Private Sub lnkBrowseBackupDirectory_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBrowseBackupDirectory.LinkClicked
        fbdData.RootFolder = Environment.SpecialFolder.Desktop
        If fbdData.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Replaces the backup path only when the dialog returns OK.
            txtBackupDirectory.Text = fbdData.SelectedPath
        End If
    End Sub
#End Region

    Private Sub FrmCreateEntityPageSix_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The help topic for creating a new entity is passed together with this form.
        Utilities.CascadeHelp(Me, "CreatingaNewEntity.htm")
    End Sub
End Class
