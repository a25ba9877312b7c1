' Shows one watchlist at a time: a combo is filled from the current entity's watchlist collection,
' and each item of the chosen list gets a row control stacked in a panel. Choosing a list rebuilds
' the rows and starts a background price refresh. Adding a code first fetches its prices, and the
' code is appended only if that fetch succeeds. Portfolio watchlists are shown read-only through
' the EnableEdit flag. Saving copies each row's alert values into its item before the entity is
' persisted.
Option Explicit On
Imports System.Threading

Partial Public Class FrmWatchList

    ''' <summary>
    ''' Set by either constructor, then replaced with the combo's selection each time
    ''' LoadSelectedWatchList runs; LoadComboExchanges reads it, so it must be set before Load.
    ''' </summary>
    Private ObjSelectedWatchList As WatchList
    Private ObjMainForm As FrmMain
    Private BlnIsAssetClassWatchList As Boolean
    ''' <summary>
    ''' LoadSelectedWatchList sets this to False for portfolio watchlists and True otherwise; it
    ''' decides whether each new row's remove button is enabled.
    ''' </summary>
    Private BlnEnableEdit As Boolean

#Region "Properties"
    Public Property EnableEdit() As Boolean
        Get
            Return BlnEnableEdit
        End Get
        Set(ByVal value As Boolean)
            BlnEnableEdit = value
        End Set
    End Property

    Public Property IsAssetClassWatchList() As Boolean
        Get
            Return BlnIsAssetClassWatchList
        End Get
        Set(ByVal value As Boolean)
            BlnIsAssetClassWatchList = value
        End Set
    End Property

    Public Property MainForm() As FrmMain
        Get
            Return ObjMainForm
        End Get
        Set(ByVal value As FrmMain)
            ObjMainForm = value
        End Set
    End Property

    Public Property SelectedWatchList() As WatchList
        Get
            Return ObjSelectedWatchList
        End Get
        Set(ByVal value As WatchList)
            ObjSelectedWatchList = value
        End Set
    End Property
#End Region

    Delegate Sub RefreshTime()
    ''' <summary>
    ''' When called off the UI thread, re-invokes itself on the form's thread through the
    ''' RefreshTime delegate, because the labels may only be changed there. It then shows either the
    ''' refresh time and interval note or the offline message.
    ''' </summary>
    Public Sub UpdateRefreshTime()
        If InvokeRequired Then
            Dim Delegates As New RefreshTime(AddressOf UpdateRefreshTime)
            Invoke(Delegates)
        Else
            If InternetConnected() = True Then
                LblLastResfreshTime.Visible = True
                LblResfreshNote.Visible = True
                lblWatch.Visible = True
                LblInternetInfo.Visible = False
                LblLastResfreshTime.Text = Now.ToLongTimeString
                lblWatch.Text = "Watchlist last refreshed at:"
                ' A zero interval leaves the note's previous text unchanged.
                If GlobalValues.CurrentEntity.WatchListRefreshTime <> 0 Then
                    LblResfreshNote.Text = "(Please note that the watchlist will refresh every " + GlobalValues.CurrentEntity.WatchListRefreshTime.ToString + " minutes.)"
                End If

            Else
                LblInternetInfo.Visible = True
                LblLastResfreshTime.Visible = False
                LblResfreshNote.Visible = False
                lblWatch.Visible = False
                LblInternetInfo.Text = "Manage Invest is unable to connect to the Internet. Watchlist will not be refreshed."
            End If

        End If
    End Sub

    ''' <summary>
    ''' The placeholder string sits at index 0 and every watchlist follows it;
    ''' CmbWatchList_SelectedIndexChanged tells them apart by type.
    ''' </summary>
    Private Sub LoadComboWatchList()
        CmbWatchList.Items.Clear()
        CmbWatchList.Items.Add("--- Select ---")

        If GlobalValues.CurrentEntity.WatchListCollection Is Nothing = False Then
            Dim ObjWatchList As WatchList
            For Each ObjWatchList In GlobalValues.CurrentEntity.WatchListCollection.Values
                CmbWatchList.Items.Add(ObjWatchList)
            Next
        End If

        ' After Clear the index is -1, so setting the selection changes the index and raises
        ' SelectedIndexChanged, which loads the rows for a real watchlist.
        If SelectedWatchList Is Nothing = False Then
            CmbWatchList.SelectedItem = SelectedWatchList
        Else
            CmbWatchList.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the watchlist combo, preselecting the watchlist's default exchange when it
    ''' has one.
    ''' </summary>
    Private Sub LoadComboExchanges()
        CmbExchange.Items.Clear()
        CmbExchange.Items.Add("--- Select ---")

        For Each ObjExchange As Exchange In GlobalValues.CurrentEntity.ExchangeCollection.Items
            CmbExchange.Items.Add(ObjExchange)
        Next

        If SelectedWatchList.DefaultExchange Is Nothing = False Then
            CmbExchange.SelectedItem = SelectedWatchList.DefaultExchange
        Else
            CmbExchange.SelectedIndex = 0
        End If
    End Sub

    Private Sub FrmWatchList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Dereference form when closed.
        MainForm.FormWatchList = Nothing
    End Sub

    Private Sub FrmWatchList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Utilities.CascadeHelp(Me, "Watchlists.htm")
        ' The watchlist combo is filled first, so its selection can load rows and start a refresh
        ' before the exchange combo is filled.
        LoadComboWatchList()
        LoadComboExchanges()
    End Sub

    Private Sub CmbWatchList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbWatchList.SelectedIndexChanged
        ' A string selection means the placeholder was chosen, so all editing controls are
        ' disabled and the rows are left as they are.
        If CmbWatchList.SelectedItem IsNot Nothing AndAlso TypeOf CmbWatchList.SelectedItem Is WatchList Then
            PnlMain.Enabled = True
            TxtCode.Enabled = True
            CmbExchange.Enabled = True
            btnAddWatchItem.Enabled = True

            LoadSelectedWatchList()
        Else
            TxtCode.Enabled = False
            CmbExchange.Enabled = False
            btnAddWatchItem.Enabled = False
            PnlMain.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Any exception from the check counts as offline, which sends UpdateRefreshTime into its
    ''' offline branch.
    ''' </summary>
    Private Function InternetConnected() As Boolean
        Try
            If InternetConnectionChecker.IsInternetConnected("http://www.google.com.au") Then
                Return True
            Else
                Return False

            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub RefreshWatchList()

        ' Prices are fetched on a separate thread. UpdateRefreshTime runs right after Start, so
        ' the time shown is when the refresh began, not when it finished.
        Dim ObjWatchListDataThread As New Thread(AddressOf RefreshData)
        ObjWatchListDataThread.Start()
        UpdateRefreshTime()

    End Sub

    ''' <summary>
    ''' Removes the item from the watchlist selected in the combo, then rebuilds every row, which
    ''' also starts another refresh.
    ''' </summary>
    Public Sub RemoveWatchCode(ByVal ArgWatchItem As WatchListItem)
        Dim ObjWatchList As WatchList = CmbWatchList.SelectedItem
        ObjWatchList.RemoveItem(ArgWatchItem)
        LoadSelectedWatchList()
    End Sub

    ''' <summary>
    ''' Lets the worker thread obtain the row list by Invoke, so that PnlItems.Controls is read on
    ''' the UI thread.
    ''' </summary>
    Private Delegate Function ItemRowsGetter() As List(Of UclWatchListItemLine)

    ''' <summary>
    ''' Treats every control in PnlItems as a row.
    ''' </summary>
    Private Function GetItemRows() As List(Of UclWatchListItemLine)
        Dim ObjRows As New List(Of UclWatchListItemLine)
        For Each ObjRow As UclWatchListItemLine In PnlItems.Controls
            ObjRows.Add(ObjRow)
        Next
        Return ObjRows
    End Function

    Private Sub RefreshData()

        ' The snapshot is taken on the UI thread, and the loop below then runs on the worker
        ' thread.
        Dim ObjRows As List(Of UclWatchListItemLine) = DirectCast(Invoke(New ItemRowsGetter(AddressOf GetItemRows)), List(Of UclWatchListItemLine))
        If ObjRows.Count <> 0 Then
            Dim ObjWatchListItemRow As UclWatchListItemLine
            For Each ObjWatchListItemRow In ObjRows
                ' Fetches prices for each row's item, then tells that row to redraw.
                WatchListDataController.GetSharePricesForWatchList(ObjWatchListItemRow.WatchListCodeItem)
                ObjWatchListItemRow.RefreshData()
            Next
        End If

    End Sub

    ''' <summary>
    ''' Clears all rows and rebuilds them from the combo's watchlist, setting read-only mode for
    ''' portfolio watchlists first.
    ''' </summary>
    Private Sub LoadSelectedWatchList()
        SelectedWatchList = CmbWatchList.SelectedItem
        PnlItems.Controls.Clear()
        LblSubHeader.Text = ""
        If SelectedWatchList.IsPortfolioWatchList = True Then
            EnableEdit = False
            Me.TxtCode.Enabled = False
            Me.CmbExchange.Enabled = False
            Me.btnAddWatchItem.Enabled = False

            ' The Replace call is case-sensitive. For example, "My 2 - Cash Watchlist" is shown as
            ' "Watchlist: My 2 - Cash ".
            Me.lblHeader.Text = "Watchlist: " + SelectedWatchList.WatchListName.Replace("Watchlist", "")

            If SelectedWatchList.WatchlistAssetClass Is Nothing = False Then
                Me.LblSubHeader.Text = "Please note that this watchlist is generated based on the assets in the " + SelectedWatchList.WatchlistAssetClass.ToString + " asset class in this portfolio. This list may not be edited through this screen."
            End If
            LblSubHeader.Visible = True
        Else
            EnableEdit = True
        End If

        Dim ObjCodeList As List(Of WatchListItem) = SelectedWatchList.CodeList
        For Each ObjWatchItem As WatchListItem In ObjCodeList
            Dim ObjItemLine As New UclWatchListItemLine(ObjWatchItem)
            ObjItemLine.BtnRemove.Enabled = EnableEdit
            ' The panel's count before each add decides shading and position. For example, the
            ' first row has count 0, so it is shaded and sits at y 0. The second has count 1, so
            ' it is unshaded at y 30. The third is shaded at y 60.
            If PnlItems.Controls.Count Mod 2 = 0 Then
                ObjItemLine.BackColor = SystemColors.ControlLight
            End If

            ObjItemLine.Location = New Point(0, PnlItems.Controls.Count * 30)
            PnlItems.Controls.Add(ObjItemLine)
        Next

        ' Every load ends by starting a background price refresh.
        RefreshWatchList()
    End Sub

    ''' <summary>
    ''' Checks run in order, and only the first failure is reported; the offending control is then
    ''' focused or dropped down.
    ''' </summary>
    Private Function ValidateWatchListItem() As Boolean
        If CmbWatchList.SelectedItem Is Nothing OrElse Not TypeOf CmbWatchList.SelectedItem Is WatchList Then
            MessageBox.Show("Please select a valid watchlist for which you want to add stock codes.", "Watchlist Not Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CmbWatchList.DroppedDown = True
            Return False
        ElseIf TxtCode.Text.Length = 0 Then
            MessageBox.Show("Please enter a stock code.", "Stock Code Not Entered", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TxtCode.Focus()
            Return False
        ElseIf CmbExchange.SelectedItem Is Nothing OrElse Not TypeOf CmbExchange.SelectedItem Is Exchange Then
            MessageBox.Show("Please select a valid exchange for which you want to add stock codes.", "Exchange Not Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CmbExchange.DroppedDown = True
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub btnAddWatchItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddWatchItem.Click
        If Not ValidateWatchListItem() Then
            Exit Sub
        Else
            Dim ObjWatchItem As New WatchListItem(TxtCode.Text, DirectCast(CmbExchange.SelectedItem, Exchange))
            ' On a failed price fetch the code is not added and the typed text is kept so it can
            ' be corrected.
            Dim isSuccess As Boolean = WatchListDataController.GetSharePricesForWatchList(ObjWatchItem)
            If isSuccess = False Then
                MessageBox.Show("'" + TxtCode.Text + "' cannot be added to the watchlist. Online price data is not available for this code.", "Data Not Available", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Dim ObjWatchList As WatchList = CmbWatchList.SelectedItem
                ' CodeList is created when Nothing so that AddItem has a list to append to.
                If ObjWatchList.CodeList Is Nothing Then
                    ObjWatchList.CodeList = New List(Of WatchListItem)
                End If
                ObjWatchList.AddItem(ObjWatchItem)

                ' The new row is appended without rebuilding the panel, so it follows the same
                ' shading and 30-pixel offset as LoadSelectedWatchList.
                Dim ObjItemLine As New UclWatchListItemLine(ObjWatchItem)
                If PnlItems.Controls.Count Mod 2 = 0 Then
                    ObjItemLine.BackColor = SystemColors.ControlLight
                End If

                ObjItemLine.Location = New Point(0, PnlItems.Controls.Count * 30)
                PnlItems.Controls.Add(ObjItemLine)
                TxtCode.Text = ""

                RefreshWatchList()
            End If
        End If
    End Sub

    Private Sub BtnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefresh.Click
        RefreshWatchList()
    End Sub

    ''' <summary>
    ''' Uses the given watchlist as is, without touching the entity's collection.
    ''' </summary>
    Public Sub New(ByVal ArgWatchList As WatchList, ByVal ArgMainForm As FrmMain)
        InitializeComponent()
        SelectedWatchList = ArgWatchList
        MainForm = ArgMainForm
    End Sub

    Public Sub New(ByVal ArgAssetClass As AssetClass, ByVal ArgMainForm As FrmMain)
        InitializeComponent()
        ' Doubling each ampersand stops WinForms treating it as a mnemonic. For example, number 2
        ' and name "Cash & Bonds" give "My 2 - Cash && Bonds Watchlist".
        Dim WatchlistName = "My " & ArgAssetClass.Number & " - " & ArgAssetClass.Name.Replace("&", "&&") & " Watchlist"
        SelectedWatchList = ArgAssetClass.GetWatchList
        ' Registers the asset class's watchlist under that name unless the key already exists,
        ' creating the dictionary first when the entity has none.
        If Not GlobalValues.CurrentEntity.WatchListCollection Is Nothing Then
            If Not GlobalValues.CurrentEntity.WatchListCollection.ContainsKey(WatchlistName) Then
                GlobalValues.CurrentEntity.WatchListCollection.Add(WatchlistName, SelectedWatchList)
            End If
        Else
            GlobalValues.CurrentEntity.WatchListCollection = New Dictionary(Of String, WatchList)
            If Not GlobalValues.CurrentEntity.WatchListCollection.ContainsKey(WatchlistName) Then
                GlobalValues.CurrentEntity.WatchListCollection.Add(WatchlistName, SelectedWatchList)
            End If
        End If
        MainForm = ArgMainForm
    End Sub

    ''' <summary>
    ''' The rows hold the edited alert values, so each one is copied into its item before the entity
    ''' is saved.
    ''' </summary>
    Private Sub SaveChanges()
        For Each ObjLine As UclWatchListItemLine In PnlItems.Controls
            ObjLine.WatchListCodeItem.HightAlert = ObjLine.HightAlert
            ObjLine.WatchListCodeItem.LowAlert = ObjLine.LowAlert
        Next

        Controller.SaveCurrentEntity(False)
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveChanges()
        ' The message names SelectedWatchList, which LoadSelectedWatchList keeps in step with the
        ' combo.
        MessageBox.Show("Changes to the selected watchlist '" + SelectedWatchList.WatchListName + "' has been successfully saved.", "Watchlist Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class
