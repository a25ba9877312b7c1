Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Microsoft.Win32

''' <summary>
''' What the start jobs need in a test run: FrmLoadSamples and Controller.LoadCurrencyCodes read
''' Application.StartupPath\files, which in a test run is the test runner's folder, so the shipped
''' files folder is copied there for the run (and removed again); the entity list goes to a folder
''' of its own. FrmMain is shown once: its Load runs the licence check (the trial has expired, so
''' the trial screen shows with Continue disabled) and the tests go on behind it.
''' </summary>
Public Class StartJobsFixture
    Implements IDisposable

    Public ReadOnly Main As FrmMain
    Public ReadOnly Folder As String = NewFolder()
    Private ReadOnly strRunnerFiles As String = Path.Combine(Application.StartupPath, "files")
    Private ReadOnly blnCopied As Boolean

    Public Sub New()
        Dim strShipped As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "files")
        If Not Directory.Exists(strRunnerFiles) Then
            blnCopied = True
            CopyFolder(strShipped, strRunnerFiles)
        End If
        ManageInvestRegistry.FilesPath = Path.Combine(Folder, "files")
        CopyFolder(strShipped, ManageInvestRegistry.FilesPath)
        GlobalValues.EntityRegistryFileName = Path.Combine(ManageInvestRegistry.FilesPath, "entities.data")
        GlobalValues.CurrentEntity = Nothing
        Main = New FrmMain
        StartJobsTests.Answering({DialogResult.OK}, Sub() Main.Show())
        ' Behind the check: the trial screen is closed and the program goes on as Continue would.
        For Each frmChild As Form In Main.MdiChildren
            frmChild.Close()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing FrmMain with an entity open saves it and exits the application: nothing is open.
        GlobalValues.CurrentEntity = Nothing
        Main.Dispose()
        If blnCopied Then Directory.Delete(strRunnerFiles, True)
        ManageInvestRegistry.FilesPath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "files")
    End Sub

End Class

''' <summary>
''' The jobs from the start: the licence and trial check, the activator, the sample
''' picker and the entity list, the create-entity wizard, save, settings, both home screens, and
''' the scheduled transactions and policy reminders offered when an entity opens.
''' </summary>
Public Class StartJobsTests
    Implements IClassFixture(Of StartJobsFixture), IClassFixture(Of WebServicesFixture), IDisposable

    Private ReadOnly objFixture As StartJobsFixture
    Private ReadOnly frmMain As FrmMain

    Private Shared ReadOnly arrSamples As String() = {"Sample Individual - Single [US]", "Sample Individual [UK]", "Sample Individual [AU]"}

    Public Sub New(ByVal argFixture As StartJobsFixture, ByVal argServices As WebServicesFixture)
        objFixture = argFixture
        frmMain = argFixture.Main
        ManageInvestRegistry.FilesPath = Path.Combine(argFixture.Folder, "files")
        GlobalValues.EntityRegistryFileName = Path.Combine(ManageInvestRegistry.FilesPath, "entities.data")
        File.Delete(GlobalValues.EntityRegistryFileName)
        GlobalValues.EntityRegistry = New EntityRegistry
        GlobalValues.CurrentEntity = Nothing
    End Sub

    ''' <summary>
    ''' The home screens first (closing another child activates them, and each activation starts
    ''' their chart threads), then the rest; the threads still running finish before the entity goes.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each frmHome As FrmMainMenu In frmMain.MdiChildren.OfType(Of FrmMainMenu).ToList
            Settle(frmHome)
        Next
        For Each frmChild As Form In frmMain.MdiChildren.Where(Function(f) TypeOf f Is FrmMainMenu OrElse TypeOf f Is FrmMainMenuClassic).ToList
            frmChild.Close()
        Next
        For Each frmChild As Form In frmMain.MdiChildren
            frmChild.Close()
        Next
        Pump(Function() False, 2000)
        frmMain.Menu = Nothing
        GlobalValues.CurrentEntity = Nothing
    End Sub

    ' ---- helpers -------------------------------------------------------------------------------

    ''' <summary>
    ''' Runs argAction and answers, in turn, each modal dialog it opens: a DialogResult, or an
    ''' Action(Of Form) that works the dialog. Returns the dialogs' captions.
    ''' </summary>
    Friend Shared Function Answering(ByVal argAnswers As Object(), ByVal argAction As Action) As List(Of String)
        Using dlg As New Dialogs(argAnswers) With {.Otherwise = DialogResult.Cancel}
            argAction()
            Pump(Function() False, 300)
            Return dlg.Seen
        End Using
    End Function

    Private Shared Sub Pump(ByVal argUntil As Func(Of Boolean), Optional ByVal argMilliseconds As Integer = 20000)
        Dim datEnd As Date = Now.AddMilliseconds(argMilliseconds)
        While Not argUntil() AndAlso Now < datEnd
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>
    ''' Waits for the standard home screen's charts, which threads started on its activation
    ''' compute and draw (closing the screen before they draw would end the program).
    ''' </summary>
    Private Shared Sub Settle(ByVal argHome As FrmMainMenu)
        ' The market values chart is drawn last: its data is cleared here and set again by the
        ' threads of the latest activation, if one is still running.
        Dim chtValues As Object = Find(Of Control)(argHome, "chrtAssetValues")
        chtValues.DataSource = Nothing
        Pump(Function() chtValues.DataSource IsNot Nothing, 10000)
        Pump(Function() False, 1500)
    End Sub

    Private Shared Sub ClickLink(ByVal argLink As LinkLabel)
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(argLink, New Object() {New LinkLabelLinkClickedEventArgs(Nothing)})
    End Sub

    Private Shared Sub WaitForSave()
        Pump(Function() Controller.SafeToExit)
        Assert.True(Controller.SafeToExit)
    End Sub

    Private Function Child(Of T As Form)() As T
        Dim datEnd As Date = Now.AddSeconds(20)
        Do
            For Each frmChild As Form In frmMain.MdiChildren
                If TypeOf frmChild Is T AndAlso frmChild.Visible Then Return CType(frmChild, T)
            Next
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Now < datEnd
        Throw New InvalidOperationException(GetType(T).Name & " is not shown")
    End Function

    Private Sub MenuClick(ByVal argItem As String)
        Dim mnuMain As ManageInvestMenu = CType(frmMain.Menu, ManageInvestMenu)
        Dim itmItem As MenuItem = CType(GetType(ManageInvestMenu).GetField("_" & argItem, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(mnuMain), MenuItem)
        mnuMain.MenuClicked(itmItem, EventArgs.Empty)
    End Sub

    ''' <summary>A copy of a shipped sample in a folder of its own, listed in the entity list.</summary>
    Private Function SampleCopy(ByVal argSample As String, ByVal argName As String) As EntityDefinition
        Dim strFolder As String = NewFolder()
        Dim strFile As String = Path.Combine(strFolder, argName & ".minv")
        File.Copy(Path.Combine(ManageInvestRegistry.FilesPath, "Samples", argSample & ".minv"), strFile)
        Dim objDefinition As New EntityDefinition(argName, strFile)
        GlobalValues.EntityRegistry.Add(objDefinition)
        Controller.SaveEntityRegistry()
        Return objDefinition
    End Function

    ''' <summary>The entity of argDefinition opened as the entity list opens it, and the home screen shown.</summary>
    Private Function OpenSample(ByVal argSample As String) As Entity
        Dim objDefinition As EntityDefinition = SampleCopy(argSample, "Home " & Guid.NewGuid.ToString("N").Substring(0, 6))
        GlobalValues.CurrentEntity = Controller.LoadEntity(objDefinition)
        GlobalValues.CurrentEntity.IsOpen = True
        frmMain.EnityReady(Nothing)
        Return GlobalValues.CurrentEntity
    End Function

    ''' <summary>Types argFile into a file dialog (Mono shows it as a form) and presses its Open or Save button.</summary>
    Private Shared Function ChooseFile(ByVal argFile As String) As Action(Of Form)
        Return Sub(frmDialog)
                   AllControls(frmDialog).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = argFile
                   AllControls(frmDialog).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Open" OrElse b.Text.Replace("&", "") = "Save").PerformClick()
               End Sub
    End Function

    Private Shared Function Stored(ByVal argNode As String, ByVal argValue As String) As String
        Dim objActivator As New Activator
        Return objActivator.DecryptString(objActivator.GetSubKeyValue(argNode, argValue))
    End Function

    <Fact>
    Public Sub StartCountsTheUseInBothRegistryNodesAndTheExpiredTrialKeepsContinueDisabled()
        Dim objActivator As New Activator
        Dim intBefore As Integer = 0
        If objActivator.CheckIfMainRegistryNodesExist = RegistryExistence.Both Then
            intBefore = CInt(Stored("ManageInvest", "No_Of_Uses"))
            ' A value lost from the disguised copy is put back from the other node.
            Using keyBackup As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\MIAdvanced", True)
                keyBackup.DeleteValue("First_Use_Date")
            End Using
        End If

        Using frm As New FrmMain
            Assert.Equal({"Evaluation Expired"}, Answering({DialogResult.OK}, Sub() frm.Show()))

            Assert.Equal(CStr(intBefore + 1), Stored("ManageInvest", "No_Of_Uses"))
            Assert.Equal(CStr(intBefore + 1), Stored("Microsoft\MIAdvanced", "No_Of_Uses"))
            Assert.Equal(intBefore + 1, ManageInvestRegistry.No_Of_Uses)
            Assert.Equal(Stored("ManageInvest", "First_Use_Date"), Stored("Microsoft\MIAdvanced", "First_Use_Date"))
            Assert.Equal(MIActivationLevel.Demo, ManageInvestRegistry.Activation_Level)
            Assert.Equal(Today.ToString(CultureInfo.CurrentCulture), Stored("ManageInvest", "Last_Use_Date"))

            Dim frmTrial As FrmActivation = frm.MdiChildren.OfType(Of FrmActivation).Single
            Assert.False(Find(Of Button)(frmTrial, "btnContinue").Enabled)
            Assert.Equal("0", Find(Of Label)(frmTrial, "LblNoOfUses").Text)
            Assert.Equal(ManageInvestRegistry.Expiry_Date.ToShortDateString, Find(Of Label)(frmTrial, "LblExpiryDate").Text)
            Assert.Null(frm.Menu)
        End Using
    End Sub

    <Fact>
    Public Sub ActivatorRefusesABlankNumberTheOnlineCheckAndAWrongOverrideCode()
        Using frm As New FrmActualActivator
            frm.Show()
            Dim btnActivate As Button = Find(Of Button)(frm, "BttnActivate")
            Assert.Equal({"Invalid Data"}, Answering({DialogResult.OK}, Sub() btnActivate.PerformClick()))

            ' Online: the activation service refuses these details.
            Find(Of TextBox)(frm, "_UserIDTbx").Text = "12345"
            Find(Of TextBox)(frm, "_TxbEmailAddress").Text = "me@home.example"
            Assert.Equal({"Failed"}, Answering({DialogResult.OK}, Sub() btnActivate.PerformClick()))

            ' The heading switches to the override code, which must match the details.
            Dim lblMode As Label = Find(Of Label)(frm, "_LblProductActivation")
            GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(lblMode, New Object() {EventArgs.Empty})
            Find(Of TextBox)(frm, "txtOverrideCode").Text = "WRONG-CODE"
            Find(Of DateControl)(frm, "_DcExpDate").DateValue = Today.AddYears(1)
            Assert.Equal({"Invalid Key Supplied Error"}, Answering({DialogResult.OK}, Sub() btnActivate.PerformClick()))
        End Using
        Assert.Equal("Demo", Stored("ManageInvest", "Activation_Level"))
    End Sub

    <Fact>
    Public Sub WithNoEntityListTheSamplePickerCopiesASampleListsItAndItOpens()
        File.Delete(GlobalValues.EntityRegistryFileName)
        Dim strDrive As String = Path.GetPathRoot(Application.StartupPath).TrimEnd("\"c, "/"c)
        Dim blnDataExisted As Boolean = Directory.Exists(strDrive & "\ManageInvestData")
        Try
            ' Continue with nothing chosen is refused; then the Australian sample.
            Dim lstRefused As New List(Of String)
            Answering({New Action(Of Form)(Sub(frmPicker)
                                               Dim btnGo As Button = Find(Of Button)(frmPicker, "btnContinue")
                                               lstRefused = Answering({DialogResult.OK}, Sub() btnGo.PerformClick())
                                               Find(Of ComboBox)(frmPicker, "cmbSamples").SelectedItem = arrSamples(2)
                                               btnGo.PerformClick()
                                           End Sub)}, Sub() frmMain.LoadMainFrm())
            Assert.Equal({"No sample selected"}, lstRefused)

            Dim frmList As FrmSelectEntity = Child(Of FrmSelectEntity)()
            Dim objListed As EntityDefinition = Assert.Single(Find(Of ListBox)(frmList, "lstEntities").Items.OfType(Of EntityDefinition))
            Assert.Equal(arrSamples(2), objListed.Name)
            Assert.True(File.Exists(objListed.FullPath))

            ' The other two samples through File > Refresh Sample's picker; each opens.
            For intSample As Integer = 0 To 1
                Using frmPicker As New FrmLoadSamples
                    frmPicker.Show()
                    Find(Of ComboBox)(frmPicker, "cmbSamples").SelectedItem = arrSamples(intSample)
                    Find(Of Button)(frmPicker, "btnContinue").PerformClick()
                End Using
            Next
            Dim colListed As EntityRegistry = Controller.LoadEntityRegistry
            Assert.Equal(arrSamples.OrderBy(Function(s) s), colListed.Items.Cast(Of EntityDefinition).Select(Function(d) d.Name).OrderBy(Function(s) s))
            For Each objDefinition As EntityDefinition In colListed.Items
                Dim objSample As Entity = Controller.LoadEntity(objDefinition)
                Assert.Equal(objDefinition.Name, objSample.Name)
                Assert.False(objSample.IsOpen)
                Assert.Equal(2, objSample.AssetCollection.Items.OfType(Of FinancialStandard).Count(Function(a) Not TypeOf a Is Cash))
                Assert.Equal(4, objSample.TransactionCollection.Items.Count)
            Next
            Assert.Equal("en-US", Controller.LoadEntity(colListed.Items.Cast(Of EntityDefinition).First(Function(d) d.Name = arrSamples(0))).CultureInfo.Name)
        Finally
            ' The copies the picker made go again, unless that folder was there before.
            If Not blnDataExisted AndAlso Directory.Exists(strDrive & "\ManageInvestData") Then Directory.Delete(strDrive & "\ManageInvestData", True)
            Application.CurrentCulture = CultureInfo.InvariantCulture
        End Try
    End Sub

    <Fact>
    Public Sub EntityListOpensAskingForThePasswordSwitchesBrowsesReportsAnOpenFileAndRemoves()
        Dim objPlain As EntityDefinition = SampleCopy(arrSamples(2), "Plain")
        Dim objGuarded As EntityDefinition = SampleCopy(arrSamples(1), "Guarded")
        GlobalValues.CurrentEntity = Controller.LoadEntity(objGuarded)
        GlobalValues.CurrentEntity.Password = "secret"
        GlobalValues.CurrentEntity.PasswordOn = True
        DataController.SaveCurrentEntityAs(objGuarded.PathOnly, objGuarded.FileNameOnlyWithExtension)
        ' An entity left open on another computer, not yet in the list.
        Dim strElsewhere As String = Path.Combine(NewFolder(), "Elsewhere.minv")
        File.Copy(objPlain.FullPath, strElsewhere)
        GlobalValues.CurrentEntity = DataController.LoadEntityFromFile(strElsewhere)
        GlobalValues.CurrentEntity.IsOpen = True
        GlobalValues.CurrentEntity.LastOpenComputerName = "OTHER-PC"
        DataController.SaveCurrentEntityAs(Path.GetDirectoryName(strElsewhere), "Elsewhere.minv")
        GlobalValues.CurrentEntity = Nothing

        frmMain.LoadMainFrm()
        Dim frmList As FrmSelectEntity = Child(Of FrmSelectEntity)()
        Dim lstEntities As ListBox = Find(Of ListBox)(frmList, "lstEntities")
        Dim btnContinue As Button = Find(Of Button)(frmList, "btnContinue")

        ' The guarded entity with a wrong password stays closed; with its password it opens.
        lstEntities.SelectedItem = lstEntities.Items.OfType(Of EntityDefinition).Single(Function(d) d.Name = "Guarded")
        Dim actPassword As Func(Of String, Action(Of Form)) = Function(strTyped) Sub(frmAsk)
                                                                                     Find(Of TextBox)(frmAsk, "txtPassword").Text = strTyped
                                                                                     Find(Of Button)(frmAsk, "btnOK").PerformClick()
                                                                                 End Sub
        Assert.Equal("Incorrect password", Answering({actPassword("wrong"), DialogResult.OK}, Sub() btnContinue.PerformClick()).Last)
        Assert.Null(GlobalValues.CurrentEntity)
        Answering({actPassword("secret")}, Sub() btnContinue.PerformClick())
        Assert.Equal(arrSamples(1), GlobalValues.CurrentEntity.Name)
        Assert.True(GlobalValues.CurrentEntity.IsOpen)
        Settle(Child(Of FrmMainMenu)())
        WaitForSave()

        ' File > Select Entity closes it (saved, no longer open) and lists the entities again.
        MenuClick("itmSelect")
        WaitForSave()
        Assert.Null(GlobalValues.CurrentEntity)
        Assert.False(Controller.LoadEntity(objGuarded).IsOpen)
        frmList = Child(Of FrmSelectEntity)()
        lstEntities = Find(Of ListBox)(frmList, "lstEntities")

        ' Browse for the file left open elsewhere: it is listed, and opening it is refused.
        Dim lstSeen As List(Of String) = Answering({ChooseFile(strElsewhere), DialogResult.No}, Sub() Find(Of Button)(frmList, "btnBrowse").PerformClick())
        Assert.Equal("File may already be open", lstSeen.Last)
        Assert.Null(GlobalValues.CurrentEntity)
        Dim objBrowsed As EntityDefinition = Controller.LoadEntityRegistry.Items.Cast(Of EntityDefinition).Single(Function(d) d.Name = "Elsewhere")
        Assert.Equal(strElsewhere, objBrowsed.FullPath)

        ' Remove takes it off the list (the file stays).
        lstEntities.SelectedItem = lstEntities.Items.OfType(Of EntityDefinition).Single(Function(d) d.Name = "Elsewhere")
        Answering({DialogResult.Yes}, Sub() Find(Of Button)(frmList, "btnRemove").PerformClick())
        Assert.Equal({"Guarded", "Plain"}, Controller.LoadEntityRegistry.Items.Cast(Of EntityDefinition).Select(Function(d) d.Name).OrderBy(Function(s) s))
        Assert.True(File.Exists(strElsewhere))
    End Sub

    <Theory>
    <InlineData("en-US", "Individual", "Texas", "USD")>
    <InlineData("en-CA", "Company", "Ontario", "CAD")>
    <InlineData("en-GB", "Company", Nothing, "GBP")>
    <InlineData("en-AU", "Individual", Nothing, "AUD")>
    <InlineData("fr-FR", "Individual", Nothing, "EUR")>
    Public Sub CreateRunsTheSevenWizardPagesAndOpensTheNewEntity(ByVal argCulture As String, ByVal argType As String, ByVal argState As String, ByVal argCurrency As String)
        ' An empty entity list.
        Controller.SaveEntityRegistry()
        frmMain.LoadMainFrm()
        Dim frmList As FrmSelectEntity = Child(Of FrmSelectEntity)()
        Find(Of Button)(frmList, "btnCreate").PerformClick()
        Find(Of Button)(Child(Of FrmCreateEntityIntro)(), "btnNext").PerformClick()

        Dim frmOne As FrmCreateEntityPageOne = Child(Of FrmCreateEntityPageOne)()
        Dim cmbCulture As ComboBox = Find(Of ComboBox)(frmOne, "cmbCulture")
        cmbCulture.SelectedItem = cmbCulture.Items.OfType(Of CultureDisplay).First(Function(c) c.CultureInfo.Name = argCulture)
        Find(Of DateTimePicker)(frmOne, "dtpDateFormed").Value = Today.AddYears(-2)
        Find(Of ComboBox)(frmOne, "cmbType").SelectedItem = argType
        If argCulture = "fr-FR" Then Find(Of ComboBox)(frmOne, "cmbBaseCurrency").SelectedItem = Find(Of ComboBox)(frmOne, "cmbBaseCurrency").Items.Cast(Of String).First(Function(s) s.StartsWith("EUR"))
        ' No name yet: refused.
        Assert.Equal({"Name is Empty"}, Answering({DialogResult.OK}, Sub() Find(Of Button)(frmOne, "btnNext").PerformClick()))
        Find(Of ValidText)(frmOne, "vtxName").Text = "New " & argCulture & " " & argType
        ' The placeholder culture is refused.
        cmbCulture.SelectedIndex = 0
        Assert.Equal({"No Culture selected"}, Answering({DialogResult.OK}, Sub() Find(Of Button)(frmOne, "btnNext").PerformClick()))
        cmbCulture.SelectedItem = cmbCulture.Items.OfType(Of CultureDisplay).First(Function(c) c.CultureInfo.Name = argCulture)
        Find(Of ComboBox)(frmOne, "cmbType").SelectedItem = argType
        If argCulture = "fr-FR" Then Find(Of ComboBox)(frmOne, "cmbBaseCurrency").SelectedItem = Find(Of ComboBox)(frmOne, "cmbBaseCurrency").Items.Cast(Of String).First(Function(s) s.StartsWith("EUR"))
        Find(Of Button)(frmOne, "btnNext").PerformClick()

        Dim frmTwo As FrmCreateEntityPageTwo = Child(Of FrmCreateEntityPageTwo)()
        If argType = "Company" Then
            ' A company's investors are picked from its business cards: its own card here.
            Answering({New Action(Of Form)(Sub(frmPicker)
                                               Dim trvCards As TreeView = Find(Of TreeView)(frmPicker, "trvCards")
                                               trvCards.SelectedNode = trvCards.Nodes(1).Nodes(0)
                                               Find(Of Button)(frmPicker, "btnUseSelected").PerformClick()
                                           End Sub)}, Sub() ClickLink(Find(Of LinkLabel)(frmTwo, "lnkAdd")))
        End If
        Assert.Equal(1, Find(Of ListBox)(frmTwo, "lstInvestors").Items.Count)
        Find(Of Button)(frmTwo, "btnNext").PerformClick()

        Dim frmThree As FrmCreateEntityPageThree = Child(Of FrmCreateEntityPageThree)()
        Dim colRows As List(Of Control) = Find(Of Panel)(frmThree, "pnlUnits").Controls.Cast(Of Control).ToList
        Assert.True(colRows.Count >= 2)
        Dim strFirst As String = Find(Of Control)(colRows(0), "txtAllocationUnitName").Text
        Find(Of Control)(colRows(0), "dtxPlannedAllocation").Text = "60"
        Find(Of Control)(colRows(1), "dtxPlannedAllocation").Text = "40"
        Find(Of Button)(frmThree, "btnNext").PerformClick()

        Dim frmFour As FrmCreateEntityPageFour = Child(Of FrmCreateEntityPageFour)()
        Find(Of DateControl)(frmFour, "dclFinPeriodStartDate").DateValue = New Date(Today.Year, 1, 1)
        Find(Of DateControl)(frmFour, "dclFinPeriodEndDate").DateValue = New Date(Today.Year, 12, 31)
        If argState IsNot Nothing Then Find(Of ComboBox)(frmFour, "cmbUSStates").SelectedItem = argState
        Find(Of Button)(frmFour, "btnCreateAccounts").PerformClick()
        Find(Of Button)(frmFour, "btnNext").PerformClick()

        Dim frmFive As FrmCreateEntityPageFive = Child(Of FrmCreateEntityPageFive)()
        Find(Of TextBox)(frmFive, "txtInstitutionName").Text = "Town Bank"
        Find(Of TextBox)(frmFive, "txtBranch").Text = "Main Street"
        Find(Of TextBox)(frmFive, "txtAccountNumber").Text = "123"
        Find(Of TextBox)(frmFive, "txtAccountName").Text = "Cheque"
        Answering({DialogResult.No}, Sub() Find(Of Button)(frmFive, "btnAdd").PerformClick())
        Find(Of Button)(frmFive, "btnNext").PerformClick()

        Dim frmSix As FrmCreateEntityPageSix = Child(Of FrmCreateEntityPageSix)()
        Dim strData As String = Path.Combine(NewFolder(), "data")
        Find(Of TextBox)(frmSix, "txtDataDirectory").Text = strData
        Find(Of TextBox)(frmSix, "txtAttachmentsDirectory").Text = strData & "\Attachments"
        Find(Of TextBox)(frmSix, "txtBackupDirectory").Text = strData & "-Backup"
        Find(Of TextBox)(frmSix, "txtPassword").Text = "pass1"
        Find(Of TextBox)(frmSix, "txtConfirmPassword").Text = "pass1"
        Answering({DialogResult.OK}, Sub() Find(Of Button)(frmSix, "btnNext").PerformClick())
        WaitForSave()

        ' The new entity is open on the home screen, listed, and saved with what the pages set.
        Settle(Child(Of FrmMainMenu)())
        Assert.NotNull(frmMain.Menu)
        Dim objEntity As Entity = GlobalValues.CurrentEntity
        Assert.Equal(argCulture, objEntity.CultureInfo.Name)
        Assert.Equal(argCurrency, objEntity.BaseCurrencyCode)
        Assert.Equal(argType, objEntity.EntityType)
        Assert.Equal(1, objEntity.BankAccountCollection.Items.Count)
        Assert.True(CType(objEntity.BankAccountCollection.Items(0), BankAccount).IsPrimary)
        Assert.True(objEntity.AccountCollection.Items.Count > 10)
        Assert.True(objEntity.AssetClassCollection.Items.Count > 2)
        Assert.True(objEntity.ExchangeCollection.Items.Count > 0)
        If argState IsNot Nothing Then Assert.Contains(objEntity.IncomeTaxScheduleCollection.Items.Cast(Of IncomeTaxSchedule), Function(s) s.ToString.Contains("Federal") OrElse s.Name.Contains("Federal"))
        Dim objSaved As Entity = Controller.LoadEntity(Controller.LoadEntityRegistry.Items.Cast(Of EntityDefinition).Single)
        Assert.Equal("pass1", objSaved.Password)
        Assert.Equal(60D, objSaved.AssetAllocationTable.GetUnit(strFirst).PlannedPercentage)
        Application.CurrentCulture = CultureInfo.InvariantCulture
        Threading.Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
    End Sub

    <Fact>
    Public Sub SaveAndSaveAsKeepWhatWasEnteredForTheNextOpening()
        Dim objEntity As Entity = OpenSample(arrSamples(2))
        Settle(Child(Of FrmMainMenu)())
        Dim strFile As String = Path.Combine(GlobalValues.EntitySourceFolder, GlobalValues.EntityFileName)
        objEntity.BusinessCardCollection.Add(New Company("Broker Ltd", "Broker Ltd"))

        Assert.Equal({"Saved."}, Answering({DialogResult.OK}, Sub() MenuClick("itmSave")))
        WaitForSave()
        Assert.Contains(Controller.LoadEntity(New EntityDefinition("x", strFile)).BusinessCardCollection.Items.Cast(Of BusinessCard), Function(c) c.CardName = "Broker Ltd")

        ' With the home screen maximized Mono shows a copy of the menu; its Save saves as well.
        Child(Of FrmMainMenu)().WindowState = FormWindowState.Maximized
        Dim mnuShown As MainMenu = CType(GetType(Form).GetProperty("ActiveMenu", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frmMain), MainMenu)
        Assert.NotSame(frmMain.Menu, mnuShown)
        Dim itmSave As MenuItem = CType(GetType(ManageInvestMenu).GetField("_itmSave", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frmMain.Menu), MenuItem)
        Dim itmShownFile As MenuItem = mnuShown.MenuItems.Cast(Of MenuItem).First(Function(i) i.Text = CType(itmSave.Parent, MenuItem).Text)
        Assert.Equal({"Saved."}, Answering({DialogResult.OK}, Sub() itmShownFile.MenuItems(itmSave.Index).PerformClick()))
        WaitForSave()

        ' Save as: the entity goes on in the new file, which has what was entered.
        Dim strAs As String = Path.Combine(NewFolder(), "Copy of sample.minv")
        objEntity.BusinessCardCollection.Add(New Company("Registry Ltd", "Registry Ltd"))
        Answering({ChooseFile(strAs)}, Sub() MenuClick("itmSaveAs"))
        Assert.Equal(strAs, Path.Combine(GlobalValues.EntitySourceFolder, GlobalValues.EntityFileName))
        Dim colCards As List(Of String) = Controller.LoadEntity(New EntityDefinition("x", strAs)).BusinessCardCollection.Items.Cast(Of BusinessCard).Select(Function(c) c.CardName).ToList
        Assert.Contains("Broker Ltd", colCards)
        Assert.Contains("Registry Ltd", colCards)
    End Sub

    <Fact>
    Public Sub SettingsChangeTheEntityKeepItAndSwitchTheHomeScreen()
        OpenSample(arrSamples(2))
        Settle(Child(Of FrmMainMenu)())
        MenuClick("itmSettings")
        Dim frmSettings As FrmSettings = Child(Of FrmSettings)()
        Find(Of TextBox)(frmSettings, "txtName").Text = " "
        Assert.Equal({"Name is Blank."}, Answering({DialogResult.OK}, Sub() Find(Of Button)(frmSettings, "btnSaveAndExit").PerformClick()))

        Find(Of TextBox)(frmSettings, "txtName").Text = "Renamed"
        Dim cmbCulture As ComboBox = Find(Of ComboBox)(frmSettings, "cmbCulture")
        cmbCulture.SelectedItem = cmbCulture.Items.OfType(Of CultureDisplay).First(Function(c) c.CultureInfo.Name = "en-GB")
        Find(Of DateControl)(frmSettings, "dtcAccountingStartDate").DateValue = New Date(Today.Year, 4, 6)
        Find(Of DateControl)(frmSettings, "dtcAccountingEndDate").DateValue = New Date(Today.Year + 1, 4, 5)
        Find(Of RadioButton)(frmSettings, "RadClassicMenu").Checked = True
        Find(Of RadioButton)(frmSettings, "RadToolTipNo").Checked = True
        Find(Of CheckBox)(frmSettings, "chkElsaRexNews").Checked = True
        Dim fslData As Control = Find(Of Control)(frmSettings, "fslDataSourceFolder")
        Find(Of TextBox)(fslData, "txtFolder").Text = "\Data\Renamed"
        Assert.Equal({"Continue without a password?"}, Answering({DialogResult.Yes}, Sub() Find(Of Button)(frmSettings, "btnSaveAndExit").PerformClick()))
        WaitForSave()

        ' The classic home screen replaced the standard one.
        Child(Of FrmMainMenuClassic)()
        Assert.DoesNotContain(frmMain.MdiChildren, Function(f) TypeOf f Is FrmMainMenu AndAlso f.Visible)
        Dim objSaved As Entity = Controller.LoadEntity(New EntityDefinition("x", Path.Combine(GlobalValues.EntitySourceFolder, GlobalValues.EntityFileName)))
        Assert.Equal("Renamed", objSaved.Name)
        Assert.Equal("en-GB", objSaved.CultureInfo.Name)
        Assert.Equal("GBP", objSaved.BaseCurrencyCode)
        Assert.Equal("Individual", objSaved.EntityType)
        Assert.Equal(New Date(Today.Year, 4, 6), objSaved.StartOfPeriod)
        Assert.Equal("\Data\Renamed", objSaved.DataFolder)
        Assert.False(objSaved.UseStandardMenu)
        Assert.False(CBool(objSaved.ShowToolTips))
        Assert.True(objSaved.WebPreferences.ElsaRexNews)

        ' A culture the list does not hold: saving keeps it and the type; Off then Cancel changes nothing.
        GlobalValues.CurrentEntity.CultureInfo = New CultureInfo("en")
        MenuClick("itmSettings")
        frmSettings = Child(Of FrmSettings)()
        ClickLink(Find(Of LinkLabel)(frmSettings, "lnkOff"))
        Find(Of Button)(frmSettings, "Button1").PerformClick()
        Assert.True(GlobalValues.CurrentEntity.PasswordOn)
        MenuClick("itmSettings")
        frmSettings = Child(Of FrmSettings)()
        Answering({DialogResult.Yes}, Sub() Find(Of Button)(frmSettings, "btnSaveAndExit").PerformClick())
        WaitForSave()
        Assert.Equal("en", GlobalValues.CurrentEntity.CultureInfo.Name)
        Assert.Equal("Individual", GlobalValues.CurrentEntity.EntityType)
        ' With no files folder for the culture and none for the default, the settings find no entity types.
        Dim strFilesPath As String = ManageInvestRegistry.FilesPath
        ManageInvestRegistry.FilesPath = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N"))
        Try
            Assert.Empty(Controller.LoadEntityTypes(New CultureInfo("en")))
        Finally
            ManageInvestRegistry.FilesPath = strFilesPath
        End Try
        Application.CurrentCulture = CultureInfo.InvariantCulture
        Threading.Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
    End Sub

    <Fact>
    Public Sub BothHomeScreensShowTheEntityAndEachPanelLinkOpensItsPanel()
        OpenSample(arrSamples(2))
        Dim frmHome As FrmMainMenu = Child(Of FrmMainMenu)()
        ' The allocation table: the shares and the cash, as held today (its threads end first).
        Dim dtgCategories As DataGridView = Find(Of DataGridView)(frmHome, "dtgAssetCategories")
        Pump(Function() dtgCategories.Rows.Count > 2)
        Settle(frmHome)
        Dim lstRows As List(Of String) = dtgCategories.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.FormattedValue)))).ToList
        Assert.Contains(lstRows, Function(r) r.StartsWith("Australian Shares|") AndAlso r.Contains("9,500.00"))
        Assert.Contains(lstRows, Function(r) r.StartsWith("Cash|") AndAlso r.Contains("10,447.50"))

        For Each frmMenu As Form In {CType(frmHome, Form), New FrmMainMenuClassic(frmMain)}
            If TypeOf frmMenu Is FrmMainMenuClassic Then
                frmMenu.MdiParent = frmMain
                frmMenu.Show()
            End If
            Dim pnlMain As Panel = Find(Of Panel)(frmMenu, "pnlMain")
            Dim ctlHome As Control = pnlMain.Controls(0)
            Dim colLinks As List(Of LinkLabel) = AllControls(ctlHome).OfType(Of LinkLabel).Where(Function(l) l.Name.StartsWith("lnklbl") AndAlso l.Visible).ToList
            Assert.Equal(5, colLinks.Count)
            Dim colShown As New HashSet(Of Type)
            For Each lnkSection As LinkLabel In colLinks
                ClickLink(lnkSection)
                colShown.Add(pnlMain.Controls(0).GetType)
            Next
            Assert.Equal(5, colShown.Count)
            Assert.DoesNotContain(ctlHome.GetType, colShown)
        Next

        ' An entity with no web preferences yet: the home screen makes them and shows.
        GlobalValues.CurrentEntity.WebPreferences = Nothing
        Dim frmAgain As New FrmMainMenu With {.MdiParent = frmMain}
        frmAgain.Show()
        Assert.NotNull(GlobalValues.CurrentEntity.WebPreferences)
    End Sub

    Private Shared Function AllControls(ByVal argParent As Control) As IEnumerable(Of Control)
        Return argParent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function


    ''' <summary>A rent received into argBank by direct credit, scheduled on argDates until argEnd, added to argEntity.</summary>
    Private Shared Function ScheduledRent(ByVal argEntity As Entity, ByVal argBank As BankAccount, ByVal argName As String, ByVal argAmount As Decimal, ByVal argEnd As Date, ByVal ParamArray argDates() As Date) As Template
        Dim objTemplate As New Template
        objTemplate.Name = argName
        objTemplate.Type = TransactionType.CashReceipt
        objTemplate.PaymentReceiptJournalType = "Direct Credit"
        objTemplate.Memo = "Rent"
        objTemplate.BankAccountID = argBank.ID
        objTemplate.AddLineItem(New LineItem(argBank.GLAccountNumber, argAmount, LineItemType.Debit, Nothing, "", "", False, True))
        objTemplate.AddLineItem(New LineItem("46000", argAmount, LineItemType.Credit))
        objTemplate.IsScheduled = True
        objTemplate.ScheduleEnd = argEnd
        objTemplate.DatesToProcess = New ArrayList(argDates)
        argEntity.TemplateCollection.Add(objTemplate)
        Return objTemplate
    End Function

    <Fact>
    Public Sub DueScheduledTransactionsAreOfferedAndPostedOnYes()
        Dim objEntity As Entity = Controller.LoadEntity(SampleCopy(arrSamples(2), "Scheduled"))
        GlobalValues.CurrentEntity = objEntity
        objEntity.StartOfPeriod = Today.AddMonths(-6)
        objEntity.EndOfPeriod = Today.AddMonths(6)
        Dim objBank As BankAccount = CType(objEntity.BankAccountCollection.Items(0), BankAccount)
        Dim objTemplate As Template = ScheduledRent(objEntity, objBank, "Rent received", 300D, Today.AddMonths(3), Today.AddDays(-14), Today.AddDays(-7), Today.AddDays(7))
        ' A second schedule whose only date is due: processing it leaves it no dates.
        Dim objLast As Template = ScheduledRent(objEntity, objBank, "Last rent", 50D, Today.AddDays(1), Today.AddDays(-3))
        Dim intBefore As Integer = objEntity.TransactionCollection.Items.Count
        Dim decBank As Decimal = objBank(Today)

        ' Cancel, then No when asked to drop the dates for good: offered again, and Yes posts them.
        Dim lstSeen As List(Of String) = Answering({DialogResult.Cancel, DialogResult.No, DialogResult.Yes}, Sub() DataController.ScheduledTransactions())

        Assert.Equal({"Scheduled Transactions", "Warning", "Scheduled Transactions"}, lstSeen)
        Assert.Equal(intBefore + 3, objEntity.TransactionCollection.Items.Count)
        Assert.Equal(decBank + 650D, objBank(Today))
        Assert.Empty(objLast.DatesToProcess)
        Assert.Equal({Today.AddDays(7)}, objTemplate.DatesToProcess.Cast(Of Date))
        Assert.Equal(Today.AddDays(-7), objTemplate.LastProcessedDate)
    End Sub

    <Fact>
    Public Sub DuePolicyRenewalsAreShownAndRemovedOnYes()
        Dim objEntity As Entity = Controller.LoadEntity(SampleCopy(arrSamples(2), "Reminders"))
        GlobalValues.CurrentEntity = objEntity
        Dim objCar As New PhysicalAsset
        objCar.ShortName = "Car"
        objCar.ReminderRecord = New Reminder(Today.AddDays(-1), Nothing)
        Dim objHouse As New PhysicalAsset
        objHouse.ShortName = "House"
        objHouse.ReminderRecord = New Reminder(Today.AddMonths(2), Nothing)
        objEntity.AssetCollection.Add(objCar)
        objEntity.AssetCollection.Add(objHouse)

        Assert.Equal({"Policy Renewal Reminders"}, Answering({DialogResult.Yes}, Sub() DataController.Reminders()))
        Assert.Null(objCar.ReminderRecord)
        Assert.NotNull(objHouse.ReminderRecord)
        ' Nothing is due any more.
        Assert.Empty(Answering({}, Sub() DataController.Reminders()))
    End Sub

End Class
