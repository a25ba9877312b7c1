Imports System.ComponentModel
Imports System.Threading
Imports System.Globalization
Imports System.Text

''' <summary>
''' Start-up window for picking an entity: it lists the entities known to the registry and lets the
''' user open, browse for, create, remove or restore one. In the background it checks whether the
''' internet can be reached, and if so replaces the local page in the embedded browser.
''' </summary>
Public Class FrmSelectEntity

    ''' <summary>
    ''' Raised with this form once the creation wizard started by Create reports completion.
    ''' </summary>
    Public Event CreatedEntity(ByRef argForm As Form)
    ''' <summary>
    ''' Raised with this form after OpenSelected has passed every check and marked the entity as
    ''' open.
    ''' </summary>
    Public Event LoadedEnity(ByRef argForm As Form)
    ''' <summary>
    ''' Raised only with True, from the worker's completion handler; the form handles its own event
    ''' to switch the browser page.
    ''' </summary>
    Public Event InternetConnectivityCheckResult(ByVal ArgResult As Boolean)

    Private InternetConnectionCheckerObj As InternetConnectionChecker
    Private IAsyncResultObj As System.IAsyncResult


    ''' <summary>
    ''' Asks the connectivity worker to stop when the form goes away. DoWork reads
    ''' CancellationPending only once, at its start, so a check already under way still runs to the
    ''' end.
    ''' </summary>
    Private Sub FrmSelectEntity_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If Me.BWInternetChecker IsNot Nothing AndAlso Me.BWInternetChecker.IsBusy Then
            Me.BWInternetChecker.CancelAsync()
        End If
    End Sub


    ''' <summary>
    ''' Navigates to the remote page only when the check succeeded and the browser still exists. Any
    ''' exception is swallowed, because the form or browser may be torn down while this runs.
    ''' </summary>
    Private Sub FrmSelectEntity_InternetConnectivityCheckResult(ByVal ArgResult As Boolean) Handles Me.InternetConnectivityCheckResult
        Try
            If WebBrowserMI IsNot Nothing AndAlso Not (WebBrowserMI.Disposing AndAlso WebBrowserMI.IsDisposed) AndAlso ArgResult Then
                Me.WebBrowserMI.Navigate(New Uri("http://www.vendor.example/side.aspx", System.UriKind.Absolute))
            End If

            Console.WriteLine("FrmSelectEntity_InternetConnectivityCheckResult")
        Catch ex As ObjectDisposedException

        Catch ex As NullReferenceException

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Fills the list first, then shows the local WebConnect page from the files folder, and only
    ''' then starts the background check. This lets the remote page, if reachable, replace the local
    ''' one rather than be overwritten by it.
    ''' </summary>
    Private Sub FrmSelectEntity_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        CascadeHelp(Me, "CreatingANewEntity.htm")


        Me.lstEntities.ContextMenu = ctxMenuList
        Me.ListEntities()

        Console.WriteLine(FileUtility.AppendTerminalBackslash(ManageInvestRegistry.FilesPath) & "WebConnect.html")
        Me.WebBrowserMI.Navigate(New Uri(FileUtility.AppendTerminalBackslash(ManageInvestRegistry.FilesPath) & "WebConnect.html", System.UriKind.Absolute))

        Me.BWInternetChecker.RunWorkerAsync()

    End Sub

    ''' <summary>
    ''' Asks for confirmation before ending the whole application, not just this window.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        If MessageBox.Show("Are you sure you wish to exit?", "Exit?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Application.Exit()
        End If
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Browse()
    End Sub

    Private Sub lnkWeb_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWeb.LinkClicked
        System.Diagnostics.Process.Start("http://" & lnkWeb.Text)
    End Sub

    Private Sub cmdContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinue.Click
        OpenSelected()
    End Sub
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        OpenSelected()
    End Sub
    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Browse()
    End Sub
    Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Create()
    End Sub
    Private Sub MenuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        RemoveSelected()
    End Sub
    Private Sub cmdCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreate.Click
        Create()
    End Sub

    ''' <summary>
    ''' Hides this form and runs a wizard of seven pages in the order added, from the intro to page
    ''' six. SelectEntityForm gives the wizard a way back to this form, and completion is routed
    ''' through WizardCompleted.
    ''' </summary>
    Private Sub Create()
        Me.Hide()
        Dim wiz As New WizardController
        wiz.Pages.Add(New FrmCreateEntityIntro)
        wiz.Pages.Add(New FrmCreateEntityPageOne)
        wiz.Pages.Add(New FrmCreateEntityPageTwo)
        wiz.Pages.Add(New FrmCreateEntityPageThree)
        wiz.Pages.Add(New FrmCreateEntityPageFour)
        wiz.Pages.Add(New FrmCreateEntityPageFive)
        wiz.Pages.Add(New FrmCreateEntityPageSix)
        wiz.Parent = Me.ParentForm
        wiz.SelectEntityForm = Me
        wiz.Start()
        AddHandler wiz.WizardCompleted, AddressOf WizardCompleted
    End Sub
    Private Sub WizardCompleted()
        RaiseEvent CreatedEntity(Me)
    End Sub

    ''' <summary>
    ''' Opens the selected entity through a chain of guards: a real entity must be selected, its
    ''' file must exist, it must load, and open-conflict and password checks must pass. Every early
    ''' exit clears CurrentEntity and restores the arrow cursor, so a rejected entity never stays
    ''' current.
    ''' </summary>
    Private Sub OpenSelected()
        ' The list can hold the "(no existing entities)" placeholder string, so the item's type is
        ' checked, not just its presence.
        If lstEntities.SelectedItem Is Nothing OrElse Not TypeOf lstEntities.SelectedItem Is EntityDefinition Then
            MessageBox.Show("Please select which entity you wish to open, then click Continue.", "No Entity Selected.", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Dim ed As EntityDefinition = lstEntities.SelectedItem
            If Not IO.File.Exists(ed.FullPath) Then
                MessageBox.Show("The file " & ed.FullPath & " does not exist." & vbCrLf & vbCrLf & "Please click browse to search for the file.", "File does not exist", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Me.Cursor = Cursors.WaitCursor
                CurrentEntity = LoadEntity(ed)
                If CurrentEntity Is Nothing Then
                    MessageBox.Show("The selected entity could not be opened." & vbCrLf & vbCrLf & "The file may be damaged or missing.", "Error.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.Cursor = Cursors.Arrow
                    Exit Sub
                End If

                ' IsOpen still set means an earlier session did not close the file. The wording
                ' differs for this computer versus another one, and answering No abandons the
                ' open.
                If CurrentEntity.IsOpen Then
                    If CurrentEntity.LastOpenComputerName.Equals(My.Computer.Name) Then
                        If MessageBox.Show(CurrentEntity.Name & " was opened on this computer at " & CurrentEntity.LastOpenDate.ToLongDateString & " and it was not closed properly." & vbCrLf & vbCrLf & "If " & CurrentEntity.LastOpenComputerName & " still has the file open then please click No below to stop opening it again, otherwise please click Yes to continue opening the file." & vbCrLf & vbCrLf & "Would you like to continue opening the file for " & CurrentEntity.Name & "?", "File may already be open", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                            CurrentEntity = Nothing
                            Me.Cursor = Cursors.Arrow
                            Exit Sub
                        End If
                    Else
                        ' Here the date is formatted with the entity's own culture, because the
                        ' application culture has not yet been switched.
                        If MessageBox.Show(CurrentEntity.Name & " was opened on the computer " & CurrentEntity.LastOpenComputerName & " at " & CurrentEntity.LastOpenDate.ToString("d", CurrentEntity.CultureInfo) & vbCrLf & "and it was not closed properly." & vbCrLf & vbCrLf & "If " & CurrentEntity.LastOpenComputerName & " still has the file open then please click No below to stop opening it again, otherwise please click Yes to continue opening the file." & vbCrLf & vbCrLf & "Would you like to continue opening the file for " & CurrentEntity.Name & "?", "File may already be open", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                            CurrentEntity = Nothing
                            Me.Cursor = Cursors.Arrow
                            Exit Sub
                        End If
                    End If
                End If


                ' The prompt appears only when protection is on and the stored password is not
                ' blank. A dialog result of No is treated as a wrong password.
                If CurrentEntity.PasswordOn AndAlso CurrentEntity.Password.Trim.Length > 0 Then
                    Dim pwd As New FrmPasswordCheck
                    pwd.RequiredPassword = CurrentEntity.Password
                    pwd.lblEntityName.Text = CurrentEntity.Name
                    If pwd.ShowDialog = Windows.Forms.DialogResult.No Then
                        MessageBox.Show("The password entered is incorrect.", "Incorrect password", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        CurrentEntity = Nothing
                        Me.Cursor = Cursors.Arrow
                        Exit Sub
                    End If
                End If


                ' These three fields are what the IsOpen check above reads on a later open,
                ' including one from a different computer.
                CurrentEntity.LastOpenDate = Today()
                CurrentEntity.LastOpenComputerName = My.Computer.Name
                CurrentEntity.IsOpen = True

                Me.Cursor = Cursors.Arrow

                ' Switches application, thread and UI culture to the entity's culture, so later
                ' dates and numbers follow the entity's settings.
                Application.CurrentCulture = CurrentEntity.CultureInfo
                System.Threading.Thread.CurrentThread.CurrentCulture = CurrentEntity.CultureInfo
                System.Threading.Thread.CurrentThread.CurrentUICulture = CurrentEntity.CultureInfo

                If CurrentEntity Is Nothing = False Then
                    SaveCurrentEntity(False)
                    RaiseEvent LoadedEnity(Me)
                Else
                    MessageBox.Show("This entity could not be loaded.", "Could Not Load.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Lets code outside the form raise LoadedEnity without going through OpenSelected's checks.
    ''' </summary>
    Public Sub RaiseEventLoadedEnity()
        RaiseEvent LoadedEnity(Me)
    End Sub

    ''' <summary>
    ''' Removes only the registry entry and saves the registry. The entity's files stay on disk.
    ''' Declining the confirmation exits before the list is rebuilt.
    ''' </summary>
    Private Sub RemoveSelected()
        If lstEntities.SelectedItem Is Nothing OrElse Not TypeOf lstEntities.SelectedItem Is EntityDefinition Then
            MessageBox.Show("Please select which Entity you wish to remove, then click on Remove.", "None Selected.", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Dim ed As EntityDefinition = lstEntities.SelectedItem
            If MessageBox.Show("Are you sure you wish to remove " & ed.ToString & " from the entity list?" & vbCrLf & "Please note that this will not delete the files and folders.", "Please confirm.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                GlobalValues.EntityRegistry.Remove(ed)
                lstEntities.Items.Remove(ed)
                SaveEntityRegistry()
            Else
                Exit Sub
            End If
            ListEntities()
        End If
    End Sub

    ''' <summary>
    ''' Adds a chosen file to the registry under a unique display name, then opens it at once
    ''' through OpenSelected.
    ''' </summary>
    Private Sub Browse()
        ofdFileSelector.Filter = "ElsaRex Files (*.minv)|*.minv"
        If ofdFileSelector.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim FileLocation As String = ofdFileSelector.FileName
            ' Takes the text between the last slash or backslash and the last dot. For
            ' "C:\a\Fund.minv" the separator is at index 4 and the dot at 9, so Substring(5, 4)
            ' gives "Fund".
            Dim FileName As String = ofdFileSelector.FileName.Substring(FileLocation.LastIndexOfAny("\/".ToCharArray) + 1, FileLocation.LastIndexOf(".") - FileLocation.LastIndexOfAny("\/".ToCharArray) - 1)
            Dim CheckingName As String = FileName
            Dim DuplicateFound As Boolean = False

            ' Names are compared case-insensitively, so "fund" counts as a duplicate of "Fund".
            For Each def As EntityDefinition In GlobalValues.EntityRegistry.Items
                If def.Name.ToUpper.Equals(FileName.ToUpper) Then
                    DuplicateFound = True
                    CheckingName = def.Name
                End If
            Next

            ' Tries suffixes 1, 2, 3 and so on until one is free. With "Fund" and "Fund1" already
            ' listed, "Fund1" clashes and "Fund2" is chosen.
            Dim Cntr As Integer = 1
            While DuplicateFound
                CheckingName = FileName & Cntr.ToString
                DuplicateFound = False
                For Each def As EntityDefinition In GlobalValues.EntityRegistry.Items
                    If def.Name.ToUpper.Equals(CheckingName.ToUpper) Then
                        DuplicateFound = True
                    End If
                Next
                Cntr += 1
            End While

            ' A different name means a suffix was added, and the user must accept it or the whole
            ' browse is abandoned.
            If Not CheckingName.Equals(FileName) Then
                If MessageBox.Show("This file's name (" & FileName & ") was detected as a duplicate." & vbCrLf & vbCrLf & "Would you like to open this file and add it to the Entity list as " & CheckingName & " ?", "Duplicate", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    FileName = CheckingName
                Else
                    Exit Sub
                End If
            End If

            Dim ed As New EntityDefinition(FileName, FileLocation)
            GlobalValues.EntityRegistry.Add(ed)
            SaveEntityRegistry()
            ListEntities()
            ' Selecting the new item is what OpenSelected reads, so the file opens straight after
            ' being added.
            lstEntities.SelectedItem = ed
            OpenSelected()
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the list from the registry. When the registry is empty, a placeholder string is
    ''' shown instead, which the other methods reject by type.
    ''' </summary>
    Private Sub ListEntities()
        lstEntities.Items.Clear()
        If GlobalValues.EntityRegistry.Items.Count = 0 Then
            lstEntities.Items.Add("(no existing entities)")
        Else
            For Each ed As EntityDefinition In GlobalValues.EntityRegistry.Items
                lstEntities.Items.Add(ed)
            Next
            ' Selecting the first entry fires SelectedIndexChanged, which fills the path label.
            lstEntities.SelectedIndex = 0
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RemoveSelected()
    End Sub

    ''' <summary>
    ''' Clears the path label, then shows the full path only when a real entity, not the
    ''' placeholder, is selected.
    ''' </summary>
    Private Sub lstEntities_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstEntities.SelectedIndexChanged
        Me.lblSelected.Text = ""
        If lstEntities.SelectedItem Is Nothing OrElse Not TypeOf lstEntities.SelectedItem Is EntityDefinition Then

        Else
            Me.lblSelected.Text = CType(lstEntities.SelectedItem, EntityDefinition).FullPath
        End If
    End Sub


    ''' <summary>
    ''' Runs on the worker thread. The Boolean result is passed to RunWorkerCompleted through
    ''' e.Result, and no controls are touched here.
    ''' </summary>
    Private Sub BWInternetChecker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BWInternetChecker.DoWork
        Console.WriteLine("BWInternetChecker_DoWork1")

        Dim backgroundWorker_local As BackgroundWorker = CType(sender, BackgroundWorker)

        If Not backgroundWorker_local.CancellationPending Then
            Me.InternetConnectionCheckerObj = New InternetConnectionChecker()
            e.Result = InternetConnectionChecker.IsInternetConnected("http://www.google.com")
            Console.WriteLine("BWInternetChecker_DoWork")
            Thread.Sleep(10)
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Reacts only when the worker was not cancelled, did not fail and returned True. A negative
    ''' result raises nothing, so the local page stays in the browser.
    ''' </summary>
    Private Sub BWInternetChecker_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BWInternetChecker.RunWorkerCompleted
        Dim backgroundWorker_local As BackgroundWorker = CType(sender, BackgroundWorker)

        If Not backgroundWorker_local.CancellationPending AndAlso e.Error Is Nothing Then
            Console.WriteLine("BWInternetChecker_RunWorkerCompleted1")
            If TypeOf e.Result Is Boolean AndAlso CType(e.Result, Boolean) AndAlso Not WebBrowserMI.IsDisposed AndAlso WebBrowserMI IsNot Nothing AndAlso Not WebBrowserMI.Disposing Then
                Console.WriteLine("BWInternetChecker_RunWorkerCompleted2")
                Me.AlertInternetConnectivity(True)
            End If
        End If

        Console.WriteLine("BWInternetChecker_RunWorkerCompleted")
    End Sub

    Private Sub AlertInternetConnectivity(ByVal ArgsBoolConnectivity As Boolean)
        RaiseEvent InternetConnectivityCheckResult(ArgsBoolConnectivity)
    End Sub

    ''' <summary>
    ''' Hands this form to RestoreBackup, then asks it to obtain the backup file before confirming
    ''' its temporary folder, in that order.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click
        Dim rb As New RestoreBackup()
        rb.FrmSelectEntityRef = Me
        rb.ObtainFileToRestoreFrom()
        rb.ConfirmTempFolder()
    End Sub


    ''' <summary>
    ''' Gathers the DNS server addresses of every network interface into one string of
    ''' "&amp;ipN=address" pairs and shows it in a message box.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim nics As Net.NetworkInformation.NetworkInterface() = Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
        Dim sb As New System.Text.StringBuilder

        For Each nic As Net.NetworkInformation.NetworkInterface In nics
            Dim ni As System.Net.NetworkInformation.IPInterfaceProperties = nic.GetIPProperties()
            Dim coll As System.Net.NetworkInformation.IPAddressCollection = ni.DnsAddresses

            If coll.Count > 0 Then
                Dim intDnsServerCounter As Integer
                For Each ip As Net.IPAddress In coll
                    sb.Append("&ip" & intDnsServerCounter & "=" & ip.ToString)
                    intDnsServerCounter += 1
                Next ip
            End If
        Next
        MessageBox.Show(sb.ToString())

    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        RemoveSelected()
    End Sub

End Class
