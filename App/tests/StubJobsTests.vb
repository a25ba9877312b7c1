Imports System.IO
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Backup and restore of the entity folder as a zip, written and read through
''' ZipUtility and the J# zip classes.
''' </summary>
Public Class BackupRestoreTests

    <Fact>
    Public Sub BackupZipsTheEntityAndCheckedFilesAndRestoreExtractsThem()
        Dim strRoot As String = Path.Combine(Path.GetTempPath(), "BackupRestoreTests-" & Guid.NewGuid.ToString("N"))
        Dim strEntity As String = Path.Combine(strRoot, "Zip Test")
        Directory.CreateDirectory(Path.Combine(strEntity, "Attachments"))
        Dim bytEntity(4999) As Byte
        Call New Random(7).NextBytes(bytEntity)
        File.WriteAllBytes(Path.Combine(strEntity, "ZipTest.minv"), bytEntity)
        File.WriteAllText(Path.Combine(strEntity, "Attachments", "note.txt"), "attachment")
        File.WriteAllText(Path.Combine(strEntity, "unchecked.txt"), "left out")
        Dim objEntity As New Entity
        objEntity.BackupFolder = strRoot
        objEntity.LastBackup = #1/1/2020#
        GlobalValues.CurrentEntity = objEntity
        GlobalValues.EntityFileName = "ZipTest.minv"
        Dim strZip As String = Path.Combine(strRoot, "ZipTest-backup.zip")

        ' The entity file goes in without being checked; of the rest only the checked files.
        Assert.True(ZipUtility.BackupZipFolderWithOutParentDirectoryStructure(New ArrayList From {Path.Combine(strEntity, "Attachments", "note.txt")}, New DirectoryInfo(strEntity), strZip, 5010))
        Assert.Equal(Today, objEntity.LastBackup)

        Dim strTemp As String = Path.Combine(strRoot, "Restore", "TempDir")
        ZipUtility.UnzipBackedUpZipFile(strZip, strTemp)

        Assert.Equal(bytEntity, File.ReadAllBytes(Path.Combine(strTemp, "Zip Test", "ZipTest.minv")))
        Assert.Equal("attachment", File.ReadAllText(Path.Combine(strTemp, "Zip Test", "Attachments", "note.txt")))
        Assert.False(File.Exists(Path.Combine(strTemp, "Zip Test", "unchecked.txt")))

        ' Zipping a drive root, which has no parent folder, tells of the failure.
        Using dlgFailure As New Dialogs()
            ZipUtility.ZipFolderWithOutParentDirectoryStructure(New DirectoryInfo(Path.GetPathRoot(strRoot)), Path.Combine(strRoot, "Root.zip"))
            Assert.Single(dlgFailure.Seen)
        End Using
    End Sub

End Class

''' <summary>
''' Starts the web-service stand-in (stubs/WebServices/start-server.sh) when nothing answers on its
''' port, the one App.config points the program at.
''' </summary>
Public Class WebServicesFixture

    Public Sub New()
        ' Under the test runner the web proxy and connection limit of App.config are missed when a
        ' screen's SOAP call is the first web request of the run (the program itself finds them either
        ' way), so they are taken up here.
        Dim objProxy As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
        Dim intLimit As Integer = Net.ServicePointManager.DefaultConnectionLimit
        If Answers() Then Return
        Dim objFolder As DirectoryInfo = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While objFolder IsNot Nothing AndAlso Not File.Exists(Path.Combine(objFolder.FullName, "stubs", "WebServices", "start-server.sh"))
            objFolder = objFolder.Parent
        End While
        If objFolder IsNot Nothing Then
            Dim objStart As New ProcessStartInfo("bash", """" & Path.Combine(objFolder.FullName, "stubs", "WebServices", "start-server.sh") & """")
            objStart.UseShellExecute = False
            Using objProcess As Process = Process.Start(objStart)
                objProcess.WaitForExit(60000)
            End Using
        End If
        If Not Answers() Then Throw New InvalidOperationException("The web-service stand-in does not answer on 127.0.0.1:8765: build it and run stubs/WebServices/start-server.sh.")
    End Sub

    Private Shared Function Answers() As Boolean
        Try
            Using objClient As New TcpClient()
                objClient.Connect("127.0.0.1", 8765)
                Return True
            End Using
        Catch ex As SocketException
            Return False
        End Try
    End Function

End Class

''' <summary>
''' The jobs that call web services or fixed web addresses, through the program's proxies and the
''' settings and proxy of App.config: ticker lists, share prices and watch-list quotes,
''' the currency converter, error reports and online activation, which is refused.
''' </summary>
Public Class WebServiceJobsTests
    Implements IClassFixture(Of WebServicesFixture), IClassFixture(Of RunnerFilesFixture)

    Private ReadOnly objEntity As Entity

    Public Sub New(ByVal argFixture As WebServicesFixture, ByVal argFiles As RunnerFilesFixture)
        objEntity = New Entity
        objEntity.Name = "Web Test"
        objEntity.CultureInfo = New Globalization.CultureInfo("en-AU")
        GlobalValues.CurrentEntity = objEntity
    End Sub

    ''' <summary>Runs a call the way the forms do, off the test thread, and fails if it hangs (a message box waiting).</summary>
    Private Shared Sub RunWithin(ByVal argSeconds As Integer, ByVal argAction As Action)
        Dim objError As Exception = Nothing
        Dim objThread As New Threading.Thread(Sub()
                                                 Try
                                                     argAction()
                                                 Catch ex As Exception
                                                     objError = ex
                                                 End Try
                                             End Sub)
        objThread.IsBackground = True
        objThread.Start()
        Assert.True(objThread.Join(argSeconds * 1000), "The call did not finish (a message box may be waiting).")
        If objError IsNot Nothing Then Throw New Exception("The call failed", objError)
    End Sub

    <Fact>
    Public Sub TickerListsDownloadFromTheirAddressesIntoTheExchangesKnownCodes()
        Dim objAsx As New Exchange("Australia", "Australian Securities Exchange", ".AX", "AUD", ",")
        Dim objNyse As New Exchange("United States", "New York Stock Exchange", "", "USD", ",")
        objEntity.ExchangeCollection.Add(objAsx)
        objEntity.ExchangeCollection.Add(objNyse)
        Dim strOldFilesPath As String = ManageInvestRegistry.FilesPath
        ManageInvestRegistry.FilesPath = Path.Combine(Path.GetTempPath(), "TickerLists-" & Guid.NewGuid.ToString("N"))
        Try
            Directory.CreateDirectory(ManageInvestRegistry.FilesPath)

            ' As opening an entity starts it: the lists are missing, so all four are downloaded.
            Using frmMain As New FrmMain
                GetType(FrmMain).GetMethod("StartCheckingFiles", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frmMain, Nothing)
            End Using

            Assert.Equal(4, Directory.GetFiles(ManageInvestRegistry.FilesPath).Length)
            Assert.Contains("BHP", objAsx.KnownCodes.Cast(Of String))
            Assert.DoesNotContain("VOD", objAsx.KnownCodes.Cast(Of String))
            Assert.Contains("IBM", objNyse.KnownCodes.Cast(Of String))
        Finally
            ManageInvestRegistry.FilesPath = strOldFilesPath
        End Try
    End Sub

    <Fact>
    Public Sub ClosingPricesComeFromTheSharePriceServiceAlsoOverMoreThan200Days()
        Dim htShort As Hashtable = SharePriceDataController.GetClosingPrices("BHP", ".AX", #12/1/2026#, #12/10/2026#)
        Assert.Equal(8, htShort.Count)
        Assert.Equal(47.01D, htShort(#12/10/2026#))

        ' Asked in two requests (1 Jan - 19 Jul, 20 Jul - 10 Dec); the prices begin on 1 June.
        Dim htLong As Hashtable = SharePriceDataController.GetClosingPrices("BHP", ".AX", #1/1/2026#, #12/10/2026#)
        Assert.Equal(139, htLong.Count)
        Assert.Equal(47.01D, htLong(#12/10/2026#))
        Assert.True(htLong.ContainsKey(#6/1/2026#))
    End Sub

    <Fact>
    Public Sub WatchListQuoteFillsTheItemAndAnUnknownCodeFails()
        Dim objItem As New WatchListItem("IBM", New Exchange("United States", "New York Stock Exchange", "", "USD", ","))
        Assert.True(WatchListDataController.GetSharePricesForWatchList(objItem))
        Assert.True(objItem.LastTradePrice > 0D)
        Assert.True(objItem.HighRange >= objItem.LowRange)

        Assert.False(WatchListDataController.GetSharePricesForWatchList(New WatchListItem("NOSUCH", objItem.CodeExchange)))
    End Sub

    <Fact>
    Public Sub CurrencyConverterConvertsTheLinkedAmountAtTheDaysRate()
        ' Ctrl+F in an amount box opens the converter with that amount.
        Dim cbxAmount As New CurrencyBox
        cbxAmount.DecimalValue = 100D
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(cbxAmount, New Object() {New KeyEventArgs(Keys.Control Or Keys.F)})
        Using frm As FrmForeignExchange = Application.OpenForms.OfType(Of FrmForeignExchange).Single
            Dim cmbFrom As ComboBox = Find(Of ComboBox)(frm, "cmbConvertFrom")
            Find(Of ComboBox)(frm, "cmbConvertTo").SelectedItem = Find(Of ComboBox)(frm, "cmbConvertTo").Items.Cast(Of String).First(Function(c) c.StartsWith("AUD"))
            Find(Of DateControl)(frm, "dteConversion").DateValue = #12/10/2026#
            AnswerNextDialog(DialogResult.OK)
            Find(Of Button)(frm, "btnCalculate").PerformClick()
            Assert.Equal(0D, CDec(Find(Of Control)(frm, "dtxDirectExchangeRate").Text))

            cmbFrom.SelectedItem = cmbFrom.Items.Cast(Of String).First(Function(c) c.StartsWith("GBP"))
            Find(Of Button)(frm, "btnCalculate").PerformClick()
            ' AUD for one GBP on that day: 1.739995.
            Assert.Equal(1.74D, CDec(Find(Of Control)(frm, "dtxDirectExchangeRate").Text))
            Assert.Equal(174D, CDec(Find(Of Control)(frm, "dtxInSelectedBaseCurrency").Text))
            Assert.StartsWith("100.00 GBP in AUD on ", Find(Of Label)(frm, "lblConversionResult").Text)
            Find(Of Button)(frm, "btnOk").PerformClick()
        End Using
        Assert.Equal(174D, cbxAmount.DecimalValue)
    End Sub

    <Fact>
    Public Sub ErrorReportReachesTheErrorLogService()
        Dim strMarker As String = Guid.NewGuid.ToString("N")
        Dim frmSend As New FrmSendErrorInfo("<ErrorReport><Message>" & strMarker & "</Message></ErrorReport>")
        Dim objSend As MethodInfo = GetType(FrmSendErrorInfo).GetMethod("EmailLogEntry", BindingFlags.Instance Or BindingFlags.NonPublic)

        RunWithin(60, Sub() objSend.Invoke(frmSend, Nothing))

        Assert.Contains(strMarker, File.ReadAllText(Path.Combine(Path.GetTempPath(), "webservices-8765-errorlog.txt")))
    End Sub

    <Fact>
    Public Sub OnlineActivationIsRefused()
        Dim frmActivator As New FrmActualActivator
        Dim objCheck As MethodInfo = GetType(FrmActualActivator).GetMethod("CheckForActivationByWsOnAnotherThread", BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim objEligible As PropertyInfo = GetType(FrmActualActivator).GetProperty("EligibleToActivate", BindingFlags.Instance Or BindingFlags.NonPublic)
        objEligible.SetValue(frmActivator, True)

        RunWithin(60, Sub() objCheck.Invoke(frmActivator, Nothing))

        Assert.False(CBool(objEligible.GetValue(frmActivator)))
    End Sub

End Class
