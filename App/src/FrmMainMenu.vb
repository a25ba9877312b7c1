Imports DravoTec.WinForms
Imports System
Imports System.Net
Imports System.Net.NetworkInformation
Imports System.Threading
Imports System.Text
Imports System.IO


''' <summary>
''' Main menu dashboard form that hosts a swappable sub-panel and a web page. The page address
''' carries user, version, preference and DNS-server parameters. The form also shows summaries of
''' asset categories, cash movement, planned versus actual allocation, market value over a year, and
''' income and spending. On each activation, RefreshData runs on a worker thread while the UI thread
''' pumps messages; it queues a page reload at most once per ten minutes, starts the market value
''' and income charts on their own threads, and fills hshByCategory through an asynchronous
''' delegate. Only when that fill completes does MyCallbackMethod start the allocation chart and
''' message grids, since both read hshByCategory. Each Load method builds its data off the UI thread
''' and passes it to a matching Draw method, which re-posts itself with BeginInvoke until it runs on
''' the UI thread and binds the grid or chart.
''' </summary>
Public Class FrmMainMenu

#Region " Private Nested classes "
    ''' <summary>
    ''' Each delegate matches the signature of one Draw method, or LoadPage for LabelHandler, so
    ''' that method can be re-posted to the UI thread through BeginInvoke with its arguments packed
    ''' in an object array.
    ''' </summary>
    Private Delegate Sub AssetMessagesHandler(ByVal ArgObjArray As ArrayList)
    Private Delegate Sub CashMessageshandler(ByVal dtbCash As DataTable)
    Private Delegate Sub MarketValueChartHandler(ByVal ArgArrValues As ArrayList)
    Private Delegate Sub AllocationChartHandler(ByVal ArgObjArray As ArrayList)
    Private Delegate Sub IncomeSpendingChartHandler(ByVal ArgObjArray As ArrayList)
    Private Delegate Sub LabelHandler()
#End Region

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Category totals keyed by category name with Decimal values. GetHashCategoryTable fills it
    ''' asynchronously, and the allocation chart and asset grid read it, which is why those are
    ''' started only from MyCallbackMethod after the fill completes.
    ''' </summary>
    Private hshByCategory As Hashtable
    ''' <summary>
    ''' Created once with the form and passed to the asynchronous fill in RefreshData, so
    ''' MyCallbackMethod runs on a pool thread as soon as GetHashCategoryTable finishes.
    ''' </summary>
    Private CallbackHandler As AsyncCallback = New AsyncCallback(AddressOf MyCallbackMethod)
    ''' <summary>
    ''' Backing field for InternetConnected, set by LoadPage's connectivity check and read before
    ''' the browser is navigated.
    ''' </summary>
    Private BlnInternetConnected As Boolean
    ''' <summary>
    ''' Backing field for WebAddressParameters; LoadPage clears it and sets it to the full page
    ''' address only when a connection was found.
    ''' </summary>
    Private StrWebAddress As String
#End Region

#Region " Public Member Variables "
    Public objReference As FrmMain
#End Region


#Region " Private Member varaibles "
    ''' <summary>
    ''' Time of the last queued page reload; its default value equals Nothing, which RefreshData
    ''' treats as never refreshed.
    ''' </summary>
    Private dteLastRefresh As Date
#End Region

#Region "Public Functions "

    Public Property WebAddressParameters() As String
        Get
            Return StrWebAddress
        End Get
        Set(ByVal Value As String)
            StrWebAddress = Value
        End Set
    End Property

    Public Property InternetConnected() As Boolean
        Get
            Return BlnInternetConnected
        End Get
        Set(ByVal Value As Boolean)
            BlnInternetConnected = Value
        End Set
    End Property

    Public Sub ShowTopic(ByVal argControl As UserControl)


    End Sub

    ''' <summary>
    ''' Completion callback for the asynchronous category fill; it runs after hshByCategory is
    ''' assigned, so both threads it starts can read it. The threads are not joined, and each ends
    ''' by posting its drawing to the UI thread. Exceptions raised while starting them are caught
    ''' and dropped, so the callback itself never raises.
    ''' </summary>
    Public Sub MyCallbackMethod(ByVal ar As IAsyncResult)
        Try
            Dim trdAllocationChart As New Thread(AddressOf LoadAllocationChart)
            trdAllocationChart.Start()

            Dim trdMessages As New Thread(AddressOf LoadMessages)
            trdMessages.Start()

        Catch ex As Exception

        Finally
        End Try
    End Sub

#End Region


    '*******************************************************************************************
    'Procedure:     FrmMainMenu_Activated
    'Description:   Handles the activated event of the form
    'Parameters:
    '*******************************************************************************************
    Private Sub FrmMainMenu_Activated(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles Me.Activated

        'Set Reference to current
        CType(Me.ParentForm, FrmMain).MainMenu = Me

        ' RefreshData mostly starts other work and returns, but this loop keeps pumping the
        ' message queue until it does. That keeps the form responsive and lets calls posted with
        ' BeginInvoke in the meantime, such as the page reload, run.
        Dim trdRefresh As New System.Threading.Thread(AddressOf RefreshData)
        trdRefresh.Start()
        While trdRefresh.IsAlive
            System.Windows.Forms.Application.DoEvents()
        End While
    End Sub
    '*******************************************************************************************
    'Procedure:     RefreshData
    'Description:   Refreshes the web page, charts and messages
    'Parameters:
    '*******************************************************************************************
    Private Sub RefreshData()
        ' Delegate over GetHashCategoryTable, invoked asynchronously below so the category lookup
        ' does not hold up this thread.
        Dim dlgFillHashTableInstance As New FillHashTableHandler(AddressOf GetHashCategoryTable)
        Try
            Dim trdMarketValuesChart As Thread
            Dim trdIncomeSpendingChart As Thread


            'Resfresh web page every 10 minutes
            If dteLastRefresh <> Nothing AndAlso Now.Subtract(dteLastRefresh).TotalMinutes <= 10 Then
            Else
                ' Reached on the first activation, while dteLastRefresh still holds its default,
                ' or once more than ten minutes have passed. With a last refresh at 9:00, an
                ' activation at 9:07 is 7 minutes and skips, while one at 9:11 reloads. LoadPage
                ' is posted to the UI thread because it shows message boxes and drives the browser
                ' control.
                Me.BeginInvoke(New LabelHandler(AddressOf LoadPage))
                dteLastRefresh = Now
            End If

            ' Runs GetHashCategoryTable on a pool thread; CallbackHandler then starts the work
            ' that depends on hshByCategory. The state argument is passed as Nothing.
            dlgFillHashTableInstance.BeginInvoke(CallbackHandler, Nothing)

            ' The market value and income charts do not read hshByCategory, so they start at once
            ' without waiting for the category fill.
            trdMarketValuesChart = New Thread(AddressOf LoadMarketValuesChart)
            trdMarketValuesChart.Start()

            trdIncomeSpendingChart = New Thread(AddressOf LoadIncomeSpendingChart)
            trdIncomeSpendingChart.Start()

        Catch ex As Exception

        Finally
        End Try


    End Sub
    ''' <summary>
    ''' Stores the table that CurrentEntity's indexer returns for today's date. LoadAssetMessages
    ''' and LoadAllocationChart read its keys as category names and its values as Decimals.
    ''' </summary>
    Private Sub GetHashCategoryTable()
        Me.hshByCategory = GlobalValues.CurrentEntity(Today)
    End Sub
    '*******************************************************************************************
    'Procedure:     FrmMainMenu_Load
    'Description:   Loade Form
    'Parameters:
    '*******************************************************************************************
    Private Sub FrmMainMenu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Utilities.CascadeHelp(Me, "MainMenu.htm")

        ' The form starts with the main menu panel in pnlMain, the same panel that
        ' ShowMainMenuPanel builds.
        Dim uclTemp As New UclMainMenuPanelSMALL(Me)
        ShowSubPanel(uclTemp)

        'If WebPreferences is not defined (e.g. for new entity created), create a new preference object
        If GlobalValues.CurrentEntity.WebPreferences Is Nothing Then
            ' LoadPage reads four WebPreferences properties, so a missing preferences object must
            ' be created first or the call below would fail with a null reference.
            GlobalValues.CurrentEntity.WebPreferences = New WebPreferences
        End If

        ' The first page load happens here on the UI thread. RefreshData may queue another on
        ' activation, because dteLastRefresh is still at its default.
        LoadPage()

    End Sub

    Private Sub LoadPage()

        'V251 - Check to see if Internet connection is available
        Dim connectionIsAlive As Boolean = False

        Try

            ' The result sets InternetConnected, which decides at the end whether the browser is
            ' navigated. If the check throws, InternetConnected keeps its previous value.
            connectionIsAlive = InternetConnectionChecker.IsInternetConnected("http://www.google.com.au")

            If (connectionIsAlive = True) Then
                Me.InternetConnected = True
            Else
                Me.InternetConnected = False
            End If

        Catch ex As Exception
        End Try


        'Assemble Web Page Information

        Me.StrWebAddress = String.Empty

        ' Builds the query string in order: user ID, fixed version fields, the four preference
        ' flags, then one numbered entry per DNS server address.
        Dim strWebParams As New StringBuilder

        'Mandatory parameters 
        'userid: ElsaRex User ID
        'versionnumber: Software Version Number
        'versionletter: Software Version Sub Version Number
        strWebParams.Append("userid=" & CType(ManageInvestRegistry.User_ID, String) & "&")
        strWebParams.Append("versionnumber=20075&")
        strWebParams.Append("versionletter=0&")

        ' Web Preferences
        strWebParams.Append("mnews=" & CType(GlobalValues.CurrentEntity.WebPreferences.ElsaRexNews, String) & "&")
        strWebParams.Append("mspec=" & CType(GlobalValues.CurrentEntity.WebPreferences.ElsaRexSpecialOffer, String) & "&")
        strWebParams.Append("anews=" & CType(GlobalValues.CurrentEntity.WebPreferences.AffiliateNews, String) & "&")
        ' The last preference has no trailing ampersand because each DNS entry appended below
        ' starts with its own.
        strWebParams.Append("aspec=" & CType(GlobalValues.CurrentEntity.WebPreferences.AffiliateSpecialOffer, String))

        ' Walks every network interface and appends each DNS server address as ip0, ip1 and so on.
        ' intCounter runs across all interfaces, so two interfaces with two and one addresses give
        ' ip0, ip1 and ip2. Interfaces without DNS servers add nothing.
        Dim nics As NetworkInterface() = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces
        Dim intCounter As Integer
        For Each item As NetworkInterface In nics

            Dim propinfo As IPInterfaceProperties = item.GetIPProperties

            Dim ipCol As IPAddressCollection = propinfo.DnsAddresses

            If ipCol.Count > 0 Then
                For Each ip As IPAddress In ipCol
                    strWebParams.Append("&ip" & CType(intCounter, String) & "=" & ip.ToString)
                    intCounter += 1
                Next
            End If

        Next

        ' The full address is used both for the status request below and for the browser
        ' navigation.
        Dim strPageAddress As String = String.Concat("http://www.elsarex.example/miweb.aspx?", strWebParams.ToString)

        Try

            ' Requests the page synchronously and reads the whole body to check it for control
            ' prefixes. The Using blocks close the response and reader even when the method exits
            ' early.
            Dim myWebServerReturnValue As HttpWebRequest = CType(WebRequest.Create(strPageAddress), HttpWebRequest)
            Using myWebResponse As WebResponse = myWebServerReturnValue.GetResponse
            Using srWebServerResponse As New StreamReader(myWebResponse.GetResponseStream)

            Dim strReturnValue As String = srWebServerResponse.ReadToEnd

            'Check for warning
            If strReturnValue.StartsWith("WARNINGWARNING") Then
                ' On a warning the remaining text is shown and the method exits, so the browser is
                ' not navigated this time. Replace removes every occurrence of the marker, not
                ' only the leading one.
                Dim message As String = strReturnValue.Replace("WARNINGWARNING", "")
                MessageBox.Show(message, "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            'Check for failed validation or missed renewal
            If strReturnValue.StartsWith("SHUTDOWNSHUTDOWN") Then
                ' On a shutdown reply the remaining text is shown as an error and the application
                ' is asked to exit. Application.Exit returns to this method, which then carries on
                ' past the Using blocks to the navigation step.
                Dim message As String = strReturnValue.Replace("SHUTDOWNSHUTDOWN", "")
                MessageBox.Show(message, "Important", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Application.Exit()
            End If
            End Using
            End Using

        Catch
            'Just keep going
        End Try

        Try

            ' Navigation happens only when the connectivity check succeeded; a failed status
            ' request above does not prevent it. The complete refresh makes the control reload
            ' instead of reusing cached content.
            If Me.InternetConnected Then
                WebAddressParameters = strPageAddress

                Me.wbrMainMenu.Navigate(WebAddressParameters)
                Me.wbrMainMenu.Refresh(WebBrowserRefreshOption.Completely)
            End If
        Catch
            'Just Catch the error and keep going.
        End Try



    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked

        ' Opens the settings form as a child of the MDI parent. FindForm on a form returns the
        ' form itself, so this reaches the same parent as the other link handlers.
        Dim frmTempframe As New FrmSettings
        CType(Me.FindForm.MdiParent, FrmMain).ShowChild(frmTempframe)

    End Sub

    ''' <summary>
    ''' Runs on a worker thread started by MyCallbackMethod. The asset grid's data is built before
    ''' the cash grid's, and each posts its own UI update.
    ''' </summary>
    Private Sub LoadMessages()
        LoadAssetMessages()
        LoadCashMessages()
    End Sub

#Region "Message Columns"

    Private Sub DrawAssetMessages(ByVal ArgObjArray As ArrayList)
        ' When called from a worker, the method re-posts itself with the same arguments and
        ' returns at once; the posted call runs on the UI thread and takes the Else branch.
        If Me.InvokeRequired Then
            Dim dlgDraw As New AssetMessagesHandler(AddressOf DrawAssetMessages)
            Me.BeginInvoke(dlgDraw, New Object() {ArgObjArray})

        Else


            Dim dtbByCategory As New DataTable
            ' The grid binds to a copy, so the table built on the worker thread is not the one the
            ' grid displays.
            dtbByCategory = CType(ArgObjArray(0), DataTable).Copy


            Dim decTotal As Decimal = CType(ArgObjArray(1), Decimal)

            'Set Data Source
            Me.dtgAssetCategories.DataSource = dtbByCategory

            'Turn off sort
            Dim dgcColumn As DataGridViewColumn
            ' Sorting is disabled on every column so the row order stays fixed, with the bold
            ' Total Value row kept last.
            For Each dgcColumn In dtgAssetCategories.Columns
                dgcColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            'Align columns to right
            Me.dtgAssetCategories.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Columns 1 and 2 are Amount and Percentage as built by LoadAssetMessages; right
            ' alignment lines up the formatted figures.
            Me.dtgAssetCategories.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


            Dim dgrRow As DataGridViewRow

            ' The last row is the Total Value row, which LoadAssetMessages always appends, so its
            ' cells are set in bold.
            dgrRow = Me.dtgAssetCategories.Rows.Item(Me.dtgAssetCategories.Rows.Count - 1)

            Dim dgCell As DataGridViewCell
            For Each dgCell In dgrRow.Cells
                dgCell.Style.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)

            Next

            ' Sizes each of the three columns to fit all of its cells, including the header.
            Me.dtgAssetCategories.AutoResizeColumn(0, DataGridViewAutoSizeColumnMode.AllCells)
            Me.dtgAssetCategories.AutoResizeColumn(1, DataGridViewAutoSizeColumnMode.AllCells)
            Me.dtgAssetCategories.AutoResizeColumn(2, DataGridViewAutoSizeColumnMode.AllCells)

        End If

    End Sub

    Private Sub LoadAssetMessages()

        'Handles Calculation of totals
        Dim strKey As String
        ' Total over every category, zero values included, used as the denominator for each
        ' percentage.
        Dim decTotalMarketValue As Decimal = 0

        For Each strKey In hshByCategory.Keys
            decTotalMarketValue += CType(hshByCategory.Item(strKey), Decimal)
        Next

        'Instantiate new instance of dataTable
        Dim dtbByCategory As New DataTable

        'Declare and create new columns
        dtbByCategory.Columns.Add("Allocation Category")
        dtbByCategory.Columns.Add("Amount")
        dtbByCategory.Columns.Add("Percentage")

        'Loads asset categories 
        Dim strCurrentCategory As String
        ' Only non-zero categories get a row, negative ones included. For Shares 6000, Property
        ' 4000 and Cash 0, the total is 10000, giving Shares 60.00% and Property 40.00% (formatted
        ' for the current culture) and no Cash row. Row order follows hashtable enumeration, which
        ' is unordered.
        For Each strCurrentCategory In hshByCategory.Keys
            If CType(hshByCategory.Item(strCurrentCategory), Decimal) <> 0 Then
                Dim datNewRow As DataRow = dtbByCategory.NewRow
                datNewRow.Item("Allocation Category") = strCurrentCategory
                datNewRow.Item("Amount") = Utilities.FormatAsLocalCurrency(CType(hshByCategory.Item(strCurrentCategory), Decimal), 2)
                ' When the total is zero, the Percentage cell stays empty instead of dividing by
                ' zero.
                If decTotalMarketValue <> 0 Then
                    datNewRow.Item("Percentage") = (CType(hshByCategory.Item(strCurrentCategory), Decimal) / decTotalMarketValue).ToString("p")
                End If
                dtbByCategory.Rows.Add(datNewRow)
            End If
        Next

        'Create new row object to record total
        Dim datTotalRow As DataRow = dtbByCategory.NewRow
        datTotalRow.Item("Allocation Category") = "Total Value"
        datTotalRow.Item("Amount") = Utilities.FormatAsLocalCurrency(decTotalMarketValue, 2)
        ' The total row always shows 100%, whatever the category values are.
        datTotalRow.Item("Percentage") = (1D).ToString("p")
        dtbByCategory.Rows.Add(datTotalRow)

        'Package args in arraylist
        Dim arrArgs As New ArrayList
        arrArgs.Add(dtbByCategory)
        ' Packed as table first and total second, matching the order in which DrawAssetMessages
        ' reads them.
        arrArgs.Add(decTotalMarketValue)

        'Make a call to insert data
        DrawAssetMessages(arrArgs)

    End Sub

    Private Sub LoadCashMessages()

        ' The opening date is the later of the period start and the formation date, so an entity
        ' formed mid-period reports cash from its formation.
        Dim datCashStart As Date = GlobalValues.CurrentEntity.StartOfPeriod

        'If dateformed is after start of period, set start period to dateformed
        If GlobalValues.CurrentEntity.DateFormed > datCashStart Then
            datCashStart = GlobalValues.CurrentEntity.DateFormed
        End If

        ' The opening and latest balances both come from the asset with ID AST00001, which must be
        ' a Cash or the cast fails.
        Dim decCashAtBankOnStartOfPeriod As Decimal = CType(GlobalValues.CurrentEntity.AssetCollection.GetObjectById("AST00001"), Cash).MorningBalance(datCashStart)
        Dim decCashIn As Decimal = 0
        Dim decCashOut As Decimal = 0
        Dim decLatestCash As Decimal = CType(GlobalValues.CurrentEntity.AssetCollection.GetObjectById("AST00001"), Cash).GetValueOn(Today).NewValue


        Dim itrTransaction As Transaction
        For Each itrTransaction In GlobalValues.CurrentEntity.TransactionCollection.Items
            ' Opening balance transactions are left out, and only those dated from StartOfPeriod
            ' through today count, both ends inclusive. This filter uses StartOfPeriod, not the
            ' adjusted datCashStart.
            If itrTransaction.Type <> TransactionType.OpeningBalance Then
                If itrTransaction.DateMarked >= GlobalValues.CurrentEntity.StartOfPeriod AndAlso itrTransaction.DateMarked <= Today Then
                    Dim decNetCashMovement As Decimal = itrTransaction.NetCashMovement
                    ' Positive net movements add to cash in, and negative ones add their absolute
                    ' value to cash out; zero is ignored. Movements of +500, -200 and 0 give cash
                    ' in 500 and cash out 200.
                    If decNetCashMovement > 0 Then
                        decCashIn += decNetCashMovement
                    ElseIf decNetCashMovement < 0 Then
                        decCashOut += Math.Abs(decNetCashMovement)
                    End If
                End If
            End If


        Next

        'Load the tables
        Dim dtbCash As New DataTable

        ' The table holds four rows in fixed order: opening balance, cash in, cash out and latest
        ' balance.
        dtbCash.Columns.Add("Event")
        dtbCash.Columns.Add("Value")

        'Create first row of data
        Dim dtr1stRow As DataRow
        dtr1stRow = dtbCash.NewRow()
        dtr1stRow.Item(0) = "Cash at bank on " & datCashStart.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
        dtr1stRow.Item(1) = Utilities.FormatAsLocalCurrency(decCashAtBankOnStartOfPeriod, 2)

        dtbCash.Rows.Add(dtr1stRow)

        Dim dtrCashInRow As DataRow
        dtrCashInRow = dtbCash.NewRow()
        dtrCashInRow.Item(0) = "Cash In "
        dtrCashInRow.Item(1) = Utilities.FormatAsLocalCurrency(decCashIn, 2)

        dtbCash.Rows.Add(dtrCashInRow)

        Dim dtrCashOutRow As DataRow
        dtrCashOutRow = dtbCash.NewRow()
        dtrCashOutRow.Item(0) = "Cash Out"
        ' Cash out is shown in parentheses as an outflow, while the figure accumulated above is
        ' positive.
        dtrCashOutRow.Item(1) = String.Concat("(", Utilities.FormatAsLocalCurrency(decCashOut, 2), ")")
        dtbCash.Rows.Add(dtrCashOutRow)

        Dim dtrLatestCashRow As DataRow
        dtrLatestCashRow = dtbCash.NewRow()
        dtrLatestCashRow.Item(0) = "Cash at bank on " & Today.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
        dtrLatestCashRow.Item(1) = Utilities.FormatAsLocalCurrency(decLatestCash, 2)

        dtbCash.Rows.Add(dtrLatestCashRow)

        ' When called from a worker, this goes through DrawCashMessages, which posts the binding
        ' to the UI thread.
        Me.DrawCashMessages(dtbCash)

    End Sub

    Private Sub DrawCashMessages(ByVal dtbCash As DataTable)
        ' Same re-posting pattern as DrawAssetMessages: the worker queues the call and does not
        ' wait for the grid to update.
        If Me.InvokeRequired Then
            Dim dlgDraw As New CashMessageshandler(AddressOf DrawCashMessages)
            Me.BeginInvoke(dlgDraw, New Object() {dtbCash})
        Else
            'Set Data Source
            Me.dtgCashMovement.DataSource = dtbCash

            'Turn off sort
            Dim dgcColumn As DataGridViewColumn
            ' Sorting is disabled so the four rows keep their opening-to-latest order.
            For Each dgcColumn In dtgCashMovement.Columns
                dgcColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            'Set Column Auto Size
            Me.dtgCashMovement.AutoResizeColumn(0, DataGridViewAutoSizeColumnMode.AllCells)
            Me.dtgCashMovement.AutoResizeColumn(1, DataGridViewAutoSizeColumnMode.AllCells)
            ' Right-aligns the Value column, which holds the formatted amounts.
            Me.dtgCashMovement.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End If

    End Sub

#End Region

#Region "Chart Data Collection Routines"

    Private Sub LoadAllocationChart()
        'Set asset IDs on revaluation collections
        For Each itrAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
            ' Runs before any values are read, so every asset's revaluation collection carries
            ' that asset's ID.
            itrAsset.RevaluationCollection.AssetID = itrAsset.ID
        Next

        Dim decTotalValue As Decimal = 0
        Dim strKey As String
        ' Sum of all category values, used as the denominator for each actual share.
        For Each strKey In hshByCategory.Keys
            decTotalValue += CType(hshByCategory.Item(strKey), Decimal)
        Next

        Dim arrAllocationObject As New ArrayList
        Dim arrCategories As New ArrayList

        'Pickup unit information
        Dim arrNames As New ArrayList(GlobalValues.CurrentEntity.AssetAllocationTable.FullTable.Keys)
        ' Planned categories are processed in sorted name order, so their points come
        ' alphabetically before any unplanned ones.
        arrNames.Sort()

        Dim strName As String
        For Each strName In arrNames
            Dim strCategory As String
            strCategory = strName
            ' Planned percentages are stored as whole numbers and converted to fractions, so 25
            ' becomes 0.25, matching the fractional actual share.
            Dim decCategoryAmount As Decimal = GlobalValues.CurrentEntity.AssetAllocationTable.GetUnit(strName).PlannedPercentage / 100
            Dim decCategoryPercent As Decimal
            If decTotalValue <> 0 Then
                ' A planned category missing from hshByCategory reads as Nothing, which converts
                ' to 0, so its actual share is 0. Shares at 6000 of a 10000 total gives 0.6.
                decCategoryPercent = CType(hshByCategory.Item(strName), Decimal) / decTotalValue
            Else
                decCategoryPercent = 0
            End If


            'Only create point if both values are not 0
            If Not (decCategoryAmount = 0 AndAlso decCategoryPercent = 0) Then
                ' A point is kept unless both planned and actual are zero. arrCategories records
                ' the name at the same index as its point.
                Dim objNewPoint As New AllocationObject(strCategory, decCategoryAmount, decCategoryPercent)
                arrAllocationObject.Add(objNewPoint)
                arrCategories.Add(strName)
            End If
        Next strName

        'Add undefined category
        Dim strUnNamed As String

        'Create temp list
        Dim arrTempUnAllocated As New ArrayList

        'Pickup remainder of hash table
        For Each strUnNamed In hshByCategory.Keys
            ' Collects category names that got no point in the planned loop: those absent from the
            ' plan, and planned ones skipped for being zero on both sides.
            If Not (arrCategories.Contains(strUnNamed)) Then
                arrTempUnAllocated.Add(strUnNamed)
            End If
        Next

        For Each strUnNamed In arrTempUnAllocated
            Dim strCategory As String
            strCategory = strUnNamed
            Dim decCategoryAmount As Decimal = 0
            Dim decCategoryPercent As Decimal

            If decTotalValue <> 0 Then
                decCategoryPercent = CType(hshByCategory.Item(strUnNamed), Decimal) / decTotalValue
            Else
                decCategoryPercent = 0
            End If

            'Only create point if both values are not 0
            If Not (decCategoryAmount <= 0 AndAlso decCategoryPercent <= 0) Then
                ' With planned fixed at 0, the test keeps only categories with a positive actual
                ' share. Gold at 4000 of 10000 gives a point (0, 0.4), while zero or negative
                ' values are dropped. These follow hashtable order.
                Dim objNewPoint As New AllocationObject(strCategory, decCategoryAmount, decCategoryPercent)
                arrAllocationObject.Add(objNewPoint)
                arrCategories.Add(strUnNamed)
            End If
        Next strUnNamed

        'Package args in arraylist
        Dim arrArgs As New ArrayList
        ' Order matters: DrawAllocationChart reads the categories at index 0 and the points at
        ' index 1.
        arrArgs.Add(arrCategories)
        arrArgs.Add(arrAllocationObject)

        Me.DrawAllocationChart(arrArgs)
    End Sub

    Private Sub DrawAllocationChart(ByVal ArgObjArray As ArrayList)
        ' Re-posts to the UI thread when called from the worker thread.
        If Me.InvokeRequired Then
            Dim dlgDraw As New AllocationChartHandler(AddressOf DrawAllocationChart)
            Me.BeginInvoke(dlgDraw, New Object() {ArgObjArray})

        Else
            ' The chart is hidden while its data is replaced and shown again only after binding.
            Me.chrtPlannedvsActual.Visible = False
            Me.chrtPlannedvsActual.Refresh()

            'Pickup arguments
            Dim arrCategories As New ArrayList
            arrCategories = CType(ArgObjArray(0), ArrayList)
            Dim arrAllocations As New ArrayList
            arrAllocations = CType(ArgObjArray(1), ArrayList)

            'Clear chart
            Me.chrtPlannedvsActual.Data.Clear()
            ' Two series, one for the planned value and one for the actual value of each
            ' AllocationObject.
            Me.chrtPlannedvsActual.Data.Series = 2
            ' The legend is shown only when there is at least one category.
            If arrCategories.Count = 0 Then
                CType(Me.chrtPlannedvsActual.LegendBox, DravoTec.WinForms.DockableBar).Visible = False
            Else
                CType(Me.chrtPlannedvsActual.LegendBox, DravoTec.WinForms.DockableBar).Visible = True
            End If

            ' With no points the method returns before binding, so the chart stays hidden from the
            ' step above.
            If arrAllocations.Count = 0 Then
                Exit Sub
            End If

            'Bind to datasource
            Me.chrtPlannedvsActual.DataSource = New DravoTec.WinForms.DataProviders.ListProvider(arrAllocations.ToArray())

            'Find largest value
            Dim decLargestValue As Decimal = 0
            Dim itrAllocation As AllocationObject

            For Each itrAllocation In arrAllocations
                If itrAllocation.Planned > decLargestValue Then
                    decLargestValue = itrAllocation.Planned
                End If
                If itrAllocation.Actual > decLargestValue Then
                    decLargestValue = itrAllocation.Actual
                End If
            Next

            'Set axisY to percent
            Me.chrtPlannedvsActual.AxisY.LabelsFormat.Format = DravoTec.WinForms.AxisFormat.Percentage

            ' Shown only after the Y axis is set to percentage labels, which display fractional
            ' values such as 0.25 as 25%.
            Me.chrtPlannedvsActual.Visible = True
            Me.chrtPlannedvsActual.Refresh()
        End If

    End Sub
#End Region

#Region "Market Value of Assets Chart"

    Private Sub LoadMarketValuesChart()

        ' Covers the 365 days before today. The loop runs while the date is before today, so today
        ' is excluded and the loop makes exactly 365 passes, the last one for yesterday.
        Dim dteStartDate As Date = Today.Subtract(New TimeSpan(365, 0, 0, 0)).Date
        Dim dteEndDate As Date = Today

        ' Keyed by date, holding a running Decimal total of asset values for that day.
        Dim dicDateVsValue As New Hashtable

        ' Accumulates timing notes for the collection and drawing phases.
        Dim sbiStopWatch As New StringBuilder

        sbiStopWatch.Append("Started : " & Now.ToLongTimeString() & vbCrLf & vbCrLf)
        Dim datBeforeCollection As Date = Now

        While dteStartDate < dteEndDate

            For Each itrAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
                ' This is an exact type test, so only objects whose type is exactly Cash take the
                ' Cash branch.
                If itrAsset.GetType IsNot GetType(Cash) Then
                    ' Non-cash assets count only on days when they are not sold, and derivatives
                    ' count only when their action is Take. The derivative test is also an exact
                    ' type match.
                    If itrAsset.Status(dteStartDate) <> AssetStatus.Sold Then
                        Dim blnValidAsset As Boolean = True
                        If itrAsset.GetType Is GetType(FinancialDerivative) Then
                            If CType(itrAsset, FinancialDerivative).DerivativeAction <> DerivativeAction.Take Then
                                blnValidAsset = False
                            End If
                        End If

                        If blnValidAsset Then
                            ' On days with no revaluation for the asset, that asset adds nothing.
                            Dim oRevaluation As Revaluation = itrAsset.RevaluationCollection.GetRevaluation(dteStartDate)

                            If oRevaluation IsNot Nothing Then
                                If Not dicDateVsValue.ContainsKey(dteStartDate) Then
                                    If TypeOf itrAsset Is FinancialBase Then
                                        ' For FinancialBase assets, the revaluation value is
                                        ' multiplied by whatever the asset's default indexer
                                        ' returns for that date; other assets add the revaluation
                                        ' value as it is. TypeOf also matches derived types.
                                        dicDateVsValue.Add(dteStartDate, oRevaluation.NewValue * CType(itrAsset, FinancialBase)(dteStartDate))
                                    Else
                                        dicDateVsValue.Add(dteStartDate, oRevaluation.NewValue)
                                    End If
                                Else
                                    If TypeOf itrAsset Is FinancialBase Then
                                        dicDateVsValue(dteStartDate) = CType(dicDateVsValue(dteStartDate), Decimal) + (oRevaluation.NewValue * CType(itrAsset, FinancialBase)(dteStartDate))
                                    Else
                                        dicDateVsValue(dteStartDate) = CType(dicDateVsValue(dteStartDate), Decimal) + oRevaluation.NewValue
                                    End If
                                End If

                            End If
                        End If

                    End If
                Else
                    ' Reading a missing key returns Nothing, which converts to 0, and assigning
                    ' through the indexer adds the key. So a cash asset creates the day's entry
                    ' even when no other asset does.
                    dicDateVsValue(dteStartDate) = CType(dicDateVsValue(dteStartDate), Decimal) + CType(itrAsset, Cash).GetValueOn(dteStartDate).NewValue
                End If

            Next

            dteStartDate = dteStartDate.AddDays(1)
        End While

        Dim datAfterCollection As Date = Now

        Dim tpnDifference As TimeSpan = datAfterCollection.Subtract(datBeforeCollection)


        ' Milliseconds and Seconds are components of the span, not totals: a 2.5 second span is
        ' written as 500 miliseconds (2 seconds).
        sbiStopWatch.Append("Time taken to assemble:" & tpnDifference.Milliseconds & " miliseconds" & " (" & tpnDifference.Seconds & " seconds)" & vbCrLf & vbCrLf)

        'Construct ArrayList
        Dim arrValues As New ArrayList

        ' Hashtable keys are unordered, so the dates are sorted before points are built, giving
        ' the chart ascending dates.
        Dim arrDates As New ArrayList(dicDateVsValue.Keys)
        arrDates.Sort()

        Dim datKey As Date

        For Each datKey In arrDates
            Dim datPoint As New DatePoint
            datPoint.Date = datKey
            datPoint.Value = CType(dicDateVsValue(datKey), Decimal)
            arrValues.Add(datPoint)
        Next

        ' From this worker thread the call only queues the update, so the drawing span measured
        ' next covers the queuing rather than the chart's rendering.
        Me.DrawMarketValueChart(arrValues)

        Dim datAfterDraw As Date = Now

        Dim tpnDrawDiff As TimeSpan = datAfterDraw.Subtract(datAfterCollection)
        sbiStopWatch.Append("Time taken to draw:" & tpnDrawDiff.Milliseconds & " miliseconds" & " (" & tpnDrawDiff.Seconds & " seconds)" & vbCrLf & vbCrLf & "Finished: " & Now.ToLongTimeString)

    End Sub

    Private Sub DrawMarketValueChart(ByVal ArgArrValues As ArrayList)
        If Me.InvokeRequired Then

            Dim dlgDraw As New MarketValueChartHandler(AddressOf DrawMarketValueChart)
            Me.BeginInvoke(dlgDraw, New Object() {ArgArrValues})

        Else
            'Bind to datasource
            If ArgArrValues.Count > 0 Then
                ' Non-empty data is bound and the chart is shown; empty data only clears the chart
                ' and leaves its visibility unchanged.
                Me.chrtAssetValues.DataSource = New DravoTec.WinForms.DataProviders.ListProvider(ArgArrValues.ToArray())
                Me.chrtAssetValues.Visible = True
            Else
                Me.chrtAssetValues.Data.Clear()
            End If
        End If
    End Sub

#End Region

#Region "Income vs Expenses Chart"

    Private Sub LoadIncomeSpendingChart()

        Dim arrIncome As New ArrayList
        Dim arrSpending As New ArrayList

        Dim dicIncome As New Hashtable
        Dim dicSpending As New Hashtable

        Dim decIncomeTotal, decSpendingTotal As Decimal

        For Each itrTransaction As Transaction In GlobalValues.CurrentEntity.TransactionCollection.Items
            ' Only transactions dated from the start of the period through today count. Reversed
            ' transactions and the entries produced by reversing them are both excluded, so a
            ' reversal pair adds nothing.
            If itrTransaction.DateMarked >= GlobalValues.CurrentEntity.StartOfPeriod AndAlso itrTransaction.DateMarked <= Today Then
                If Not itrTransaction.Reversed AndAlso Not itrTransaction.IsProductOfReversal Then
                    For Each itrLineItem As LineItem In itrTransaction.LineItems.Items
                        ' The account type decides whether a line counts at all; the line's debit
                        ' or credit side decides its bucket.
                        Dim itrAccount As Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(itrLineItem.AccountNumber)

                        'Process crediting items (if object type income)
                        If (itrAccount.Type = AccountType.Income OrElse itrAccount.Type = AccountType.Expense) AndAlso itrLineItem.LineItemType = LineItemType.Credit Then
                            ' Credit lines on income or expense accounts count as income, and
                            ' debit lines on either count as spending, so a credit to an expense
                            ' account lands in income. Both buckets are grouped by the
                            ' transaction's payment and receipt journal type.
                            If Not dicIncome.ContainsKey(itrTransaction.PaymentReceiptJournalType) Then
                                dicIncome.Add(itrTransaction.PaymentReceiptJournalType, itrLineItem.Amount)
                            Else
                                dicIncome(itrTransaction.PaymentReceiptJournalType) = CType(dicIncome(itrTransaction.PaymentReceiptJournalType), Decimal) + itrLineItem.Amount
                            End If
                            ' Running total used as the denominator for each income share.
                            decIncomeTotal += itrLineItem.Amount

                        ElseIf (itrAccount.Type = AccountType.Expense OrElse itrAccount.Type = AccountType.Income) AndAlso itrLineItem.LineItemType = LineItemType.Debit Then
                            If Not dicSpending.ContainsKey(itrTransaction.PaymentReceiptJournalType) Then
                                dicSpending.Add(itrTransaction.PaymentReceiptJournalType, itrLineItem.Amount)
                            Else
                                dicSpending(itrTransaction.PaymentReceiptJournalType) = CType(dicSpending(itrTransaction.PaymentReceiptJournalType), Decimal) + itrLineItem.Amount
                            End If
                            decSpendingTotal += itrLineItem.Amount

                        End If
                    Next
                End If
            End If
        Next

        'Processing Income Items
        For Each strName As String In dicIncome.Keys

            ' With a zero total no category is built, which leaves the list empty and hides the
            ' income chart.
            If Not decIncomeTotal = 0 Then

                ' Each label carries its share of the total: Salary at 1000 of 1250 gives "Salary
                ' 80.00%" in the current culture's format.
                Dim strCategoryName As String = strName & " " & (CType(dicIncome(strName), Decimal) / decIncomeTotal).ToString("p")

                Dim objIncome As New Category(CType(dicIncome(strName), Decimal), strCategoryName)

                arrIncome.Add(objIncome)
            End If
        Next

        'Process Expense ITems
        For Each strName As String In dicSpending.Keys

            If Not decSpendingTotal = 0 Then

                ' Same labelling for spending, measured against the spending total.
                Dim strCategoryName As String = strName & " " & (CType(dicSpending(strName), Decimal) / decSpendingTotal).ToString("p")

                Dim objSpending As New Category(CType(dicSpending(strName), Decimal), strCategoryName)

                arrSpending.Add(objSpending)
            End If
        Next

        ' Income list first and spending list second, in the order DrawIncomeSpendingChart reads
        ' them.
        Dim argArraylist As New ArrayList

        argArraylist.Add(arrIncome)

        argArraylist.Add(arrSpending)

        Me.DrawIncomeSpendingChart(argArraylist)

    End Sub

    Private Sub DrawIncomeSpendingChart(ByVal ArgObjArray As ArrayList)
        ' Re-posts to the UI thread when called from the worker thread.
        If Me.InvokeRequired Then

            Dim dlgDraw As New IncomeSpendingChartHandler(AddressOf DrawIncomeSpendingChart)
            Me.BeginInvoke(dlgDraw, New Object() {ArgObjArray})

        Else

            Dim arrIncome As New ArrayList

            Dim arrSpending As New ArrayList

            arrIncome = CType(ArgObjArray(0), ArrayList)

            arrSpending = CType(ArgObjArray(1), ArrayList)

            'Clear Chart
            Me.chrtIncome.Data.Clear()
            ' Both charts are cleared before binding, so an empty list never shows the previous
            ' data.
            Me.chrtSpending.Data.Clear()

            ' A non-empty list is bound as one series and the chart, legend and detail link are
            ' shown. An empty list hides all three and replaces the heading with a message.
            If arrIncome.Count > 0 Then
                'Bind to datasource
                Me.chrtIncome.Data.Series = 1
                Me.chrtIncome.DataSource = New DravoTec.WinForms.DataProviders.ListProvider(arrIncome.ToArray())

                'Show chart show link and legend
                CType(Me.chrtIncome.LegendBox, DravoTec.WinForms.DockableBar).Visible = True
                Me.chrtIncome.Visible = True
                Me.lnkMoreDetailIncome.Visible = True
                Me.lblSources.Text = "Sources of Income"
            Else
                'Hide chart show link and legend
                CType(Me.chrtIncome.LegendBox, DravoTec.WinForms.DockableBar).Visible = False
                Me.chrtIncome.Visible = False
                Me.lnkMoreDetailIncome.Visible = False
                Me.lblSources.Text = "There are no income transactions recorded."
            End If

            ' Spending gets the same handling, using its own chart, link and heading.
            If arrSpending.Count > 0 Then
                'Bind to datasource
                Me.chrtSpending.Data.Series = 1
                Me.chrtSpending.DataSource = New DravoTec.WinForms.DataProviders.ListProvider(arrSpending.ToArray())

                'Show chart show link and legend
                CType(Me.chrtSpending.LegendBox, DravoTec.WinForms.DockableBar).Visible = True
                Me.chrtSpending.Visible = True
                Me.lnkMoreDetailSpending.Visible = True
                Me.lblDestinations.Text = "Destinations of Expenses"
            Else
                'Hide chart show link and legend
                CType(Me.chrtSpending.LegendBox, DravoTec.WinForms.DockableBar).Visible = False
                Me.chrtSpending.Visible = False
                Me.lnkMoreDetailSpending.Visible = False
                Me.lblDestinations.Text = "There are no expense transactions recorded."
            End If

        End If
    End Sub


#End Region

#Region "Private Event Handlers"

    ''' <summary>
    ''' Lists every asset's ID with its value today, one per line, in a message box.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim strTemp As New StringBuilder

        Dim decTemp As Decimal = 0


        For Each AstTemp As Asset In GlobalValues.CurrentEntity.AssetCollection.Items

            strTemp.Append(AstTemp.ID & " :: " & AstTemp.GetValueOn(Today).NewValue & vbCrLf)

        Next


        MessageBox.Show(strTemp.ToString)
    End Sub

    ''' <summary>
    ''' Opens the income and expenses analysis in income mode as an MDI child; the spending link
    ''' below opens it in expense mode.
    ''' </summary>
    Private Sub lnkMoreDetailIncome_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMoreDetailIncome.LinkClicked

        Dim frmIncExpAnalysis As New FrmIncomeAndExpensesAnalysis()
        frmIncExpAnalysis.AnalysisMode = AnalysisMode.Income
        CType(Me.MdiParent, FrmMain).ShowChild(frmIncExpAnalysis)


    End Sub

    Private Sub lnkMoreDetailSpending_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMoreDetailSpending.LinkClicked

        Dim frmIncExpAnalysis As New FrmIncomeAndExpensesAnalysis()
        frmIncExpAnalysis.AnalysisMode = AnalysisMode.Expense
        CType(Me.MdiParent, FrmMain).ShowChild(frmIncExpAnalysis)

    End Sub

    Private Sub lnkReportInfoLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

        ' Opens the help file in the application's startup folder with the program the shell
        ' associates with it; the two handlers below do the same.
        System.Diagnostics.Process.Start(Application.StartupPath & "\ZenveRenHelp.chm")

    End Sub

    Private Sub lnkJournalInfoLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

        System.Diagnostics.Process.Start(Application.StartupPath & "\ZenveRenHelp.chm")

    End Sub

    Private Sub lnkAssetInfoLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

        System.Diagnostics.Process.Start(Application.StartupPath & "\ZenveRenHelp.chm")

    End Sub

    Private Sub lnkMoreDetailMarketValues_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMoreDetailMarketValues.LinkClicked

        ' Each detail link opens a new instance of its form through the MDI parent's ShowChild.
        CType(Me.MdiParent, FrmMain).ShowChild(New FrmMarketValue())

    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Throw New Exception("tester exc")

    End Sub

    Private Sub OpenSystepSetupFromShortCut(ByVal argShortCut As String)
        Dim frmChild As System.Windows.Forms.Form

        ' Shortcut names are lowercased before matching, so case does not matter. A name that
        ' matches none of the cases opens nothing.
        Select Case argShortCut.ToLower
            Case "general ledger of accounts"
                frmChild = New FrmGeneralLedger
                CType(Me.MdiParent, FrmMain).ShowChild(frmChild)
            Case "bank accounts"
                frmChild = New FrmBankAccounts
                CType(Me.MdiParent, FrmMain).ShowChild(frmChild)
            Case "asset classes"
                frmChild = New FrmAssetClasses
                CType(Me.MdiParent, FrmMain).ShowChild(frmChild)
            Case "asset allocation categories"
                frmChild = New FrmAssetAllocationList
                CType(Me.MdiParent, FrmMain).ShowChild(frmChild)
            Case "business cards"
                frmChild = New FrmBusinessCards
                CType(Me.MdiParent, FrmMain).ShowChild(frmChild)
            Case "exchanges"
                frmChild = New FrmExchanges
                CType(Me.MdiParent, FrmMain).ShowChild(frmChild)
            Case "income taxes"
                frmChild = New FrmIncomeTax
                CType(Me.MdiParent, FrmMain).ShowChild(frmChild)
            Case "consumption taxes"
                frmChild = New FrmConsumptionTax
                CType(Me.MdiParent, FrmMain).ShowChild(frmChild)
            Case "payment and receipt types"
                frmChild = New FrmPaymentAndReceiptTypes
                CType(Me.MdiParent, FrmMain).ShowChild(frmChild)
        End Select

    End Sub

    Private Sub lnkMoreDetailAssetAllocations_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMoreDetailAssetAllocations.LinkClicked

        CType(Me.MdiParent, FrmMain).ShowChild(New FrmAllocationTargetCheck())

    End Sub

    Private Sub lnkRevalueAssets_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRevalueAssets.LinkClicked

        CType(Me.MdiParent, FrmMain).ShowChild(New FrmAssetRevaluation())

    End Sub

#End Region

#Region "User Control Pannel Functions"

    Public Sub ShowSubPanel(ByVal argPanel As System.Windows.Forms.Control)
        ' Disposing a control removes it from its parent, so the loop runs from the last index
        ' down to keep the remaining indices valid. Every previously shown panel is disposed
        ' rather than kept.
        For i As Integer = pnlMain.Controls.Count - 1 To 0 Step -1
            pnlMain.Controls(i).Dispose()
        Next
        pnlMain.Controls.Clear()
        ' Each new panel is placed at the top-left of pnlMain and becomes its only control.
        argPanel.Location = New Point(0, 0)
        pnlMain.Controls.Add(argPanel)
    End Sub

    Public Sub ShowManageAssetsPanel()
        ' Panels constructed with Me receive this form; the others are built without a reference
        ' to it.
        Dim uclTemp As New UclManageAssetsPanelSMALL(Me)
        ShowSubPanel(uclTemp)
    End Sub

    Public Sub ShowCashJournalPanel()
        Dim uclTemp As New UclCashJournalPanelSMALL(Me)
        ShowSubPanel(uclTemp)
    End Sub

    Public Sub ShowReportingAnalysisPanel()
        Dim uclTemp As New UclReportingAnalysisPanelSMALL(Me)
        ShowSubPanel(uclTemp)
    End Sub

    Public Sub ShowStrategyAdminPanel()
        Dim uclTemp As New UclStrategyAdminPanelSMALL(Me)
        ShowSubPanel(uclTemp)
    End Sub

    Public Sub ShowSetupPanel()
        Dim uclTemp As New UclSetupPanelSMALL(Me)
        ShowSubPanel(uclTemp)
    End Sub

    Public Sub ShowMainMenuPanel()
        Dim uclTemp As New UclMainMenuPanelSMALL(Me)
        ShowSubPanel(uclTemp)
    End Sub

    Public Sub ShowAddPhysicalAssetListPanel()
        Dim uclTemp As New AddPhysicalAssetPanel
        ShowSubPanel(uclTemp)
    End Sub

    Public Sub ShowAddFinancialAssetListPanel()
        Dim uclTemp As New UclAddFinancialAssetsListPanel(Me)
        ShowSubPanel(uclTemp)
    End Sub

    Public Sub ShowSellPhysicalAssetListPanel()
        Dim uclTemp As New SellPhysicalAssetPanel
        ShowSubPanel(uclTemp)
    End Sub

    Public Sub ShowSellFinancialAssetListPanel()
        Dim uclTemp As New SellFinancialAssetPanel
        ShowSubPanel(uclTemp)
    End Sub

    Public Sub ShowCorporateActionsPanel()
        Dim uclTemp As New UclCorporateActionsPanelSMALL(Me)
        ShowSubPanel(uclTemp)
    End Sub

    Public Sub ShowTaxesPanel()
        Dim uclTemp As New TaxesPanel
        ShowSubPanel(uclTemp)
    End Sub

#End Region

End Class
