' Drives a transaction-report panel in which a cascade of combo boxes narrows the report by
' category, transaction type, filter and search item, and a Generate button checks those choices
' and builds a Crystal report. Each change in a higher combo rebuilds and resets the combos below
' it, filling their lists from the current entity's collections. GenerateReport copies the
' selections into ObjReportOptions and, for each included entity definition, runs
' ExecuteThreadedReport on a background thread while pumping UI messages until that thread ends.
' The worker builds the data set and header text, then hands the report to ReportDelegateComplete,
' which shows the viewer on the UI thread. A failure, or an abort from the progress form, sets
' ReportCrashed, and that stops the remaining iterations.
Imports System.Text

Partial Public Class TransactionPanel

#Region " Events "

    Private Event ReportShow(ByVal Sender As Object, ByVal e As ProcessReportEventArgs)

    ''' <summary>
    ''' Assigning this WithEvents field to a new progress form in GenerateReport is what connects
    ''' that form's Aborted event to ReportAborted.
    ''' </summary>
    Private WithEvents FrmPrg As FrmReportProgress
    ''' <summary>
    ''' Assigned in TransactionPanel_Load from the hosting form. Its Included list supplies the
    ''' entity definitions that GenerateReport loops over.
    ''' </summary>
    Private WithEvents FrmToolReport As FrmReportTool
    ''' <summary>
    ''' Shared between threads: the UI thread starts it, polls IsAlive and may call Abort on it,
    ''' while the thread itself runs ExecuteThreadedReport.
    ''' </summary>
    Private ObjReportTh As Threading.Thread
    ''' <summary>
    ''' Snapshot of the control values, written on the UI thread before each thread start so the
    ''' worker never reads controls directly. Indices 0–8 are read positionally by
    ''' ExecuteThreadedReport, so their order must match between the two methods.
    ''' </summary>
    Private ObjReportOptions() As Object
    Private ArrIncluded As ArrayList
    Private FrmViewer As FrmReportView
    ''' <summary>
    ''' Written by the worker's catch blocks and read by the UI-thread loop in GenerateReport to
    ''' skip the remaining entities.
    ''' </summary>
    Private BlnReportCrashed As Boolean
#End Region

#Region "Properties"

    Property ReportCrashed() As Boolean
        Get
            Return Me.BlnReportCrashed
        End Get
        Set(ByVal value As Boolean)
            Me.BlnReportCrashed = value
        End Set
    End Property

#End Region

    Private Delegate Sub ReportCompleteHandler(ByVal obj As Object())

    ''' <summary>
    ''' Receives the finished report as obj(0) and its parameter fields as obj(1).
    ''' </summary>
    Private Sub ReportDelegateComplete(ByVal obj As Object())
        If Me.InvokeRequired Then
            Dim D As New ReportCompleteHandler(AddressOf ReportDelegateComplete)
            ' The array is wrapped in a one-element Object() because Invoke takes a ParamArray.
            ' Passing obj directly would spread its two elements into two arguments for this
            ' one-parameter delegate.
            Dim Array As Object = obj
            ' Invoke blocks the worker until the viewer has been shown on the UI thread.
            Me.Invoke(D, New Object() {Array})
        Else
            FrmViewer = New FrmReportView
            ' Parameters are assigned before ReportSource so the Header and SubHeader values are
            ' already in place when the viewer binds the report.
            FrmViewer.crvViewer.ParameterFieldInfo = CType(obj(1), CrystalDecisions.Shared.ParameterFields)
            FrmViewer.crvViewer.ReportSource = CType(obj(0), CrystalDecisions.CrystalReports.Engine.ReportClass)
            FrmViewer.Show()
        End If
    End Sub

    Private Sub SetMultipleEntityEvent() Handles FrmToolReport.MultipleEntity
        Exit Sub

    End Sub

    Private Sub SetSingleEntityEvent() Handles FrmToolReport.SingleEntity
        Exit Sub

    End Sub

    Private Sub ReportComplete(ByVal RptReport As CrystalDecisions.CrystalReports.Engine.ReportClass, ByVal Fields As CrystalDecisions.Shared.ParameterFields)
        Dim e As New ProcessReportEventArgs(RptReport, Fields)
        RaiseEvent ReportShow(Me, e)
    End Sub

    ''' <summary>
    ''' Runs when the progress form raises Aborted. Aborting the worker raises ThreadAbortException
    ''' inside ExecuteThreadedReport, and that handler sets ReportCrashed.
    ''' </summary>
    Private Sub ReportAborted() Handles FrmPrg.Aborted
        Me.SetDefaultCursor()
        If Me.ObjReportTh IsNot Nothing AndAlso Me.ObjReportTh.IsAlive Then Me.ObjReportTh.Abort()
    End Sub

    Private Delegate Sub SetCursor()

    ''' <summary>
    ''' Can be called from either thread: from the worker it re-enters itself through Invoke so that
    ''' the Cursor property is only set on the UI thread.
    ''' </summary>
    Private Sub SetWaitCursor()
        If Me.InvokeRequired Then
            Dim D As New SetCursor(AddressOf Me.SetWaitCursor)
            Me.Invoke(D)
        Else
            Me.Cursor = Cursors.WaitCursor
        End If
    End Sub

    Private Sub SetDefaultCursor()
        If Me.InvokeRequired Then
            Dim D As New SetCursor(AddressOf Me.SetDefaultCursor)
            Me.Invoke(D)
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Resets every combo below the primary category whenever it changes. Setting
    ''' cbxSecondaryCategory.SelectedIndex here also fires the secondary handler, which rebuilds the
    ''' filter and search lists in turn.
    ''' </summary>
    Private Sub cbxPrimaryCategory_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxPrimaryCategory.SelectedIndexChanged
        ' The selected text is upper-cased, so the Case labels match regardless of how the items
        ' are capitalised.
        Select Case CStr(Me.cbxPrimaryCategory.SelectedItem).ToUpper()
            Case "ENTITY"
                ' An entity-level report has no per-item filter, so the filter and search combos
                ' are emptied and disabled.
                Me.cbxPrimaryCategoryFilter.Items.Clear()
                Me.cbxPrimaryCategoryFilter.Enabled = False
                Me.cbxSecondaryCategory.Enabled = True
                Me.cbxSecondaryCategory.SelectedIndex = 0
                Me.CbxSearchItems.Items.Clear()
                Me.CbxSearchItems.Enabled = False
            Case "ASSET"
                Dim ArrAsset As ArrayList
                Try
                    Me.cbxPrimaryCategoryFilter.Items.Clear()
                    Me.cbxPrimaryCategoryFilter.Enabled = True
                    Me.cbxPrimaryCategoryFilter.Items.Add("-- Select --")

                    ' The asset list is taken as of today's date, and it follows the placeholder
                    ' so that index 0 still means no selection.
                    ArrAsset = AssetHelper.GetAssetList(Today)
                    Me.cbxPrimaryCategoryFilter.Items.AddRange(ArrAsset.ToArray())

                    If Me.cbxPrimaryCategoryFilter.Items.Count > 0 Then Me.cbxPrimaryCategoryFilter.SelectedIndex = 0

                    Me.cbxSecondaryCategory.Enabled = True
                    If Me.cbxSecondaryCategory.Items.Count > 0 Then Me.cbxSecondaryCategory.SelectedIndex = 0

                    Me.CbxSearchItems.Items.Clear()
                    Me.CbxSearchItems.Items.Add("-- Select --")
                    Me.CbxSearchItems.SelectedIndex = 0
                    Me.CbxSearchItems.Enabled = False
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Case "INVESTOR"
                Me.cbxPrimaryCategoryFilter.Items.Clear()
                Me.cbxPrimaryCategoryFilter.Enabled = True
                Me.cbxPrimaryCategoryFilter.Items.Add("-- Select --")

                ' Only investor business cards of the current entity are offered. The BusinessCard
                ' objects themselves are stored as items, so the selected item later reaches the
                ' worker as an object rather than as text.
                For Each BC As BusinessCard In GlobalValues.CurrentEntity.BusinessCardCollection.InvestorsOnly
                    Me.cbxPrimaryCategoryFilter.Items.Add(BC)
                Next

                If Me.cbxPrimaryCategoryFilter.Items.Count > 0 Then Me.cbxPrimaryCategoryFilter.SelectedIndex = 0

                Me.cbxSecondaryCategory.Enabled = True
                If Me.cbxSecondaryCategory.Items.Count > 0 Then Me.cbxSecondaryCategory.SelectedIndex = 0

                Me.CbxSearchItems.Items.Clear()
                Me.CbxSearchItems.Items.Add("-- Select --")
                Me.CbxSearchItems.SelectedIndex = 0
                Me.CbxSearchItems.Enabled = False
            Case "-- SELECT --"
                Me.cbxPrimaryCategoryFilter.Items.Clear()
                Me.cbxPrimaryCategoryFilter.Enabled = False
                Me.cbxSecondaryCategory.Enabled = False
                Me.cbxSecondaryCategoryFilter.Items.Clear()
                Me.cbxSecondaryCategoryFilter.Enabled = False
                Me.CbxSearchItems.Items.Clear()
                Me.CbxSearchItems.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the filter list for the chosen transaction type. Every branch resets the search
    ''' combo to a disabled "-- Select --", because earlier search items belong to the old type.
    ''' </summary>
    Private Sub cbxSecondaryCategory_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxSecondaryCategory.SelectedIndexChanged
        Select Case CStr(Me.cbxSecondaryCategory.SelectedItem).ToUpper.Trim
            Case "-- SELECT --"
                Me.cbxSecondaryCategoryFilter.Items.Clear()
                Me.cbxSecondaryCategoryFilter.Items.Add("-- Select --")
                ' Selecting index 0 before adding the other items fires the filter handler with
                ' the placeholder, which leaves the search combo disabled.
                Me.cbxSecondaryCategoryFilter.SelectedIndex = 0
                Me.cbxSecondaryCategoryFilter.Enabled = False
                Me.CbxSearchItems.Items.Clear()
                Me.CbxSearchItems.Items.Add("-- Select --")
                Me.CbxSearchItems.SelectedIndex = 0
                Me.CbxSearchItems.Enabled = False

            ' The label is upper-cased at run time so it matches the upper-cased, trimmed
            ' selection.
            Case "Cash Payment".ToUpper         'All Bank account Business card Payment type
                Me.cbxSecondaryCategoryFilter.Items.Clear()
                Me.cbxSecondaryCategoryFilter.Items.Add("-- Select --")
                Me.cbxSecondaryCategoryFilter.SelectedIndex = 0
                Me.cbxSecondaryCategoryFilter.Items.Add("All")
                Me.cbxSecondaryCategoryFilter.Items.Add("Bank account")
                Me.cbxSecondaryCategoryFilter.Items.Add("Business card")
                Me.cbxSecondaryCategoryFilter.Items.Add("Payment type")
                Me.cbxSecondaryCategoryFilter.Enabled = True
                Me.CbxSearchItems.Items.Clear()
                Me.CbxSearchItems.Items.Add("-- Select --")
                Me.CbxSearchItems.SelectedIndex = 0
                Me.CbxSearchItems.Enabled = False
            Case "Cash Receipt".ToUpper         'All Bank account Business card Reciept type Reference Number
                Me.cbxSecondaryCategoryFilter.Items.Clear()
                Me.cbxSecondaryCategoryFilter.Items.Add("-- Select --")
                Me.cbxSecondaryCategoryFilter.SelectedIndex = 0
                Me.cbxSecondaryCategoryFilter.Items.Add("All")
                Me.cbxSecondaryCategoryFilter.Items.Add("Bank account")
                Me.cbxSecondaryCategoryFilter.Items.Add("Business card")
                Me.cbxSecondaryCategoryFilter.Items.Add("Receipt type")
                Me.cbxSecondaryCategoryFilter.Items.Add("Reference number")
                Me.cbxSecondaryCategoryFilter.Enabled = True
                Me.CbxSearchItems.Items.Clear()
                Me.CbxSearchItems.Items.Add("-- Select --")
                Me.CbxSearchItems.SelectedIndex = 0
                Me.CbxSearchItems.Enabled = False

            Case "General Journal".ToUpper
                Me.cbxSecondaryCategoryFilter.Items.Clear()
                Me.cbxSecondaryCategoryFilter.Items.Add("-- Select --")
                Me.cbxSecondaryCategoryFilter.Items.Add("All")
                Me.cbxSecondaryCategoryFilter.Items.Add("Transaction type")
                Me.cbxSecondaryCategoryFilter.SelectedIndex = 0
                Me.cbxSecondaryCategoryFilter.Enabled = True
                Me.CbxSearchItems.Items.Clear()
                Me.CbxSearchItems.Items.Add("-- Select --")
                Me.CbxSearchItems.SelectedIndex = 0
                Me.CbxSearchItems.Enabled = False

            Case "Opening Balance".ToUpper
                Me.cbxSecondaryCategoryFilter.Items.Clear()
                Me.cbxSecondaryCategoryFilter.Items.Add("-- Select --")
                Me.cbxSecondaryCategoryFilter.Items.Add("All")
                Me.cbxSecondaryCategoryFilter.SelectedIndex = 0
                Me.cbxSecondaryCategoryFilter.Enabled = True
                Me.CbxSearchItems.Items.Clear()
                Me.CbxSearchItems.Items.Add("-- Select --")
                Me.CbxSearchItems.SelectedIndex = 0
                Me.CbxSearchItems.Enabled = False

            ' For "All" the filter is fixed on its "All" entry at index 1 and disabled.
            ' GenerateReport's filter check tests Enabled and requires an index above 1, so it
            ' lets this case through.
            Case "All".ToUpper
                Me.cbxSecondaryCategoryFilter.Items.Clear()
                Me.cbxSecondaryCategoryFilter.Items.Add("-- Select --")
                Me.cbxSecondaryCategoryFilter.Items.Add("All")
                Me.cbxSecondaryCategoryFilter.SelectedIndex = 1
                Me.cbxSecondaryCategoryFilter.Enabled = False
                Me.CbxSearchItems.Items.Clear()
                Me.CbxSearchItems.Items.Add("-- Select --")
                Me.CbxSearchItems.SelectedIndex = 0
                Me.CbxSearchItems.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Date Nothing is Date.MinValue. Passing Nothing for either bound leaves that end of the range
    ''' unchanged, so a caller can change just one end.
    ''' </summary>
    Public Sub ChangeDefaultOptions(ByVal ArgDateFrom As Date, ByVal ArgDateTo As Date)
        If Not ArgDateFrom = Nothing Then dtxFrom.DateValue = ArgDateFrom
        If Not ArgDateTo = Nothing Then dtxTo.DateValue = ArgDateTo
    End Sub

    ''' <summary>
    ''' Builds the search-item list from the transaction type and filter, using prefix matching on
    ''' upper-cased text. Any combination not matched below leaves the search combo disabled with
    ''' only the placeholder.
    ''' </summary>
    Private Sub CmbTransSearch_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxSecondaryCategoryFilter.SelectedIndexChanged
        Me.CbxSearchItems.Items.Clear()
        Me.CbxSearchItems.Items.Add("-- Select --")
        Me.CbxSearchItems.SelectedIndex = 0
        Me.CbxSearchItems.Enabled = False

        If cbxSecondaryCategory.SelectedItem.ToString.ToUpper.StartsWith("CASH PAY") Then
            If Me.cbxSecondaryCategoryFilter.SelectedItem.ToString.ToUpper.StartsWith("BANK") Then
                Me.CbxSearchItems.Enabled = True
                Me.CbxSearchItems.Items.Clear()
                Me.CbxSearchItems.Items.Add("-- Select --")

                Dim ArrBank As New ArrayList()
                ' Bank accounts are copied into an ArrayList so they can be added with one
                ' AddRange after the placeholder.
                For Each BankAcc As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
                    ArrBank.Add(BankAcc)
                Next

                Me.CbxSearchItems.Items.AddRange(ArrBank.ToArray)
                Me.CbxSearchItems.SelectedIndex = 0
            ElseIf Me.cbxSecondaryCategoryFilter.SelectedItem.ToString.ToUpper.StartsWith("BUSI") Then
                Me.CbxSearchItems.Enabled = True
                Me.CbxSearchItems.Items.Clear()
                Me.CbxSearchItems.Items.Add("-- Select --")

                Me.CbxSearchItems.Items.AddRange(GlobalValues.CurrentEntity.BusinessCardCollection.Items.ToArray)
                Me.CbxSearchItems.SelectedIndex = 0
            ElseIf Me.cbxSecondaryCategoryFilter.SelectedItem.ToString.ToUpper.StartsWith("PAYME") Then
                Me.CbxSearchItems.Enabled = True
                Me.CbxSearchItems.Items.Clear()
                Me.CbxSearchItems.Items.Add("-- Select --")

                ' Payment types are plain strings, unlike the bank-account and business-card
                ' branches, which add objects.
                For Each PmtType As String In GlobalValues.CurrentEntity.PaymentTypes
                    Me.CbxSearchItems.Items.Add(PmtType)
                Next

                Me.CbxSearchItems.SelectedIndex = 0
            End If

        ElseIf Me.cbxSecondaryCategory.SelectedItem.ToString.ToUpper.StartsWith("CASH REC") Then
            If cbxSecondaryCategoryFilter.SelectedItem.ToString.ToUpper.StartsWith("BANK") Then
                Me.CbxSearchItems.Enabled = True
                Me.CbxSearchItems.Items.Clear()
                Me.CbxSearchItems.Items.Add("-- Select --")

                Dim ArrBank As New ArrayList()
                For Each BankAcc As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
                    ArrBank.Add(BankAcc)
                Next

                Me.CbxSearchItems.Items.AddRange(ArrBank.ToArray)
                Me.CbxSearchItems.SelectedIndex = 0

            ElseIf cbxSecondaryCategoryFilter.SelectedItem.ToString.ToUpper.StartsWith("BUSI") Then
                Me.CbxSearchItems.Enabled = True
                Me.CbxSearchItems.Items.Clear()
                Me.CbxSearchItems.Items.Add("-- Select --")

                Me.CbxSearchItems.Items.AddRange(GlobalValues.CurrentEntity.BusinessCardCollection.Items.ToArray)
                Me.CbxSearchItems.SelectedIndex = 0
            ElseIf cbxSecondaryCategoryFilter.SelectedItem.ToString.ToUpper.StartsWith("RECE") Then
                Me.CbxSearchItems.Enabled = True
                Me.CbxSearchItems.Items.Clear()
                Me.CbxSearchItems.Items.Add("-- Select --")

                For Each ReceiptType As String In GlobalValues.CurrentEntity.ReceiptTypes
                    Me.CbxSearchItems.Items.Add(ReceiptType)
                Next

                Me.CbxSearchItems.SelectedIndex = 0
            ElseIf cbxSecondaryCategoryFilter.SelectedItem.ToString.ToUpper.StartsWith("REF") Then
                Me.CbxSearchItems.Enabled = True
                Me.CbxSearchItems.Items.Clear()
                Me.CbxSearchItems.Items.Add("-- Select --")

                Dim ArrRefNo As New ArrayList()
                ' Only non-empty reference numbers are collected. Duplicates are kept, so two
                ' transactions sharing a reference show that value twice.
                For Each Trans As Transaction In GlobalValues.CurrentEntity.TransactionCollection.Items
                    If Not Trans.ReferenceNumber Is Nothing AndAlso Trans.ReferenceNumber.Length <> 0 Then ArrRefNo.Add(Trans.ReferenceNumber)
                Next
                ' Sorted with the default comparer so the list is in ascending text order rather
                ' than collection order.
                ArrRefNo.Sort()

                Me.CbxSearchItems.Items.AddRange(ArrRefNo.ToArray)
                Me.CbxSearchItems.SelectedIndex = 0
            End If

        ElseIf Me.cbxSecondaryCategory.SelectedItem.ToString.ToUpper.StartsWith("GEN") Then
            ' General Journal transactions are matched against three fixed type names instead of
            ' entity data.
            If cbxSecondaryCategoryFilter.SelectedItem.ToString.ToUpper.StartsWith("TRANS") Then
                Me.CbxSearchItems.Enabled = True
                Me.CbxSearchItems.Items.Clear()
                Me.CbxSearchItems.Items.Add("-- Select --")
                Me.CbxSearchItems.Items.Add("Sale")
                Me.CbxSearchItems.Items.Add("Purchase")
                Me.CbxSearchItems.Items.Add("Neither")
                Me.CbxSearchItems.SelectedIndex = 0
            End If
        End If
        ' Sorting becomes available once any filter choice has been made, even the placeholder.
        Me.cbxSortBy.Enabled = True
    End Sub

    ''' <summary>
    ''' Sets the range to the current entity's period start and end.
    ''' </summary>
    Private Sub DefaultDates()
        dtxFrom.DateValue = GlobalValues.CurrentEntity.StartOfPeriod
        dtxTo.DateValue = GlobalValues.CurrentEntity.EndOfPeriod
    End Sub

    Private Sub BtnGenerate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnGenerate.Click
        ' GenerateReport pumps messages while the worker runs, so this button can be clicked
        ' again. Such clicks are ignored until the thread has ended.
        If Me.ObjReportTh IsNot Nothing AndAlso Me.ObjReportTh.IsAlive Then Exit Sub
        ArrIncluded = FrmToolReport.Included
        GenerateReport()
    End Sub

    ''' <summary>
    ''' Setting SelectedIndex fires cbxPrimaryCategory_SelectedIndexChanged, which puts the
    ''' dependent combos into their first state. Assigning FrmToolReport hooks its events.
    ''' </summary>
    Private Sub TransactionPanel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "TransactionReports.htm")
        FrmToolReport = CType(Me.FindForm(), FrmReportTool)
        cbxPrimaryCategory.SelectedIndex = 0
        cbxSortBy.SelectedIndex = 0
    End Sub

    Private Sub GenerateReport()
        ' The From date must be strictly before the To date. For example, From = To on the same
        ' day fails Not From < To and is rejected.
        If dtxFrom.DateValue = Nothing OrElse dtxTo.DateValue = Nothing OrElse Not dtxFrom.DateValue < dtxTo.DateValue Then
            MessageBox.Show("Please enter a valid daterange.", "Invalid Daterange.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Index 0 of the primary category is treated as no selection. Index 1 is exempt from the
        ' filter check below, while every higher index needs a filter item other than index 0.
        If Me.cbxPrimaryCategory.SelectedIndex = 0 Then
            MessageBox.Show("Please select a Category to report on.", "No Category Selected.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        ElseIf Me.cbxPrimaryCategory.SelectedIndex > 1 AndAlso Me.cbxPrimaryCategoryFilter.SelectedIndex = 0 Then
            MessageBox.Show("Please select one of the " & Me.cbxPrimaryCategory.SelectedItem.ToString & " to report on.", "No Selection Made.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        ElseIf Me.cbxSecondaryCategory.SelectedIndex = 0 Then
            MessageBox.Show("Please select a Transaction Type to report on.", "No Transaction Category Selected.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        ElseIf Me.cbxSecondaryCategoryFilter.Enabled AndAlso Me.cbxSecondaryCategoryFilter.SelectedIndex > 1 AndAlso Me.CbxSearchItems.SelectedIndex = 0 Then
            MessageBox.Show("Please select an Item to match with " & cbxSecondaryCategoryFilter.SelectedItem.ToString & ".", "No Item Selected.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ReportCrashed = False

        ' Set directly because this runs on the UI thread. The worker resets the cursor through
        ' SetDefaultCursor.
        Me.Cursor = Cursors.WaitCursor

        If ArrIncluded.Count >= 1 Then
            ' The current entity is captured here and put back after the loop, so it is the same
            ' before and after the report run.
            Dim CurrentEntity As Entity = GlobalValues.CurrentEntity
            FrmPrg = New FrmReportProgress("Generating Transaction Report.")
            FrmPrg.HideCancel()
            FrmPrg.Show()
            FrmPrg.UpdateSetMaxValue(11)
            FrmPrg.UpdateSetProgress("Starting...")

            For Each EntityDef As EntityDefinition In ArrIncluded
                If Not ReportCrashed Then
                    ' Cancel stays hidden until the thread has started, so an abort from the
                    ' progress form only ever targets a running thread.
                    FrmPrg.HideCancel()
                    Dim TmpEntity As Entity = DataController.LoadEntity(EntityDef, False)
                    ObjReportTh = New Threading.Thread(New Threading.ThreadStart(AddressOf Me.ExecuteThreadedReport))
                    ' For the Entity category the filter list is empty, so element 3 is Nothing.
                    ' The worker only calls ToString on it when the category does not start with
                    ' "ENTITY".
                    ObjReportOptions = New Object() {dtxFrom.DateValue, dtxTo.DateValue, cbxPrimaryCategory.SelectedItem.ToString, cbxPrimaryCategoryFilter.SelectedItem, cbxSecondaryCategory.SelectedItem.ToString, cbxSecondaryCategoryFilter.SelectedItem.ToString, CbxSearchItems.SelectedItem, cbxSortBy.SelectedItem.ToString, chkShowReversed.Checked, FrmPrg}
                    ObjReportTh.IsBackground = True
                    ObjReportTh.Start()
                    FrmPrg.ShowCancel()

                    ' Busy-waits while pumping messages, so the progress form and the cancel
                    ' button stay responsive. It also makes each entity's report finish before the
                    ' next one starts.
                    While ObjReportTh.IsAlive
                        Application.DoEvents()
                    End While
                End If
            Next

            Me.SetDefaultCursor()
            FrmPrg.UpdateSetComplete()
            ' Reinstates the entity captured before the loop as the current one.
            GlobalValues.CurrentEntity = CurrentEntity
        Else
            Me.SetDefaultCursor()
            MessageBox.Show("No entity has been selected to report on." & ControlChars.NewLine & "Please select an entity and try again.", "Entity Not Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread started by GenerateReport. Its inputs come only from the ObjReportOptions
    ''' snapshot, and cursor changes go through the Invoke-aware helpers.
    ''' </summary>
    Private Sub ExecuteThreadedReport()
        Try
            Dim blnReversed As Boolean
            Dim DatFrom As Date
            Dim DatTo As Date
            Dim StrMainCharType As String
            Dim ObjMainChar As Object
            Dim StrMinorCharType As String
            Dim StrMinorChar As String
            Dim ObjMinorMainChar As Object
            Dim StrSort As String

            ' Unpacks the snapshot by position. Element 9 is not read here; the worker uses the
            ' FrmPrg field instead.
            DatFrom = CDate(ObjReportOptions(0))
            DatTo = CDate(ObjReportOptions(1))
            StrMainCharType = ObjReportOptions(2).ToString
            ObjMainChar = ObjReportOptions(3)
            StrMinorCharType = ObjReportOptions(4).ToString
            StrMinorChar = ObjReportOptions(5).ToString
            ObjMinorMainChar = ObjReportOptions(6)
            StrSort = ObjReportOptions(7).ToString
            blnReversed = CBool(ObjReportOptions(8))

            Dim TransSet As TransactionSet = TransactionInfo.CreateDataSet(DatFrom, DatTo, StrMainCharType, ObjMainChar, StrMinorCharType, StrMinorChar, ObjMinorMainChar, StrSort, blnReversed, FrmPrg)

            ' A missing data set and an empty Transaction table are both reported to the user as
            ' no matching transactions, and both end the progress form without a report.
            If TransSet Is Nothing Then
                SetDefaultCursor()
                FrmPrg.UpdateSetComplete()
                MessageBox.Show("Your search criteria did not match any Transactions.", "No Results", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If TransSet.Tables("Transaction").Rows.Count = 0 Then
                SetDefaultCursor()
                FrmPrg.UpdateSetComplete()
                MessageBox.Show("Your search criteria did not match any Transactions.", "No Results", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Builds the SubHeader text. For example, an Investor with card X, Cash Receipt
            ' filtered by Bank account B, reversed shown and no sort gives "Reporting on: Investor
            ' (X) ", then "This Report includes Cash Receipt only, where Bank account is B, with
            ' reversed Transactions.", then the default-order text and the row count.
            FrmPrg.UpdateSetProgress("Preparing Headers...")
            Dim Sb As New StringBuilder
            ' Nothing here means Date.MinValue, which is treated as an open range.
            If DatFrom = Nothing OrElse DatTo = Nothing Then
                Sb.Append("Date Range: N/A, ")
            Else
                Sb.Append("Date Range: " & Utilities.FormatDateAsString(DatFrom) & " to " & Utilities.FormatDateAsString(DatTo) & ", ")

            End If

            Sb.Append("Reporting on: " & StrMainCharType & " ")
            If Not StrMainCharType.ToUpper.StartsWith("ENTITY") Then
                ' A value starting with "--" is the placeholder, so no specific item is named.
                If Not ObjMainChar.ToString.StartsWith("--") Then
                    Sb.Append(" (" & ObjMainChar.ToString & ") ")
                Else
                    'DO NOTHING
                End If
            End If
            Sb.Append(ControlChars.NewLine)

            ' The "only" wording is used for any transaction type except "All".
            If Not StrMinorCharType.ToUpper.StartsWith("ALL") Then
                Sb.Append("This Report includes " & StrMinorCharType & " only")
            Else
                Sb.Append("This Report includes " & StrMinorCharType & "")
            End If

            ' The "where" clause appears only when a specific filter was chosen; "All" and the
            ' placeholder just add a separator.
            If Not StrMinorChar.ToUpper.StartsWith("ALL") AndAlso Not StrMinorChar.ToUpper.StartsWith("--") Then
                Sb.Append(", where " & StrMinorChar & " is " & ObjMinorMainChar.ToString & ", ")
            Else
                Sb.Append(", ")
            End If

            If blnReversed Then
                Sb.Append("with reversed Transactions")
            Else
                Sb.Append("without reversed Transactions")
            End If

            Sb.Append("." & ControlChars.NewLine)

            ' A sort entry starting with "--" means no sort field was chosen.
            If Not StrSort.StartsWith("--") Then
                Sb.Append("Results are sorted by: " & StrSort & ".  ")
            Else
                Sb.Append("Results are in default order.")
            End If

            Sb.Append(" There are " & TransSet.Tables("Transaction").Rows.Count & " Transactions listed.")

            Dim RptReport As New TransactionReport
            RptReport.SetDataSource(TransSet)

            Dim Fields As New CrystalDecisions.Shared.ParameterFields
            Dim Field As CrystalDecisions.Shared.ParameterField
            Dim Value As CrystalDecisions.Shared.ParameterDiscreteValue

            ' The names "Header" and "SubHeader" must match the parameter names defined in
            ' TransactionReport.
            Field = New CrystalDecisions.Shared.ParameterField
            Field.ParameterFieldName = "Header"
            Value = New CrystalDecisions.Shared.ParameterDiscreteValue
            Value.Value = GlobalValues.CurrentEntity.Name
            Field.CurrentValues.Add(Value)
            Fields.Add(Field)

            Field = New CrystalDecisions.Shared.ParameterField
            Field.ParameterFieldName = "SubHeader"
            Value = New CrystalDecisions.Shared.ParameterDiscreteValue
            Value.Value = Sb.ToString
            Field.CurrentValues.Add(Value)
            Fields.Add(Field)

            FrmPrg.UpdateSetProgress("Report Preparation Complete...")
            ' Hands the report to the UI thread, and that call returns only after the viewer is
            ' shown, so "Done..." follows the display.
            ReportDelegateComplete(New Object() {RptReport, Fields})
            FrmPrg.UpdateSetProgress("Done...")
        Catch ex As Threading.ThreadAbortException
            ReportCrashed = True
            FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
        Catch ex As InvalidOperationException
            ' Each failure path sets ReportCrashed so the loop in GenerateReport skips the
            ' remaining entities, and it closes out the progress form and resets the cursor before
            ' showing the error.
            ReportCrashed = True
            FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
            My.MyApplication.DisplayError(ex.ToString & Environment.NewLine & ex.StackTrace)
        Catch ex As Exception
            ReportCrashed = True
            FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
            Global.My.MyApplication.DisplayError(ex.ToString & Environment.NewLine & ex.StackTrace)
        End Try
    End Sub

End Class
