Imports System.Text

Public Class FrmAssetRevaluation

#Region " Private Structure "

    ''' <summary>
    ''' An inclusive date range for which closing prices of one code have already been requested.
    ''' GetSharePriceData treats any date with StartDate &lt;= date &lt;= EndDate as already
    ''' fetched, even when the service returned no price for some days in the range.
    ''' </summary>
    Private Structure StartEndDates
        Public StartDate As Date
        Public EndDate As Date

        Public Sub New(ByVal ArgStartDate As Date, ByVal ArgEndDate As Date)
            StartDate = ArgStartDate
            EndDate = ArgEndDate
        End Sub
    End Structure

#End Region

#Region " Private Fields "

    Private StrFormMode As String
    ''' <summary>
    ''' Replaced by a new empty list on every tree selection; the asset branch of AfterSelect sorts
    ''' it and selects its last element in the calendar.
    ''' </summary>
    Private ArrAvailableDates As ArrayList
    ''' <summary>
    ''' Backing value of Mode; only the Mode setter changes button visibility, so assignments should
    ''' go through the property rather than this field.
    ''' </summary>
    Private enuMode As FormMode
    ''' <summary>
    ''' AfterSelect clears this and SelectedAsset, then sets at most one of them again.
    ''' SaveRevaluation checks this field first and falls back to SelectedAsset only when it is
    ''' Nothing.
    ''' </summary>
    Private RevSelectedRevaluation As Revaluation
    Private ObjSelectedAsset As Asset
    'Used to store the calculated share price on a given date for a given stock
    'tag; (Asset.Code + "-"  + Exchange.Name + "-" + Date), value share price
    Private hshShareValues As Hashtable
    Private dtePrevSelected As Date
    ''' <summary>
    ''' Written by DisplayInfoLablel, which runs on a background thread at load and on the UI thread
    ''' before each download. When False, the price and rate lookups return 0 without calling any
    ''' service.
    ''' </summary>
    Private BlnInternetConnected As Boolean
    'Tag:(CurrencyCode + "-" + Selected Date), Value: Exchange rate from web service for that date
    Private hshExchangeRateList As Hashtable
    'Tag: Currency Code, Value: Arraylist of the dates for which rates have been downloaded
    Private hshDownloadedRates As Hashtable
    'Tag: (AssetCode + "-" + Exchange Name + "-" + Selected Date), Value: Share Price
    Private hshSharePriceList As Hashtable
    'Tag: AssetCode, Value: ArrayList of StartEndDates structure
    Private hshDownloadedSharePrice As Hashtable
    ''' <summary>
    ''' Snapshot string of the controls in grpMain, taken once a record is loaded. Nothing means no
    ''' record is pending; any difference from a fresh ControlState means the user has edited the
    ''' record.
    ''' </summary>
    Private StrFormState As String
    ''' <summary>
    ''' The node whose data is currently shown. A cancelled prompt or a failed save uses it to put
    ''' the tree selection back.
    ''' </summary>
    Private NdSelectedNode As TreeNode
#End Region

#Region " Public Properties "

    ''' <summary>
    ''' Set by AfterSelect for asset nodes and used by SaveRevaluation only when no revaluation is
    ''' loaded.
    ''' </summary>
    Public Property SelectedAsset() As Asset
        Set(ByVal Value As Asset)
            Me.ObjSelectedAsset = Value
        End Set
        Get
            Return ObjSelectedAsset
        End Get
    End Property

    Public Property SelectedNode() As TreeNode
        Set(ByVal Value As TreeNode)
            Me.NdSelectedNode = Value
        End Set
        Get
            Return NdSelectedNode
        End Get
    End Property

    Public Property FormState() As String
        Get
            Return StrFormState
        End Get
        Set(ByVal Value As String)
            StrFormState = Value
        End Set
    End Property

    Public Property InternetConnected() As Boolean
        Set(ByVal Value As Boolean)
            Me.BlnInternetConnected = Value
        End Set
        Get
            Return BlnInternetConnected
        End Get
    End Property

    Public Property SelectedRevaluation() As Revaluation
        Get
            Return RevSelectedRevaluation
        End Get
        Set(ByVal Value As Revaluation)
            RevSelectedRevaluation = Value
        End Set
    End Property

    ''' <summary>
    ''' Switches between entry (Add) and browsing (View). Add hides the save, exit, remove and new
    ''' buttons, locks the tree and unlocks the edit group; View does the reverse. Other values only
    ''' store the mode. Callers that need a different group state set grpMain.Enabled after this.
    ''' </summary>
    Public Property Mode() As FormMode
        Get
            Return enuMode
        End Get
        Set(ByVal Value As FormMode)
            Select Case Value
                Case FormMode.Add
                    Me.BtnAdd.Visible = True

                    Me.BtnCancel.Visible = True

                    Me.BtnAddNew.Visible = False
                    Me.btnExit.Visible = False
                    Me.btnSave.Visible = False
                    Me.BtnRemove.Visible = False
                    Me.TrvValuation.Enabled = False
                    Me.grpMain.Enabled = True

                Case FormMode.View
                    Me.BtnAdd.Visible = False
                    Me.BtnCancel.Visible = False
                    Me.BtnAddNew.Visible = True
                    Me.btnSave.Visible = True
                    Me.btnExit.Visible = True
                    Me.BtnRemove.Visible = True
                    Me.TrvValuation.Enabled = True
                    Me.grpMain.Enabled = False
            End Select

            enuMode = Value
        End Set
    End Property

    Public Property AvailableDates() As ArrayList
        Get
            Return ArrAvailableDates
        End Get
        Set(ByVal Value As ArrayList)
            ArrAvailableDates = Value
        End Set
    End Property

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Rebuilds the tree from the current entity. Level 0 holds one node per defined, non-cash
    ''' asset class that has assets. Level 1 holds physical asset nodes followed by one node per
    ''' financial code. Level 2 holds either a physical asset's revaluations or the lots of that
    ''' code, and level 3 holds each lot's revaluations. Every node's Tag is the object it shows,
    ''' and the rest of the form depends on that.
    ''' </summary>
    Private Sub DrawTree()

        Dim objAssetClass As AssetClass
        Dim objAsset As Asset
        Dim objRevaluation As Revaluation
        Dim ndClassNode As TreeNode
        Dim ndAsset As TreeNode
        Dim ndFinancialAsset As TreeNode
        Dim ndRevaluation As TreeNode
        Dim arrRevaluations As ArrayList
        Dim arrAssets As ArrayList
        Dim hshFinancialAssetNodes As Hashtable
        Dim shlNameSortedNodes As SortedList
        Dim objFinAsset As FinancialBase
        Dim key As String

        ' Old nodes are dropped first, so node objects held elsewhere, such as SelectedNode or an
        ' event's node, no longer belong to the tree after a redraw.
        Me.TrvValuation.Nodes.Clear()

        'Create a hashtable to hold all the financial assets and their trades.
        ' the key will be the financial tickercode and 
        'the value will be treenode with tagged values as the financial object too.
        hshFinancialAssetNodes = New Hashtable
        For Each objAssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
            If objAssetClass.AssetClassType <> AssetClassType.Cash Then
                If objAssetClass.Undefined = False Then
                    arrAssets = New ArrayList
                    ' The list returned here replaces the one created above. Classes without
                    ' assets are skipped, so the tree shows no empty class branches.
                    arrAssets = GlobalValues.CurrentEntity.AssetCollection.GetAllAssetByClassNumber(objAssetClass.Number)
                    If arrAssets.Count > 0 Then    'Only add classes to tree if the class contains an asset
                        'Create the root node
                        ndClassNode = New TreeNode(objAssetClass.Name)
                        ndClassNode.Tag = objAssetClass

                        ' Keyed by code, so lots sharing a code are grouped under one node. The
                        ' groups come out in sorted code order and are added after the physical
                        ' asset nodes.
                        shlNameSortedNodes = New SortedList
                        For Each objAsset In arrAssets
                            ' Cash is excluded from both branches, and assets that are neither
                            ' financial nor physical are not shown at all.
                            If TypeOf objAsset Is FinancialBase AndAlso Not TypeOf objAsset Is Cash Then
                                objFinAsset = CType(objAsset, FinancialBase)
                                'draw the financial asset node (if there are multiple trades in a single financial asset
                                ' the node will be added in otherwise a new node will be created.
                                ndFinancialAsset = New TreeNode(objAsset.ToString)
                                ndFinancialAsset.Tag = objAsset

                                arrRevaluations = New ArrayList(objAsset.RevaluationCollection.GetAll.Values)
                                ' RevaluationComparer decides the child order; SetDatePriceValue
                                ' sorts with the same comparer and takes the last element.
                                arrRevaluations.Sort(New RevaluationComparer)
                                For Each objRevaluation In arrRevaluations
                                    ndRevaluation = New TreeNode(objRevaluation.ToString)
                                    ndRevaluation.Tag = objRevaluation

                                    ndFinancialAsset.Nodes.Add(ndRevaluation)
                                Next

                                If shlNameSortedNodes.ContainsKey(objFinAsset.Code) Then
                                    CType(shlNameSortedNodes(objFinAsset.Code), TreeNode).Nodes.Add(ndFinancialAsset)
                                Else
                                    ' The code node's Tag is the first lot met for that code,
                                    ' which is the same object as that lot's own node Tag. For
                                    ' this reason FindNode also compares levels.
                                    shlNameSortedNodes.Add(objFinAsset.Code, New TreeNode(objFinAsset.Code))
                                    CType(shlNameSortedNodes(objFinAsset.Code), TreeNode).Tag = objFinAsset
                                    CType(shlNameSortedNodes(objFinAsset.Code), TreeNode).Nodes.Add(ndFinancialAsset)
                                End If

                            ElseIf Not TypeOf objAsset Is Cash AndAlso TypeOf objAsset Is PhysicalAsset Then 'add physical assets
                                'draw physical asset node
                                ndAsset = New TreeNode(objAsset.ToString)
                                ndAsset.Tag = objAsset

                                arrRevaluations = New ArrayList(objAsset.RevaluationCollection.GetAll.Values)
                                arrRevaluations.Sort(New RevaluationComparer)
                                For Each objRevaluation In arrRevaluations
                                    ndRevaluation = New TreeNode(objRevaluation.ToString)
                                    ndRevaluation.Tag = objRevaluation

                                    ndAsset.Nodes.Add(ndRevaluation)
                                Next

                                'Add all the physical assets to rootnode
                                ndClassNode.Nodes.Add(ndAsset)
                            End If
                        Next

                        'now go through all the financial categories and add them to the class node.
                        For Each key In shlNameSortedNodes.Keys
                            ndClassNode.Nodes.Add(CType(shlNameSortedNodes(key), TreeNode))
                        Next

                        'Add the treenode to trvaccount
                        Me.TrvValuation.Nodes.Add(ndClassNode)
                    End If
                End If
            End If
        Next

        ' Expand opens only the class nodes, so each class shows its assets and codes while lots
        ' and revaluations stay collapsed.
        For Each ndClassNode In Me.TrvValuation.Nodes
            ndClassNode.Expand()
        Next

    End Sub

    ''' <summary>
    ''' Probes a web address to set InternetConnected, then updates the warning labels. It runs on a
    ''' background thread from Load and on the UI thread before each price or rate download. An
    ''' exception from the probe counts as offline but leaves the labels unchanged.
    ''' </summary>
    Private Sub DisplayInfoLablel()
        Try
            'Display if we have Internet Connection.
            If InternetConnectionChecker.IsInternetConnected("http://www.google.com.au") Then
                Me.InternetConnected = True
            Else
                Me.InternetConnected = False
            End If

            Me.DisplayMessageLabel()

        Catch ex As Exception
            Me.InternetConnected = False
        End Try

    End Sub

    ''' <summary>
    ''' Can be called from any thread. Off the UI thread it queues itself with BeginInvoke and
    ''' returns at once, so the labels may change after the caller has moved on.
    ''' </summary>
    Private Sub DisplayMessageLabel()
        If Me.LblInfo.InvokeRequired Then
            Dim MyDelegate As New DisplayLablel(AddressOf DisplayMessageLabel)
            Me.LblInfo.BeginInvoke(MyDelegate)
        Else
            ' Empty labels mean online; the star and message appear only when the probe failed.
            If Me.InternetConnected Then
                Me.LblInfo.Text = ""
                Me.LblStar.Text = ""
            Else
                Me.LblStar.Text = "*"
                Me.LblInfo.Text = "ElsaRex is not able to access Internet. Please check that an internet connection is available and no software program is restricting ElsaRex's access. Note: " & _
                                    "Without an Internet access, online price feeds will not be available."
            End If

        End If

    End Sub

    ''' <summary>
    ''' Groups one financial lot under a node for its code in the given table and creates the code
    ''' node on first use. Unlike the grouping in DrawTree, the code node made here gets no Tag and
    ''' no revaluation children.
    ''' </summary>
    Private Sub DrawFinancialNode(ByVal objAsset As Asset, ByVal hshFinancialAssetNodes As Hashtable)

        Dim objFinAsset As FinancialBase = CType(objAsset, FinancialBase)
        'draw the financial asset node (if there are multiple trades in a single financial asset
        ' the node will be added in otherwise a new node will be created.
        Dim ndFinancialAsset As New TreeNode(objAsset.ToString)
        ndFinancialAsset.Tag = objAsset

        If hshFinancialAssetNodes.ContainsKey(objFinAsset.Code) Then
            CType(hshFinancialAssetNodes(objFinAsset.Code), TreeNode).Nodes.Add(ndFinancialAsset)
        Else
            hshFinancialAssetNodes.Add(objFinAsset.Code, New TreeNode(objFinAsset.Code))
            CType(hshFinancialAssetNodes(objFinAsset.Code), TreeNode).Nodes.Add(ndFinancialAsset)
        End If

    End Sub


#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' Starts the connection check in the background so the form opens without waiting for it. It
    ''' then creates the per-form caches before anything can ask for prices, draws the tree and
    ''' enters View mode.
    ''' </summary>
    Private Sub FrmAssetRevaluation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Utilities.CascadeHelp(Me, "AssetRevaluations.htm")

        Try
            'Check the internet connection on a separate thread.
            Dim info As New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf Me.DisplayInfoLablel))
            ' The thread only sets InternetConnected and the labels; the download methods read
            ' that value later and may set it again.
            info.Start()
        Catch ex As Exception

        End Try

        'store the prices obtain from web service 
        hshExchangeRateList = New Hashtable
        ' The caches live only as long as this form, so reopening the form downloads prices and
        ' rates again.
        hshSharePriceList = New Hashtable
        'stores the date intervals for which prices have been downloaded from web
        ' in order to avoid hitting web service unnecesarily.
        hshDownloadedRates = New Hashtable
        hshDownloadedSharePrice = New Hashtable

        Me.DrawTree()

        'Set form mode as view
        Me.Mode = FormMode.View

        Me.lblCurrencyCode.Text = GlobalValues.CurrentEntity.BaseCurrencyCode
        ' Zero is formatted as local currency with two decimals because it is the value
        ' GetSharePriceData and GetRatesFromWebService produce when no data is found.
        Me.LblInfoCurrency.Text = String.Format("Please note that a value of {0} indicates that there is no price data for the selected date.", Utilities.FormatAsLocalCurrency(0, 2))

    End Sub


    ''' <summary>
    ''' Before closing, compares the current controls with the FormState snapshot. Yes saves without
    ''' redrawing, No discards the edits, and Cancel keeps the form open.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        If Not FormState Is Nothing Then
            If Not FormState.Equals(Utilities.ControlState(grpMain)) Then
                Dim result As DialogResult = MessageBox.Show("The contents of this record has been changed." + vbCrLf + _
                "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                If result = DialogResult.Yes Then
                    ' The handler is detached while saving so that selection changes made during
                    ' the save do not run its change prompt.
                    RemoveHandler Me.TrvValuation.AfterSelect, AddressOf Me.TrvValuation_AfterSelect
                    Me.SaveRevaluation(False)
                    AddHandler Me.TrvValuation.AfterSelect, AddressOf Me.TrvValuation_AfterSelect
                    ' SaveRevaluation leaves FormState set whenever it stops early, so a
                    ' non-Nothing value here means the save did not go through and the form stays
                    ' open.
                    If Not Me.FormState Is Nothing Then Exit Sub
                ElseIf result = DialogResult.No Then
                    Me.FormState = Nothing
                ElseIf result = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If

        Me.Close()

    End Sub

    ''' <summary>
    ''' InitializeComponent creates the controls, so it must run before anything else touches them.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call
        Utilities.SetToLocal(Me)

    End Sub

    ''' <summary>
    ''' Records the value in CtxValue, dated by the calendar selection and attributed to the
    ''' BclRevaluedBy card. It applies this to the asset of the loaded revaluation, checked first,
    ''' or else to the loaded asset. A physical asset gets one revaluation; a financial asset gets
    ''' one per asset in the block for its code and date. On success it saves the entity, clears the
    ''' group and resets FormState and SelectedNode. Every early Exit Sub leaves FormState set, and
    ''' callers read that as a failed save.
    ''' </summary>
    Private Sub SaveRevaluation(Optional ByVal BlnDrawTree As Boolean = True)

        Dim objRevaluation As Revaluation
        Dim objSelectedAsset As Asset
        Dim objSaleRecord As SaleRecord
        Dim belValuation As FinancialBlock
        Dim objFinAsset As FinancialBase
        Dim objAsset As Asset
        Dim objRev As Revaluation
        Dim objSale As SaleRecord
        Dim objBelFin As FinancialBlock
        Dim objFinancial As FinancialBase
        Dim strFirstStringBuilder As StringBuilder
        Dim strSecStringBuilder As StringBuilder

        If Not Me.TrvValuation.SelectedNode.Tag Is Nothing Then

            ' A value of Date.MinValue is treated as no valid date. This check uses the date box,
            ' while the revaluation uses the calendar date; the date-change handlers keep the two
            ' equal.
            If Not DcSelectedDate.DateValue = Date.MinValue Then
                If Not Me.SelectedRevaluation Is Nothing Then
                    objSelectedAsset = Me.SelectedRevaluation.Asset
                    If TypeOf objSelectedAsset Is PhysicalAsset Then
                        If Not CType(objSelectedAsset, PhysicalAsset).SaleRecord Is Nothing Then
                            objSaleRecord = CType(objSelectedAsset, PhysicalAsset).SaleRecord
                            ' A sale date of Date.MinValue counts as not sold. Revaluing on the
                            ' sale date itself is allowed and only later dates are refused: with a
                            ' sale on day 10, day 10 passes and day 11 stops here.
                            If Not objSaleRecord.SaleDate = Date.MinValue AndAlso objSaleRecord.SaleDate < Me.MctSelectedDates.SelectionStart.Date Then
                                MessageBox.Show("This asset has already been sold." + vbCrLf + "Sold assets can not be revalued after the sale date.", "Revaluation Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End If
                        End If

                        ' AddRevaluation decides whether the entry is accepted; if it throws, the
                        ' exception message is shown as the reason and nothing is saved.
                        objRevaluation = New Revaluation(Me.MctSelectedDates.SelectionStart.Date, objSelectedAsset, Me.CtxValue.DecimalValue, Me.BclRevaluedBy.Card)
                        Try
                            objSelectedAsset.RevaluationCollection.AddRevaluation(objRevaluation)
                            MessageBox.Show("Successfully Revalued: " + vbCrLf + objSelectedAsset.ToString + ".", "Successfully Revalued", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Catch ex As Exception

                            MessageBox.Show("Revaluation Failed: " + vbCrLf + ex.Message, "Revaluation Failed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End Try

                    ElseIf TypeOf objSelectedAsset Is FinancialBase Then
                        'Cast to financialbase
                        objFinAsset = CType(objSelectedAsset, FinancialBase)

                        ' The block is built from the asset's class number, its code and the typed
                        ' date. Every asset in it is revalued separately below with the same
                        ' value.
                        belValuation = FinancialAssetHelper.FinancialBlock(objFinAsset.AssetClassNumber, objFinAsset.Code, Me.DcSelectedDate.DateValue, Nothing)

                        ' The date indexer's result is compared with 0, and the message reads it
                        ' as units owned on that date. Zero stops the revaluation before any lot
                        ' is touched.
                        If objFinAsset(Me.MctSelectedDates.SelectionStart.Date) = 0 Then
                            MessageBox.Show("The total number of units owned on the selected date is 0." + vbCrLf + "Assets can only be revalued if you have 1 or more units on the date of revaluation.", "Revaluation Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If

                        strFirstStringBuilder = New StringBuilder
                        strSecStringBuilder = New StringBuilder
                        ' A failure on one lot does not stop the loop. Successes and failures go
                        ' into two builders and are reported together, and the entity is still
                        ' saved afterwards.
                        If belValuation.Assets.Count > 0 Then
                            For Each objAsset In belValuation.Assets
                                objRevaluation = New Revaluation(Me.MctSelectedDates.SelectionStart.Date, objAsset, Me.CtxValue.DecimalValue, Me.BclRevaluedBy.Card)
                                Try
                                    objAsset.RevaluationCollection.AddRevaluation(objRevaluation)
                                    strFirstStringBuilder.Append(objAsset.ToString & Chr(13) + Chr(10))

                                Catch ex As Exception
                                    strSecStringBuilder.Append(objAsset.ToString & ", Reason: " & ex.Message & Chr(13) + Chr(10))
                                End Try
                            Next
                            If strFirstStringBuilder.ToString.Trim.Length > 0 Then
                                ' Below 250 characters the asset names are listed; at 250 or more
                                ' only the number of assets in the block is shown.
                                If strFirstStringBuilder.ToString.Trim.Length < 250 Then
                                    System.Windows.Forms.MessageBox.Show("Successfully Revalued: " & vbCrLf & strFirstStringBuilder.ToString & vbCrLf + "Please note that any assets purchased after " + Me.DcSelectedDate.DateValue.ToString("d", GlobalValues.CurrentEntity.CultureInfo) + " have not been revalued.", "Successfully Revalued", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Else
                                    System.Windows.Forms.MessageBox.Show("Successfully Revalued " & belValuation.Assets.Count.ToString & " assets." & vbCrLf + "Please note that any assets purchased after " + Me.DcSelectedDate.DateValue.ToString("d", GlobalValues.CurrentEntity.CultureInfo) + " have not been revalued.", "Successfully Revalued", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                End If
                            End If

                            If strSecStringBuilder.ToString.Length > 0 Then
                                If strSecStringBuilder.ToString.Length < 250 Then
                                    MessageBox.Show("Revaluation Failed: " + vbCrLf + strSecStringBuilder.ToString, "Revaluation Failed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Else
                                    MessageBox.Show("Some revaluations failed as you either did not hold assets or data was not available for these dates.", "Revaluation Failed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                End If
                            End If
                        Else
                            ' With an empty block nothing is revalued, but the entity is still
                            ' saved and the group cleared below.
                            MessageBox.Show("Asset does not exist on the given date. Revaluation on this date cannot be added.", "Revaluation Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If

                    End If


                ElseIf Not Me.SelectedAsset Is Nothing Then
                    ' Reached when an asset node rather than a revaluation node was loaded. The
                    ' checks and steps match the branch above.
                    objSelectedAsset = Me.SelectedAsset
                    If TypeOf objSelectedAsset Is PhysicalAsset Then
                        If Not CType(objSelectedAsset, PhysicalAsset).SaleRecord Is Nothing Then
                            objSale = CType(objSelectedAsset, PhysicalAsset).SaleRecord
                            If Not objSale.SaleDate = Date.MinValue AndAlso objSale.SaleDate < Me.MctSelectedDates.SelectionStart.Date Then
                                MessageBox.Show("This asset has alreay been sold." + vbCrLf + "Sold assets can not be revalued after the sale date.", "Revaluation Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End If
                        End If

                        'We want to revalue one physical asset
                        objRev = New Revaluation(Me.MctSelectedDates.SelectionStart.Date, objSelectedAsset, Me.CtxValue.DecimalValue, Me.BclRevaluedBy.Card)

                        Try
                            objSelectedAsset.RevaluationCollection.AddRevaluation(objRev)
                            MessageBox.Show("Successfully Revalued: " + vbCrLf + objSelectedAsset.ToString, "Successfully Revalued", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Catch ex As Exception

                            MessageBox.Show("Revaluation Failed: " + vbCrLf + ex.Message, "Revaluation Failed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End Try

                    ElseIf TypeOf objSelectedAsset Is FinancialBase Then

                        'Cast to financialbase
                        objFinancial = CType(objSelectedAsset, FinancialBase)
                        objBelFin = FinancialAssetHelper.FinancialBlock(objFinancial.AssetClassNumber, objFinancial.Code, Me.DcSelectedDate.DateValue, Nothing)
                        strSecStringBuilder = New StringBuilder
                        strFirstStringBuilder = New StringBuilder

                        If objFinancial(Me.MctSelectedDates.SelectionStart.Date) = 0 Then
                            MessageBox.Show("The total number of units owned on the selected date is 0." + vbCrLf + "Assets can only be revalued if you have 1 or more units on the date of revaluation.", "Revaluation Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If

                        'We want to revalue a financial asset
                        If objBelFin.Assets.Count > 0 Then
                            For Each objAsset In objBelFin.Assets
                                objRev = New Revaluation(Me.MctSelectedDates.SelectionStart.Date, objAsset, Me.CtxValue.DecimalValue, Me.BclRevaluedBy.Card)
                                Try
                                    objAsset.RevaluationCollection.AddRevaluation(objRev)
                                    strFirstStringBuilder.Append(objAsset.ToString & Chr(13) + Chr(10))
                                Catch ex As Exception
                                    strSecStringBuilder.Append(objAsset.ToString & ", Reason: " & ex.Message & Chr(13) + Chr(10))
                                End Try
                            Next
                            If strFirstStringBuilder.ToString.Trim.Length > 0 Then
                                If strFirstStringBuilder.ToString.Trim.Length < 250 Then
                                    System.Windows.Forms.MessageBox.Show("Successfully Revalued: " & vbCrLf & strFirstStringBuilder.ToString & _
                                    vbCrLf + "Please note that any assets purchased after " + _
                                    Me.DcSelectedDate.DateValue.ToString("d", GlobalValues.CurrentEntity.CultureInfo) + " have not been revalued", "Successfully Revalued", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Else
                                    System.Windows.Forms.MessageBox.Show("Successfully Revalued " & objBelFin.Assets.Count.ToString & " assets." & vbCrLf + "Please note that any assets purchased after " + Me.DcSelectedDate.DateValue.ToString("d", GlobalValues.CurrentEntity.CultureInfo) + " have not been revalued", "Successfully Revalued", MessageBoxButtons.OK, MessageBoxIcon.Information)

                                End If

                            End If
                            If strSecStringBuilder.ToString.Length > 0 Then
                                If strSecStringBuilder.ToString.Length < 250 Then
                                    MessageBox.Show("Revaluation Failed: " + vbCrLf + strSecStringBuilder.ToString, "Revaluation Failed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Else
                                    MessageBox.Show("Some Revaluations Failed.", "Revaluation Failed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                End If

                            End If
                        Else
                            ' The same empty-block case as above, reported with different wording.
                            MessageBox.Show("Revaluation date selected falls before the asset purchase date." + vbCrLf + "Revaluation can not be added.", "Revaluation Error", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        End If
                    End If
                End If
                ' Runs for every path that did not exit early, including financial revaluations
                ' where some or all lots failed.
                Controller.SaveCurrentEntity(False)

                ' FormState is reset after clearing, so the cleared controls are not mistaken for
                ' unsaved edits.
                Utilities.ClearControls(Me.grpMain)

                ' Callers that keep working with the current tree, such as closing the form or
                ' starting a new entry, pass False so the nodes and mode stay as they are.
                If BlnDrawTree Then
                    Me.DrawTree()
                    Me.Mode = FormMode.View
                End If

                Me.FormState = Nothing
                Me.SelectedNode = Nothing
            Else
                MessageBox.Show("Please provide a valid date for the revaluation.", "Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Counts the digits after the entity's decimal separator in the value's text, limited to the
    ''' range 2 to 8, or returns 0 when the text has no separator. For example, 12.5 gives "5" and
    ''' returns 2, 1.23456 returns 5, 0.1234567891 returns 8, and 100 returns 0. Because Decimal
    ''' keeps its scale, 12.50 returns 2 and 12.500 returns 3.
    ''' </summary>
    Private Function GetDecimalPlaces(ByVal ArgValue As Decimal) As Integer
        Dim StrValue As String = ArgValue.ToString(GlobalValues.CurrentEntity.CultureInfo)
        Dim IntPosition As Integer = StrValue.IndexOf(GlobalValues.CurrentEntity.CultureInfo.NumberFormat.NumberDecimalSeparator)
        Dim StrDecimalStr As String = String.Empty
        If IntPosition > -1 Then
            StrDecimalStr = StrValue.Substring(IntPosition + 1)
        End If

        Dim IntCounter As Integer = 0

        If Not StrDecimalStr = String.Empty Then
            If Not StrDecimalStr.Length > 2 Then
                IntCounter = 2
            Else
                If Not StrDecimalStr.Length > 8 Then
                    IntCounter = StrDecimalStr.Length
                Else
                    IntCounter = 8
                End If
            End If
        End If
        Return IntCounter
    End Function

    ''' <summary>
    ''' Before switching records, offers to save edits to the record shown. It then loads the
    ''' selected node into the group and takes a fresh FormState snapshot. Class nodes disable the
    ''' group, revaluation nodes show the stored revaluation, and asset nodes show either the price
    ''' for the last available date or the latest stored revaluation.
    ''' </summary>
    Private Sub TrvValuation_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TrvValuation.AfterSelect

        Dim enuResult As System.Windows.Forms.DialogResult
        Dim objRevaluation As Revaluation
        Dim objAsset As Asset

        If Not Me.FormState Is Nothing Then
            If Not Me.FormState.Equals(Utilities.ControlState(grpMain)) Then
                enuResult = MessageBox.Show("The contents of this record has been changed." + vbCrLf + _
                "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                If enuResult = Windows.Forms.DialogResult.Yes Then
                    RemoveHandler Me.TrvValuation.AfterSelect, AddressOf Me.TrvValuation_AfterSelect
                    ' Detached first so that the reselection after the redraw does not re-enter
                    ' this handler.
                    Me.SaveRevaluation()
                    If Not Me.FormState Is Nothing Then
                        ' The save did not go through, so the edited record stays selected.
                        If Not Me.SelectedNode Is Nothing Then Me.TrvValuation.SelectedNode = Me.SelectedNode
                        AddHandler Me.TrvValuation.AfterSelect, AddressOf Me.TrvValuation_AfterSelect
                        Exit Sub
                    End If
                    ' The save redraws the tree, so the clicked node is selected again to be shown below.
                    If Not e.Node.Tag Is Nothing Then Me.TrvValuation.SelectedNode = FindNode(Me.TrvValuation.Nodes, e.Node)
                    AddHandler Me.TrvValuation.AfterSelect, AddressOf Me.TrvValuation_AfterSelect
                ElseIf enuResult = Windows.Forms.DialogResult.No Then
                    Me.FormState = Nothing
                ElseIf enuResult = Windows.Forms.DialogResult.Cancel Then
                    If Not Me.SelectedNode Is Nothing Then
                        RemoveHandler Me.TrvValuation.AfterSelect, AddressOf Me.TrvValuation_AfterSelect
                        ' The old node is reselected with the handler detached, so the user's
                        ' edits stay in the controls instead of being reloaded.
                        Me.TrvValuation.SelectedNode = Me.SelectedNode
                        AddHandler Me.TrvValuation.AfterSelect, AddressOf Me.TrvValuation_AfterSelect
                    End If
                    Exit Sub
                End If
            End If
        End If
        ' Cleared so that a foreign price from the previous record is not shown against the new
        ' one.
        Me.lblForeignValue.Text = ""

        If Not Me.TrvValuation.SelectedNode Is Nothing Then
            If Not Me.TrvValuation.SelectedNode.Tag Is Nothing Then

                Me.StrFormState = Nothing
                ' Bold dates belong to the previous record; UpdateBoldedDates makes the cleared
                ' state visible on the calendar.
                Me.MctSelectedDates.RemoveAllBoldedDates()
                Me.MctSelectedDates.UpdateBoldedDates()
                Me.ArrAvailableDates = New ArrayList

                Me.grpMain.Enabled = True

                ' Both are cleared and at most one is set again below, so SaveRevaluation sees
                ' only the current node's object.
                Me.SelectedRevaluation = Nothing
                Me.SelectedAsset = Nothing

                If TypeOf Me.TrvValuation.SelectedNode.Tag Is Revaluation Then
                    objRevaluation = CType(Me.TrvValuation.SelectedNode.Tag, Revaluation)
                    Me.txtAssetClass.Text = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(objRevaluation.Asset.AssetClassNumber).Name
                    Me.txtAssetID.Text = objRevaluation.Asset.ID
                    Me.txtAssetID.Tag = objRevaluation.Asset
                    Me.txtShortName.Text = objRevaluation.Asset.ShortName

                    ' SetRevaluationDate moves the calendar without firing DateChanged, so the
                    ' stored value set next is not replaced by a downloaded price.
                    Me.SetRevaluationDate(objRevaluation.RevaluationDate)
                    ' Decimal places are set before the value so the stored value keeps its own
                    ' precision; for example, 1.2345 is shown with four places.
                    Me.CtxValue.DecimalPlaces = GetDecimalPlaces(objRevaluation.NewValue)
                    Me.CtxValue.DecimalValue = objRevaluation.NewValue
                    Me.BclRevaluedBy.Card = objRevaluation.RevaluedBy

                    'Add Attachments
                    Me.AtcAttachments.SetLinkedObject(CType(Me.TrvValuation.SelectedNode.Tag, ManageInvestObjectBase))

                    ' Only exchange-listed financial assets, meaning not cash and with a non-empty
                    ' ExchangeID, go through MakeDatesBold.
                    If TypeOf objRevaluation.Asset Is FinancialBase AndAlso Not TypeOf objRevaluation.Asset Is Cash Then ' Financial instrument
                        If Not CType(objRevaluation.Asset, FinancialBase).ExchangeID.Trim.Length = 0 Then

                            Me.MakeDatesBold(CType(objRevaluation.Asset, FinancialBase))
                        End If
                    End If

                    Me.SelectedRevaluation = CType(Me.TrvValuation.SelectedNode.Tag, Revaluation)
                ElseIf TypeOf Me.TrvValuation.SelectedNode.Tag Is Asset Then

                    objAsset = CType(Me.TrvValuation.SelectedNode.Tag, Asset)
                    Me.txtAssetClass.Text = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(objAsset.AssetClassNumber).Name
                    Me.txtAssetID.Text = objAsset.ID
                    Me.txtAssetID.Tag = objAsset
                    Me.txtAssetID.Enabled = True
                    Me.txtShortName.Text = objAsset.ShortName

                    'Add Attachments
                    Me.AtcAttachments.SetLinkedObject(CType(Me.TrvValuation.SelectedNode.Tag, ManageInvestObjectBase))

                    If TypeOf objAsset Is FinancialBase Then
                        If Not CType(objAsset, FinancialBase).ExchangeID.Trim.Length = 0 Then
                            Me.MakeDatesBold(CType(objAsset, FinancialBase))

                            ' After sorting, the last element is the latest date. Selecting it
                            ' through SetExchnageLastDatePrice fires DateChanged, which runs
                            ' getAsset and fetches that date's price.
                            AvailableDates.Sort()
                            If Not AvailableDates.Count = 0 Then
                                Me.SetExchnageLastDatePrice(CType(Me.AvailableDates(Me.AvailableDates.Count - 1), Date))
                            Else
                                ' With no available dates, the latest stored revaluation is shown
                                ' instead, or today with 0 when the asset has none.
                                Me.SetDatePriceValue(objAsset)
                            End If
                        Else
                            Me.SetDatePriceValue(objAsset)
                        End If
                    Else
                        Me.SetDatePriceValue(objAsset)
                    End If

                    Me.SelectedAsset = CType(Me.TrvValuation.SelectedNode.Tag, Asset)
                ElseIf TypeOf Me.TrvValuation.SelectedNode.Tag Is AssetClass Then
                    Me.grpMain.Enabled = False
                End If

                Me.CtxValue.ReadOnly = False

            End If ' End if there are no nodes at the moment
        End If
        ' Taken after all fields are filled, so only later user edits make the controls differ
        ' from the snapshot.
        Me.FormState = Utilities.ControlState(Me.grpMain)
        Me.SelectedNode = Me.TrvValuation.SelectedNode
    End Sub

    ''' <summary>
    ''' Depth-first search that returns the first node whose Tag is the same object as argNode's Tag
    ''' and which sits at the same level. It is used after a redraw, when the old node object no
    ''' longer belongs to the tree. It returns Nothing when no node matches.
    ''' </summary>
    Private Function FindNode(ByVal argNodes As TreeNodeCollection, ByVal argNode As TreeNode) As TreeNode
        ' A code node and its first lot hold the same asset, so the level tells them apart.
        For Each nd As TreeNode In argNodes
            If nd.Tag Is argNode.Tag AndAlso nd.Level = argNode.Level Then Return nd
            Dim ndFound As TreeNode = FindNode(nd.Nodes, argNode)
            If Not ndFound Is Nothing Then Return ndFound
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Unlike SetRevaluationDate, this leaves DateChanged attached, so setting SelectionStart looks
    ''' up the price for that date.
    ''' </summary>
    Private Sub SetExchnageLastDatePrice(ByVal ArgDate As Date)
        Me.MctSelectedDates.SelectionStart = ArgDate
    End Sub

    ''' <summary>
    ''' Shows the asset's last revaluation after sorting with RevaluationComparer. An asset with no
    ''' revaluations gets today's date, two decimal places and a value of 0.
    ''' </summary>
    Private Sub SetDatePriceValue(ByVal ArgAsset As Asset)

        Dim arrRevaluations As New ArrayList(ArgAsset.RevaluationCollection.GetAll.Values)
        Dim objRevaluation As Revaluation
        If arrRevaluations.Count > 0 Then 'Must have a revaluation to set value
            arrRevaluations.Sort(New RevaluationComparer)
            objRevaluation = CType(arrRevaluations(arrRevaluations.Count - 1), Revaluation)
            Me.SetRevaluationDate(objRevaluation.RevaluationDate)
            Me.CtxValue.DecimalPlaces = GetDecimalPlaces(objRevaluation.NewValue)
            Me.CtxValue.DecimalValue = objRevaluation.NewValue
        Else
            Me.SetRevaluationDate(Today.Date)
            Me.CtxValue.DecimalPlaces = 2
            Me.CtxValue.DecimalValue = 0
        End If


    End Sub

    ''' <summary>
    ''' Puts the calendar and the date box on the same date without running
    ''' MctSelectedDates_DateChanged, so no price lookup replaces the value the caller is about to
    ''' show. The handler must be reattached afterwards, or later user date changes would stop
    ''' looking up prices.
    ''' </summary>
    Private Sub SetRevaluationDate(ByVal ArgDate As Date)
        RemoveHandler Me.MctSelectedDates.DateChanged, AddressOf Me.MctSelectedDates_DateChanged
        Me.MctSelectedDates.SelectionStart = ArgDate
        Me.DcSelectedDate.DateValue = ArgDate
        AddHandler Me.MctSelectedDates.DateChanged, AddressOf Me.MctSelectedDates_DateChanged
    End Sub

    ''' <summary>
    ''' A revaluation node always goes through SaveRevaluation, but an asset node only when its
    ''' controls differ from the snapshot. Any other selection, or none, just writes the entity and
    ''' clears the pending state.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If Not Me.TrvValuation.SelectedNode Is Nothing Then
            If TypeOf TrvValuation.SelectedNode.Tag Is Revaluation OrElse _
                (TypeOf TrvValuation.SelectedNode.Tag Is Asset AndAlso Not Me.FormState Is Nothing AndAlso _
                Not Me.FormState.Equals(Utilities.ControlState(grpMain))) Then

                SaveRevaluation()
            Else
                'Save the entity 
                Controller.SaveCurrentEntity(False)
                Me.FormState = Nothing
                Me.SelectedNode = Nothing

                MessageBox.Show("Entity file has been updated and saved.", "Entity Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            'Save the entity 
            Controller.SaveCurrentEntity(False)
            Me.FormState = Nothing
            Me.SelectedNode = Nothing

            MessageBox.Show("Entity file has been updated and saved.", "Entity Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Offers to save pending edits, then switches to Add mode for the selected asset or
    ''' revaluation. The loaded SelectedAsset or SelectedRevaluation stays set, so the new entry
    ''' goes to that asset when it is saved.
    ''' </summary>
    Private Sub BtnAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddNew.Click

        Me.CtxValue.DecimalPlaces = 2
        Dim enuResult As System.Windows.Forms.DialogResult

        If Not Me.FormState Is Nothing Then
            If Not Me.FormState.Equals(Utilities.ControlState(grpMain)) Then
                enuResult = MessageBox.Show("The contents of this record has been changed." + vbCrLf + _
                "Do you wish to save changes?", "Save?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                If enuResult = Windows.Forms.DialogResult.Yes Then
                    ' Saved without redrawing, so the tree selection checked below still belongs
                    ' to the tree.
                    Me.SaveRevaluation(False)
                    If Not Me.FormState Is Nothing Then Exit Sub
                ElseIf enuResult = Windows.Forms.DialogResult.No Then
                    Me.FormState = Nothing
                ElseIf enuResult = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If

        If Not Me.TrvValuation.SelectedNode Is Nothing Then
            If Not Me.TrvValuation.SelectedNode.Tag Is Nothing Then

                If TypeOf Me.TrvValuation.SelectedNode.Tag Is Asset Or _
                TypeOf Me.TrvValuation.SelectedNode.Tag Is Revaluation Then

                    'Set form mode to add
                    Me.Mode = FormMode.Add
                    Me.txtAssetClass.Focus()

                    'Copy the controls from the group ot the string
                    Me.FormState = Utilities.ControlState(Me.grpMain)
                    Me.SelectedNode = Nothing

                Else
                    MessageBox.Show("Please select an asset or revaluation from the list on the right of the screen.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                MessageBox.Show("Please select an asset or revaluation from the list on the right of the screen.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            MessageBox.Show("Please select an asset or revaluation from the list on the right of the screen.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' FormState and SelectedNode are reset even when SaveRevaluation stopped on an error, so a
    ''' failed add is not offered for saving again. On success, SaveRevaluation's redraw has already
    ''' returned the form to View mode.
    ''' </summary>
    Private Sub BtnAddValuation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click

        If Not TrvValuation.SelectedNode Is Nothing AndAlso Not TrvValuation.SelectedNode.Tag Is Nothing Then
            SaveRevaluation()
            Me.FormState = Nothing
            Me.SelectedNode = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Leaves Add mode with nothing selected and an empty, disabled group. FormState is cleared
    ''' last, so the emptied controls do not count as edits.
    ''' </summary>
    Private Sub BtnCancelValuation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click

        Me.Mode = FormMode.View
        Me.grpMain.Enabled = False
        Me.TrvValuation.SelectedNode = Nothing
        Utilities.ClearControls(Me.grpMain)
        Me.CtxValue.DecimalPlaces = 2
        Me.FormState = Nothing
        Me.SelectedNode = Nothing

    End Sub

    ''' <summary>
    ''' Only revaluation nodes can be removed. The entry dated on the asset's acquisition date,
    ''' purchase date, or date taken or written, depending on the asset type, is refused as the
    ''' purchase price.
    ''' </summary>
    Private Sub BtnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemove.Click

        Dim objRevaluation As Revaluation
        Dim objAsset As Asset

        If Not Me.TrvValuation.SelectedNode Is Nothing Then
            If Not Me.TrvValuation.SelectedNode.Tag Is Nothing Then
                If TypeOf Me.TrvValuation.SelectedNode.Tag Is Revaluation Then
                    'Confirm deletion
                    objRevaluation = CType(Me.TrvValuation.SelectedNode.Tag, Revaluation)
                    objAsset = objRevaluation.Asset

                    If TypeOf objAsset Is PhysicalAsset Then
                        If objRevaluation.RevaluationDate.Equals(CType(objAsset, PhysicalAsset).AcquisitionDate) Then
                            MessageBox.Show("Cannot remove purchase price from revaluations", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                    ElseIf TypeOf objAsset Is FinancialStandard Then
                        If objRevaluation.RevaluationDate.Equals(CType(objAsset, FinancialStandard).PurchaseDate) Then
                            MessageBox.Show("Cannot remove purchase price from revaluations", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                    ElseIf TypeOf objAsset Is FinancialDerivative Then
                        If objRevaluation.RevaluationDate.Equals(CType(objAsset, FinancialDerivative).DateTakenOrWritten) Then
                            MessageBox.Show("Cannot remove purchase price from revaluations", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                    End If

                    If MessageBox.Show("You have selected to remove a revaluation " + vbCrLf + _
                            " (" + objRevaluation.ToString + ") " + vbCrLf + "from " & objAsset.ShortName + vbCrLf + vbCrLf + "This may have serious consequences for reports and analysis." + vbCrLf + vbCrLf + "Proceed with remove?", "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
                        ' The collection is keyed by revaluation date, so this removes the asset's
                        ' revaluation on that date; the tree is then rebuilt to drop the node.
                        objAsset.RevaluationCollection.Remove(objRevaluation.RevaluationDate)
                        Me.TrvValuation.Nodes.Clear()
                        Me.DrawTree()
                        Me.Mode = FormMode.View
                        Me.FormState = Nothing
                        Me.SelectedNode = Nothing
                    End If

                Else
                    MessageBox.Show("Please select a revaluation to remove.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' The date is read before getAsset runs, because getAsset may download data and change the
    ''' value box. The date box is updated afterwards to match the calendar.
    ''' </summary>
    Private Sub MctSelectedDates_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MctSelectedDates.DateChanged
        Dim dteStartDate As Date = Me.MctSelectedDates.SelectionStart.Date
        getAsset()
        Me.DcSelectedDate.DateValue = dteStartDate
    End Sub

    ''' <summary>
    ''' Fills the value box for the calendar date. For exchange-listed financial asset nodes it
    ''' downloads a price. For revaluation nodes it restores the stored value when the calendar is
    ''' back on the revaluation's own date, and otherwise downloads a price. Physical assets and
    ''' assets without an ExchangeID are left for manual entry.
    ''' </summary>
    Private Sub getAsset()

        If Not Me.TrvValuation.SelectedNode Is Nothing AndAlso Not Me.TrvValuation.SelectedNode.Tag Is Nothing Then

            If TypeOf Me.TrvValuation.SelectedNode.Tag Is Asset Then
                Dim objAsset As Asset = CType(Me.TrvValuation.SelectedNode.Tag, Asset)
                If TypeOf Me.TrvValuation.SelectedNode.Tag Is FinancialBase AndAlso Not TypeOf Me.TrvValuation.SelectedNode.Tag Is Cash Then
                    Dim objFinAsset As FinancialBase = CType(Me.TrvValuation.SelectedNode.Tag, FinancialBase)

                    If Not objFinAsset.ExchangeID.Trim.Length = 0 Then
                        'Try now to obtain the price

                        Me.ReadRevaulationPrice(objFinAsset, Me.MctSelectedDates.SelectionStart.Date)
                    End If
                End If
            ElseIf TypeOf Me.TrvValuation.SelectedNode.Tag Is Revaluation Then
                Dim objRev As Revaluation = CType(Me.TrvValuation.SelectedNode.Tag, Revaluation)
                Dim objAsset As Asset = objRev.Asset
                If TypeOf objAsset Is FinancialBase AndAlso Not TypeOf objAsset Is Cash Then

                    Dim selectedDate As Date = Me.MctSelectedDates.SelectionStart.Date
                    If Not objRev.RevaluationDate = selectedDate Then
                        Dim objFinAsset As FinancialBase = CType(objAsset, FinancialBase)

                        If Not objFinAsset.ExchangeID.Trim.Length = 0 Then

                            Me.ReadRevaulationPrice(objFinAsset, selectedDate)

                        End If
                    Else
                        Me.CtxValue.DecimalValue = objRev.NewValue
                    End If

                End If
            End If
        End If
    End Sub

    Private Sub MakeDatesBold(ByVal ObjFinAsset As FinancialBase)

    End Sub

    ''' <summary>
    ''' Puts the closing price for the date into the value box in the entity's base currency and
    ''' shows the exchange-currency price in the label. For example, a price of 10 on an exchange in
    ''' another currency, with a rate of 0.75 from GetRatesFromWebService, puts 7.5 in the box and
    ''' the exchange code plus 10 in the label. A price of 0 counts as missing, and any exception
    ''' shows "(not available)" with 0.
    ''' </summary>
    Private Sub ReadRevaulationPrice(ByVal ObjFinancial As FinancialBase, ByVal argSelectedDate As Date)

        Dim colSharePrices As New Hashtable
        Dim objSharePriceController As New SharePriceDataController
        Dim objExchange As Exchange

        Try

            'carefull values are required in base currency and therefore if the stock is ASX based (AUD)
            '  and your base currency is USD then the price obtained from the web service will be in AUD and
            ' you need to convert that to base currency USD before you display.
            objExchange = CType(GlobalValues.CurrentEntity.ExchangeCollection.GetObjectById(ObjFinancial.ExchangeID), Exchange)
            Dim decExchangeRate As Decimal
            Dim decSharePrice As Decimal = GetSharePriceData(ObjFinancial, objExchange, argSelectedDate)
            Dim strPrice As String
            If Not decSharePrice = 0 Then

                'check if were we in base currency and that the asset is not base currency then.
                strPrice = objExchange.CurrencyCode + " " + decSharePrice.ToString
                If Not objExchange.CurrencyCode.Equals(GlobalValues.CurrentEntity.BaseCurrencyCode) Then

                    decExchangeRate = GetRatesFromWebService(argSelectedDate, GlobalValues.CurrentEntity.BaseCurrencyCode, objExchange.CurrencyCode)

                    ' A missing rate (0) sets the value to 0, but the label still shows the
                    ' exchange-currency price.
                    If Not decExchangeRate = 0 Then

                        decSharePrice = decSharePrice * decExchangeRate

                    Else
                        decSharePrice = 0
                    End If

                Else
                    ' When the exchange already trades in the base currency, the price needs no
                    ' conversion and the label says so.
                    strPrice = "(not applicable)"
                End If

                Me.lblForeignValue.Text = strPrice
                Me.CtxValue.DecimalValue = decSharePrice
            Else
                Me.lblForeignValue.Text = "(not available)"
                Me.CtxValue.DecimalValue = 0

            End If

            ' Restores the cursor that the download methods set to WaitCursor, on both the normal
            ' and the failure path.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.lblForeignValue.Text = "(not available)"
            Me.CtxValue.DecimalValue = 0
            Me.Cursor = Cursors.Default
        End Try


    End Sub

    ''' <summary>
    ''' Returns the closing price for the code on the exchange and date, or 0 when none is known. A
    ''' date inside any range already fetched for the code is answered from hshSharePriceList
    ''' without a request. Otherwise it checks the connection, downloads prices from 99 days before
    ''' to 99 days after the date, caches each price not already cached and records the range. For
    ''' example, after a fetch for date D, any later date from D-99 to D+99 is answered from the
    ''' cache, and one without a price returns 0 without asking again.
    ''' </summary>
    Private Function GetSharePriceData(ByVal ObjFinancial As FinancialBase, _
        ByVal ObjExchange As Exchange, ByVal ArgSelectedDate As Date) As Decimal

        'possible scenarioes:
        'the user holds shares for 45 days
        'timeline:    1 ........|............15............|.........30.........|..........45
        '  (steps of 15 days)     startDate          selectedDate                endDate
        'in above case start and end would be encapsulated in a single call covering 
        ' selected date - 15 days and selected date + 15 days.

        'but say we get a call that the user now holds shares for 105 days choose selected date
        'the date on which user makes changes to rev price.
        'timeline   1 ........|............15............|.........30........|..........45........|..........60.....
        '                    startDate                                                        selectedDate     endDate
        'here we need two web service calls but we make a single call with interval of startDate ( selectedDate - 75 days)
        '    to selectedDate + 15 days.
        'Also we will not use any startDate and endDate for webservice call.
        'the startDate and endDate stored in webservicedate structure in hsWebServiceDate is for caching.
        ' we store the time quantum for which we have obtained the data.
        ' for ex hash key(TickerCode) and then the startdate and enddate in the structure for which we have
        ' the data, so when a call is made with same ticker code at a date which comes within startdate or enddate
        'we just get the object else we go to web service to get the data

        Dim objWebServiceDate As StartEndDates
        Dim arrDateStoreArray As ArrayList
        Dim blnDateChecker As Boolean

        ' Ranges are keyed by code alone while prices are keyed by code, exchange name and date,
        ' so a range hit with no matching price returns 0.
        If hshDownloadedSharePrice.ContainsKey(ObjFinancial.Code) Then
            'check if the combo date exists
            blnDateChecker = False
            arrDateStoreArray = CType(hshDownloadedSharePrice(ObjFinancial.Code), ArrayList)
            For Each Obj As Object In arrDateStoreArray
                objWebServiceDate = CType(Obj, StartEndDates)
                If ArgSelectedDate >= objWebServiceDate.StartDate AndAlso _
                    ArgSelectedDate <= objWebServiceDate.EndDate Then
                    blnDateChecker = True
                    Exit For
                End If
            Next
            If blnDateChecker Then

                ' Keys are built with ToShortDateString, so storing and reading must both use the
                ' current culture's short date format.
                If Me.hshSharePriceList.ContainsKey(ObjFinancial.Code + "-" + ObjExchange.Name + "-" + ArgSelectedDate.ToShortDateString) Then
                    Return CType(Me.hshSharePriceList(ObjFinancial.Code + "-" + ObjExchange.Name + "-" + ArgSelectedDate.ToShortDateString), Decimal)
                Else
                    Return Nothing
                End If

            End If
        End If
        ' The probe runs here on the calling UI thread, so a slow probe delays the lookup.
        Me.DisplayInfoLablel()
        If Me.InternetConnected Then
            Try
                Me.Cursor = Cursors.WaitCursor
                Dim hshTempDatePrice As New Hashtable
                Dim objWebServiceController As New SharePriceDataController


                Dim datPriceDate As Date
                ' Called on the class with the code, the exchange Suffix and a window of 99 days
                ' either side of the date, which is 199 days in all.
                hshTempDatePrice = SharePriceDataController.GetClosingPrices(ObjFinancial.Code, ObjExchange.Suffix, ArgSelectedDate.AddDays(-99), ArgSelectedDate.AddDays(99))

                If Not hshTempDatePrice Is Nothing Then
                    For Each datPriceDate In hshTempDatePrice.Keys
                        ' Existing keys are kept, so overlapping downloads never overwrite a
                        ' cached price and Add never meets a duplicate key.
                        If Not Me.hshSharePriceList.ContainsKey(ObjFinancial.Code + "-" + ObjExchange.Name + "-" + datPriceDate.ToShortDateString) Then
                            Me.hshSharePriceList.Add(ObjFinancial.Code + "-" + ObjExchange.Name + "-" + datPriceDate.ToShortDateString, _
                                CType(hshTempDatePrice(datPriceDate), Decimal))
                        End If

                    Next
                    ' Ranges are appended even when they overlap earlier ones; the lookup above
                    ' only needs one range that contains the date.
                    If hshDownloadedSharePrice.ContainsKey(ObjFinancial.Code) Then
                        CType(hshDownloadedSharePrice(ObjFinancial.Code), ArrayList).Add(New StartEndDates(ArgSelectedDate.AddDays(-99), ArgSelectedDate.AddDays(99)))
                    Else
                        Dim arrTemp As New ArrayList
                        arrTemp.Add(New StartEndDates(ArgSelectedDate.AddDays(-99), ArgSelectedDate.AddDays(99)))
                        hshDownloadedSharePrice.Add(ObjFinancial.Code, arrTemp)
                    End If
                    ' The result is read from the fresh download by its Date key, so a date
                    ' without a price returns 0 even though it lies inside the range.
                    If hshTempDatePrice.ContainsKey(ArgSelectedDate) Then
                        Return CType(hshTempDatePrice(ArgSelectedDate), Decimal)
                    Else
                        Return Nothing
                    End If

                Else
                    Return Nothing
                End If


            Catch ex As Exception

            End Try
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Returns the rate that ReadRevaulationPrice multiplies an exchange-currency price by, or 0
    ''' when none is found. The first request for a currency downloads its list of dated rates once
    ''' for this form. Later calls use the cache: an exact date match is returned directly, and
    ''' otherwise nearby dates are searched as below.
    ''' </summary>
    Private Function GetRatesFromWebService(ByVal argDate As Date _
                        , ByVal argBaseCurrency As String, ByVal argForeignCurrency As String) As Decimal

        ' A currency is marked as downloaded only after its list is parsed in full. A failed
        ' request is therefore retried on the next call, while a successful one is not refreshed
        ' while the form is open.
        If hshDownloadedRates.ContainsKey(argForeignCurrency) Then
            If hshExchangeRateList.ContainsKey(argForeignCurrency + "-" + argDate.ToShortDateString) Then
                Return CType(hshExchangeRateList(argForeignCurrency + "-" + argDate.ToShortDateString), Decimal)
            End If
        Else
            'Check for Internet connection.
            Me.DisplayInfoLablel()
            If Me.InternetConnected Then
                Me.Cursor = Cursors.WaitCursor
                Try

                    Dim objFinanceWebservice As New ForeignExchangeService.ForeignExchange
                    Dim objList As New List(Of Object)

                    objList.Add("YOUR_SERVICE_USER")
                    objList.Add("YOUR_SERVICE_PASSWORD")
                    objList.Add(argForeignCurrency)
                    objList.Add(argBaseCurrency)

                    ' The reply holds two parallel arrays. Element 0 contains dates as text and
                    ' element 1 the matching rates. Index 0 of each is a status value, and data
                    ' starts at index 1.
                    Dim myObjrray As Object() = objFinanceWebservice.GetForeignExchangeList(objList.ToArray)

                    Dim objAuthArray As Object() = CType(myObjrray(0), Object())
                    Dim objDateRate As Object() = CType(myObjrray(1), Object())

                    ' The request is treated as an error only when both status values are "False".
                    ' The function then returns 0 without marking the currency as downloaded.
                    If objAuthArray(0).ToString.Equals("False") AndAlso objDateRate(0).ToString.Equals("False") Then
                        System.Windows.Forms.MessageBox.Show("There was an error retrieving exchange rate data from the server." + vbCrLf + _
                        "If the problem persists, please contact ElsaRex support.", "Exchange Rates", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Function
                    End If

                    Dim hshDates As New Hashtable

                    Dim arrDateStoredArray As New ArrayList
                    Dim strDate As String
                    Dim datDate As Date

                    For i As Integer = 1 To objAuthArray.Length - 1
                        ' Empty entries and the ENDARRAY marker are skipped and add nothing to the
                        ' caches.
                        If Not objAuthArray(i).ToString = "" AndAlso Not objAuthArray(i).ToString = "ENDARRAY" Then
                            strDate = objAuthArray(i).ToString
                            ' The text is read as month at positions 0-1, day at 3-4 and year at
                            ' 6-9, i.e. the form MM/DD/YYYY; the separator characters are not
                            ' checked.
                            datDate = New Date(CInt(strDate.Substring(6, 4)), CInt(strDate.Substring(0, 2)), CInt(strDate.Substring(3, 2)))
                            hshDates.Add(datDate, CType(objDateRate(i), Decimal))
                            Me.hshExchangeRateList.Add(argForeignCurrency + "-" + datDate.ToShortDateString, CType(objDateRate(i), Decimal))
                            arrDateStoredArray.Add(datDate)
                        End If

                    Next

                    ' Stored only after the whole list has been parsed. An exception part way
                    ' through leaves the rates already added in hshExchangeRateList but the
                    ' currency unmarked.
                    hshDownloadedRates.Add(argForeignCurrency, arrDateStoredArray)

                Catch ex As Exception
                    MessageBox.Show("There was an error obtaining the exchange rates for the currencies you selected. This could be due to a communication error or data may not exist for converting the selected currency pair." + vbCrLf + vbCrLf + "If the problem persists, please contact ElsaRex support.", "Exchange Rates", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return Nothing
                End Try

            Else
                Return Nothing
            End If
        End If

        'if flow comes here then rates for the date of share maybe available in hshexchangeratelist
        Dim arrDateRangeArray As ArrayList
        ' Reached after a fresh download or when the exact date was missing from the cache; the
        ' list of downloaded dates drives the search below.
        arrDateRangeArray = CType(hshDownloadedRates(argForeignCurrency), ArrayList)
        Dim WorkingDate As Date = argDate
        Dim blnIsDataFound As Boolean = False
        Dim ValueString As String = String.Empty
        Dim NumericValue As Decimal
        ' The earliest downloaded date bounds the backward search, so it stops once it passes the
        ' data.
        Dim EarliestDate As Date = Date.MaxValue
        For Each ListDate As Date In arrDateRangeArray
            If ListDate < EarliestDate Then EarliestDate = ListDate
        Next

        ' Searches forward day by day from argDate until a rate is found or today is reached. It
        ' then restarts at argDate and walks back until a rate is found or the earliest date is
        ' passed, which leaves 0. For example, with today as day 17, rates up to day 12 and
        ' argDate day 15: days 15, 16 and 17 miss, the search restarts, checks 14 and 13, and
        ' finds 12.
        Do
            If blnIsDataFound AndAlso WorkingDate.Date < EarliestDate.Date Then Exit Do
            ' Contains compares whole Date values. Both sides are at midnight, because the list is
            ' built from date parts and callers pass a calendar date.
            If arrDateRangeArray.Contains(WorkingDate) Then
                ValueString = Me.hshExchangeRateList(argForeignCurrency + "-" + WorkingDate.ToShortDateString).ToString
                NumericValue = CType(ValueString, Decimal)
                Exit Do

            Else ' Assume No Value
                If WorkingDate.Date >= Today.Date Or blnIsDataFound Then
                    If Not blnIsDataFound Then
                        blnIsDataFound = True
                        'Set the loop to the end location from where to go back looking
                        WorkingDate = argDate
                    End If
                    WorkingDate = WorkingDate.Date.AddDays(-1)
                ElseIf WorkingDate.Date < Today.Date Then
                    WorkingDate = WorkingDate.Date.AddDays(1)
                End If
            End If
        Loop While ValueString.Equals(String.Empty)

        Return NumericValue

    End Function

    ''' <summary>
    ''' Pushes a typed date into the calendar. DateChanged is attached here, so this also looks up
    ''' the price for that date. Date.MinValue (no valid date) leaves the calendar unchanged.
    ''' </summary>
    Private Sub DcSelectedDate_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DcSelectedDate.Leave
        If Not Me.DcSelectedDate.DateValue = Date.MinValue Then

            Me.MctSelectedDates.SelectionStart = Me.DcSelectedDate.DateValue

        End If
    End Sub

    ''' <summary>
    ''' The tree is redrawn only when the dialog returns OK; any other result leaves it as it is.
    ''' </summary>
    Private Sub LnkRevalueAll_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkRevalueAll.LinkClicked

        'Call the frmfinancialassetrevaluation form
        Dim objRevaluationAll As New FrmFinancialAssetRevaluation

        If objRevaluationAll.ShowDialog = Windows.Forms.DialogResult.OK Then
            'redraw the tree.
            Me.DrawTree()

        End If
    End Sub

    Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter

    End Sub

#End Region

#Region "Delegate"

    ''' <summary>
    ''' Parameterless signature that DisplayMessageLabel uses to queue itself onto the UI thread
    ''' with BeginInvoke.
    ''' </summary>
    Public Delegate Sub DisplayLablel()
#End Region


End Class
