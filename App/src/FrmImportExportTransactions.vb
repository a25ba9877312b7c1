' Imports a CSV or text file of share transactions into the current entity as asset lots, sale
' records, dividends and journals, then shows a report and exports it as a PDF. Browse loads the
' rows into ImportedTrans and the grid. Import resets the per-run state, reads the form's choices,
' groups purchases and sales and copies income rows into a sorted GroupedList. The entity is saved
' first and can be zipped to a backup on a worker thread; StartImport then runs on a second worker
' thread while the UI thread pumps messages until it ends. CancelThread is shared by the threads
' and the progress form, and a cancelled run reloads the entity saved before the import.
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Windows.Forms
Imports System.Threading
Imports System.Web.Services


''' <summary>
''' Holds the run's settings as fields behind public properties. Each Import click resets them in
''' SetNullSelectedSettings and fills them in ValidateSettings before any worker thread starts, so
''' the worker threads read selections that are already complete.
''' </summary>
Public Class FrmImportExportTransactions

    ''' <summary>
    ''' Number of the asset class chosen in ValidateSettings. Every duplicate check, new asset lot,
    ''' sub-account and sale record in the run uses it.
    ''' </summary>
    Private StrAssetClassNumber As String
    ''' <summary>
    ''' Three-letter code taken from the front of the chosen currency item. When it differs from the
    ''' entity's base currency and the user agrees to convert, each row's amounts are multiplied by
    ''' a fetched rate before the row is processed.
    ''' </summary>
    Private StrSelectedCurrency As String
    ''' <summary>
    ''' Written by the progress form's Aborted handler and by the exchange-rate lookup when it
    ''' fails. The import loop, the backup and the zip loop read it between units of work. When it
    ''' is set at the end of a run, ImportAllTransactions reloads the entity from disk.
    ''' </summary>
    Private BlnCancelThread As Boolean
    ''' <summary>
    ''' Rows loaded from the chosen file, keyed by EnuTransType with an ArrayList of rows for each
    ''' type. The import works on grouped or copied objects, so these rows stay unchanged and each
    ''' Import click regroups from the same data.
    ''' </summary>
    Private HshImportedTrans As Hashtable

    ''' <summary>
    ''' Size of the entity source folder, measured before each import and used as the maximum of the
    ''' backup progress bar.
    ''' </summary>
    Private IntBackupSize As Integer = 0
    Private ObjExchange As Exchange
    Private ObjBank As BankAccount
    ''' <summary>
    ''' Cache of rates keyed by Date for the current run. GetRatesFromWebService fills it on its
    ''' first call.
    ''' </summary>
    Private hshExchangeData As Hashtable
    ''' <summary>
    ''' Optional rule that Calculate uses to split a sale's profit into taxable and non-taxable
    ''' parts. When it is Nothing, the whole profit counts as taxable.
    ''' </summary>
    Private ObjCapGainRule As CapitalGainRule
    Private ObjDividAccount As Account
    Private ObjDistributionAccount As Account
    Private ObjDividReinvestAccount As Account
    Private ObjDistReinvestAccount As Account

    ''' <summary>
    ''' Set when a purchase or sale falls outside the current period. StartImport checks it once
    ''' after the loop and tells the user that opening balances are needed.
    ''' </summary>
    Private BlnPreviousTransaction As Boolean
    ''' <summary>
    ''' Allocation units read from the percentage panel in ValidateSettings. CreateItem copies them
    ''' into each new asset lot.
    ''' </summary>
    Private ArrAssetAllocationList As ArrayList
    ''' <summary>
    ''' Merged and sorted list that StartImport walks. Its entries are new objects, so the memos and
    ''' the currency conversion written to them never reach the rows held in HshImportedTrans.
    ''' </summary>
    Private ArrGroupedArrayList As ArrayList
    ''' <summary>
    ''' Each report opens a new viewer stored here. A viewer from an earlier run is not closed by
    ''' this form.
    ''' </summary>
    Private FrmViewer As FrmReportView
    ''' <summary>
    ''' Starts True for each run and is set False only by a failed zip in StartBackUp.
    ''' </summary>
    Private BlnBackupSuccessfull As Boolean
    Private BlnAddBusinessCard As Boolean
    ''' <summary>
    ''' Set True only after the user confirms the conversion in BtnImport_Click.
    ''' </summary>
    Private BlnConvertCurrency As Boolean
    ''' <summary>
    ''' Set by ExportFiles on the UI thread and read by StartImport on the worker thread. Invoke
    ''' makes the worker wait until the export has finished, so the value it reads belongs to this
    ''' run.
    ''' </summary>
    Private BlnReportExported As Boolean


    Public Property ConvertCurrency() As Boolean
        Get
            Return Me.BlnConvertCurrency
        End Get
        Set(ByVal value As Boolean)
            BlnConvertCurrency = value
        End Set
    End Property


    Public Property SelectedCurrency() As String
        Get
            Return Me.StrSelectedCurrency
        End Get
        Set(ByVal value As String)
            StrSelectedCurrency = value
        End Set
    End Property

    Public Property AddBusinessCard() As Boolean
        Get
            Return Me.BlnAddBusinessCard
        End Get
        Set(ByVal value As Boolean)
            BlnAddBusinessCard = value
        End Set
    End Property

    Public Property SelectedDividendReinvestAccount() As Account
        Get
            Return Me.ObjDividReinvestAccount
        End Get
        Set(ByVal value As Account)
            ObjDividReinvestAccount = value
        End Set
    End Property
    Public Property SelectedDistributionAccount() As Account
        Get
            Return Me.ObjDistributionAccount
        End Get
        Set(ByVal value As Account)
            ObjDistributionAccount = value
        End Set
    End Property
    Public Property SelectedDistributionReinvestAccount() As Account
        Get
            Return Me.ObjDistReinvestAccount
        End Get
        Set(ByVal value As Account)
            ObjDistReinvestAccount = value
        End Set
    End Property

    Public Property BackupSuccessFull() As Boolean
        Get
            Return Me.BlnBackupSuccessfull
        End Get
        Set(ByVal value As Boolean)
            BlnBackupSuccessfull = value
        End Set
    End Property
    Public Property GroupedList() As ArrayList
        Get
            Return Me.ArrGroupedArrayList
        End Get
        Set(ByVal value As ArrayList)
            ArrGroupedArrayList = value
        End Set
    End Property


    Public Property CancelThread() As Boolean
        Get
            Return Me.BlnCancelThread
        End Get
        Set(ByVal value As Boolean)
            BlnCancelThread = value
        End Set
    End Property
    Public Property AssetAllocationList() As ArrayList
        Get
            Return ArrAssetAllocationList
        End Get
        Set(ByVal value As ArrayList)
            ArrAssetAllocationList = value
        End Set
    End Property
    Public Property PreviousTransaction() As Boolean
        Get
            Return BlnPreviousTransaction
        End Get
        Set(ByVal value As Boolean)
            BlnPreviousTransaction = value
        End Set
    End Property
    Public Property SelectedDividendAccount() As Account
        Get
            Return ObjDividAccount
        End Get
        Set(ByVal value As Account)
            ObjDividAccount = value
        End Set
    End Property
    Public Property SelectedExchange() As Exchange
        Get
            Return ObjExchange
        End Get
        Set(ByVal value As Exchange)
            ObjExchange = value
        End Set
    End Property
    Public Property SelectedBank() As BankAccount
        Get
            Return ObjBank
        End Get
        Set(ByVal value As BankAccount)
            ObjBank = value
        End Set
    End Property

    Public Property SelectedCapGainRule() As CapitalGainRule
        Get
            Return ObjCapGainRule
        End Get
        Set(ByVal value As CapitalGainRule)
            ObjCapGainRule = value
        End Set
    End Property
    Public Property ImportedTrans() As Hashtable
        Get
            Return HshImportedTrans
        End Get
        Set(ByVal value As Hashtable)
            HshImportedTrans = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the selected Asset Class Number.
    ''' </summary>
    Public Property AssetClassNumber() As String
        Get
            Return StrAssetClassNumber
        End Get
        Set(ByVal value As String)
            StrAssetClassNumber = value
        End Set
    End Property

#Region "Multi threading code"


    ''' <summary>
    ''' Progress window used by both the backup thread and the import thread. WithEvents lets
    ''' ReportAborted handle its Aborted event. Each run that shows progress creates a new window.
    ''' </summary>
    Private WithEvents FrmPrg As FrmReportProgress

    ''' <summary>
    ''' Handles a cancel request from the report progress form.
    ''' </summary>
    Private Sub ReportAborted() Handles FrmPrg.Aborted
        Try
            ' Only raises the flag. Running loops stop at their next check, and
            ' ImportAllTransactions reloads the saved entity in its Finally block.
            Me.CancelThread = True
        Catch ex As Exception
        End Try
    End Sub

#End Region


#Region "Report Generation Code"

    ''' <summary>
    ''' Signature used to call ReportDelegateComplete again on the form's own thread through
    ''' Control.Invoke.
    ''' </summary>
    Private Delegate Sub ReportCompleteHandler(ByVal obj As ReportClass)

    ''' <summary>
    ''' Shows and exports the completed report on the main UI thread.
    ''' </summary>
    ''' <param name="obj">The report to show and export.</param>
    Private Sub ReportDelegateComplete(ByVal obj As ReportClass)
        ' StartImport calls this from a worker thread. Invoke is synchronous, so the worker waits
        ' while the viewer is shown and the PDF is written. The call can finish only because the
        ' UI thread keeps calling Application.DoEvents while it waits for the worker.
        If Me.InvokeRequired Then
            Dim handler As New ReportCompleteHandler(AddressOf ReportDelegateComplete)
            Me.Invoke(handler, New Object() {obj})
        Else
            FrmViewer = New FrmReportView
            ' The viewer and the export use the same report object, so the PDF matches what is on
            ' screen.
            FrmViewer.crvViewer.ReportSource = obj
            ExportFiles(obj)
            FrmViewer.Show()
        End If
    End Sub

    ''' <summary>
    ''' Writes the report as a PDF into the entity data folder, named with the entity name and
    ''' today's long date. StartImport's message builds the same path separately, so change both
    ''' together. Errors are caught and shown here, and that message is shown only after a successful export.
    ''' </summary>
    Private Sub ExportFiles(ByVal ArgObjReport As ReportClass)
        ' Cleared first so that a failed export cannot leave a True value from an earlier run.
        Me.BlnReportExported = False
        Try
            Dim section As New CrystalDecisions.Shared.ExportOptions
            Dim dfdo As New DiskFileDestinationOptions
            Dim pdrfwo As New PdfRtfWordFormatOptions
            ' The long date string follows the current culture, so the file name changes with
            ' regional settings. Exporting twice on the same day writes to the same path.
            dfdo.DiskFileName = GlobalValues.CurrentEntity.DataFolder & "\" & "Import History Report - " & GlobalValues.CurrentEntity.Name & "-" & Today.ToLongDateString & ".pdf"
            ' The report's own ExportOptions object replaces the new one made above. The
            ' destination and format are therefore set on the report itself before Export is
            ' called.
            section = ArgObjReport.ExportOptions
            section.ExportDestinationOptions = dfdo
            section.ExportDestinationType = ExportDestinationType.DiskFile
            section.ExportFormatType = ExportFormatType.PortableDocFormat
            'Export to Disk 
            ArgObjReport.Export(section)
            Me.BlnReportExported = True
        Catch ex As Exception
            MessageBox.Show("The report could not be exported: " & ex.Message, "Report Export", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region


    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click

        ' Each browse starts on the desktop with an empty name. Only .csv or .txt files are
        ' offered. Cancelling the dialog leaves the current file and grid as they are.
        Me.opFileDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        Me.opFileDialog.FileName = String.Empty
        Me.opFileDialog.Filter = "CSV files (*.csv)|*.csv|Text files (*.txt)|*.txt"
        If Me.opFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            If Me.opFileDialog.CheckFileExists Then
                Me.TxtFile.Text = Me.opFileDialog.FileName
                ' Loading the grid also replaces ImportedTrans, so the next Import click uses this
                ' file.
                Me.DrawDataGrid()
            End If
        End If
    End Sub

    Private Sub DrawDataGrid()
        Me.HshImportedTrans = New Hashtable
        ' The loader returns a Hashtable keyed by transaction type; the "#" argument is passed
        ' through to it. A Nothing result leaves the grid as it was, and BtnImport_Click then does
        ' nothing.
        Me.ImportedTrans = CSVLoader.LoadASXTransCSVHashFile(Me.TxtFile.Text, "#")
        If Not Me.ImportedTrans Is Nothing Then
            Dim arrlist As New ArrayList
            ' Flattens every type's list into one list for display. The order of the groups
            ' follows the Hashtable's enumeration, which the Hashtable does not define.
            For Each list As ArrayList In Me.ImportedTrans.Values
                arrlist.AddRange(list)
            Next
            Me.DtgvGrid.DataSource = arrlist
            ' The column names must match property names of the row objects. The "C" format shows
            ' the current culture's currency symbol and decimals.
            Me.DtgvGrid.Columns("Price").DefaultCellStyle.Format = "C"
            Me.DtgvGrid.Columns("TotalValue").DefaultCellStyle.Format = "C"
            Me.DtgvGrid.Columns("Brokerage").DefaultCellStyle.Format = "C"

        End If
    End Sub

    ''' <summary>
    ''' Resets per-run state before each import click, including the selected accounts and the
    ''' cached exchange rates.
    ''' </summary>
    Private Sub SetNullSelectedSettings()
        Me.SelectedBank = Nothing
        Me.SelectedExchange = Nothing
        Me.AssetClassNumber = Nothing
        Me.SelectedCapGainRule = Nothing
        Me.SelectedDividendAccount = Nothing
        Me.SelectedDistributionAccount = Nothing
        Me.SelectedDividendReinvestAccount = Nothing
        Me.SelectedDistributionReinvestAccount = Nothing
        Me.hshExchangeData = Nothing
        Me.AssetAllocationList = Nothing
        Me.GroupedList = Nothing
        Me.PreviousTransaction = False
        ' A run that skips the backup never changes this value. Only StartBackUp can turn it
        ' False.
        Me.BackupSuccessFull = True
        Me.CancelThread = False
        Me.AddBusinessCard = False
        ' Defaults to the base currency, so no conversion is offered unless ValidateSettings reads
        ' a different code from the currency list.
        Me.SelectedCurrency = GlobalValues.CurrentEntity.BaseCurrencyCode
        Me.ConvertCurrency = False
    End Sub

    Private Sub LoadDefaultCapGainRules()
        ' The "-- None --" placeholder is a string, so ValidateSettings' type check leaves the
        ' rule Nothing while it is selected. The list is not cleared first, so this relies on
        ' being called only once, from the Load handler.
        Me.cmbDefaultRule.Items.Add("-- None --")
        For Each objCapGainRule As CapitalGainRule In GlobalValues.CurrentEntity.CapitalGainRuleCollection.Items
            Me.cmbDefaultRule.Items.Add(objCapGainRule)
        Next
        Me.cmbDefaultRule.SelectedIndex = 0
    End Sub

    Private Sub LoadAssetAllocationsTable()
        Me.pnlAssetAllocation.Controls.Clear()
        Me.txtTotal.Text = "0.00"

        ' Builds one percentage row for each allocation unit of the entity. Every row starts at
        ' "0.00" and the total shows "0.00", which ValidateSettings accepts.
        For Each Au As AssetAllocationUnit In GlobalValues.CurrentEntity.AssetAllocationTable.SortedList
            Dim LblPercentageLine As New AllocationPercentageLine
            LblPercentageLine.lblAllocationCategoryName.Text = Au.Name
            LblPercentageLine.vtxPercentage.Text = "0.00"
            ' Each row sits 24 pixels below the previous one, based on the count before it is
            ' added. Even counts get the light background. Example: the third row sees a count of
            ' 2, sits at y = 48 and is shaded.
            LblPercentageLine.Location = New System.Drawing.Point(40, Me.pnlAssetAllocation.Controls.Count * 24)
            If Me.pnlAssetAllocation.Controls.Count Mod 2 = 0 Then
                LblPercentageLine.BackColor = SystemColors.ControlLight
            End If
            ' The handler is attached after the starting text is set, so building the table does
            ' not trigger recounts.
            AddHandler LblPercentageLine.vtxPercentage.TextChanged, AddressOf Me.AllocationChaged
            Me.pnlAssetAllocation.Controls.Add(LblPercentageLine)
        Next
    End Sub

    ''' <summary>
    ''' Multiplies total, price and brokerage by the rate for the trade date. After the first call
    ''' fills the cache, the three lookups walk the same table from the same date and return the
    ''' same rate. Example: a rate of 0.5 turns price 4.00, brokerage 20.00 and total 820.00 into
    ''' 2.00, 10.00 and 410.00.
    ''' </summary>
    Private Sub ConvertForeignExchange(ByRef ArgTransaction As TransactionImportExport)
        ArgTransaction.TotalValue = ArgTransaction.TotalValue * GetRatesFromWebService(ArgTransaction.TransactionDate, GlobalValues.CurrentEntity.BaseCurrencyCode, Me.SelectedCurrency)
        ArgTransaction.Price = ArgTransaction.Price * GetRatesFromWebService(ArgTransaction.TransactionDate, GlobalValues.CurrentEntity.BaseCurrencyCode, Me.SelectedCurrency)
        ArgTransaction.Brokerage = ArgTransaction.Brokerage * GetRatesFromWebService(ArgTransaction.TransactionDate, GlobalValues.CurrentEntity.BaseCurrencyCode, Me.SelectedCurrency)
    End Sub

    ''' <summary>
    ''' Runs on a worker thread started by ImportAllTransactions or BackUpAndImport. For each row of
    ''' GroupedList it converts currency if needed, sets the row's Memo, checks for duplicates, asks
    ''' the user when it finds one, and processes the row by type. It then builds the report and
    ''' hands it to the UI thread.
    ''' </summary>
    Private Sub StartImport()
        Try
            ' Stays Nothing until the user picks a yes-to-all or no-to-all answer in a duplicate
            ' dialog. From then on, every later duplicate of any type in this run follows that
            ' answer without asking.
            Dim blnAnswer As Boolean?

            If Not CancelThread Then
                Me.FrmPrg.UpdateSetValueOnly(0)
                Me.FrmPrg.UpdateSetMajorTask("Importing Transactions...")
                ' Sets the maximum to one step per row plus room for the steps before and after
                ' the loop.
                Me.FrmPrg.UpdateSetMaxValue(GroupedList.Count + 3)
            End If

            ' Only advances the progress bar. GroupedList was already built by ValidateSettings
            ' before this thread started.
            Me.FrmPrg.UpdateSetProgress("Grouping transactions...")
            Dim objAssetClass As AssetClass = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(Me.AssetClassNumber)
            For Each objTransaction As TransactionImportExport In GroupedList
                ' The conversion runs before the duplicate checks, so rows are compared with
                ' existing records in base-currency amounts.
                If ConvertCurrency Then
                    ConvertForeignExchange(objTransaction)
                End If


                If Not CancelThread Then
                    ' Dispatches on the row type. A row whose type matches none of these branches
                    ' gets no memo and is not processed.
                    If objTransaction.Type = EnuTransType.BUY Then
                        'Here we need to process a purchase transaction
                        Me.FrmPrg.UpdateSetProgress("Importing purchase of: " & objTransaction.Code)
                        ' Assigning the Memo replaces any earlier text and starts this row's
                        ' report text. Every later step appends to it.
                        objTransaction.Memo = "Purchase of " & objTransaction.Code & " on: " & objTransaction.TransactionDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & vbNewLine

                        ' The progress window is hidden while a duplicate dialog is open. Each
                        ' answer branch shows it again.
                        If Me.CheckDuplicatePurchase(objTransaction) Then
                            Me.FrmPrg.HideProgress()
                            If Not blnAnswer.HasValue Then
                                Dim dupImportAll As New FrmDuplicateImport("A duplicate purchase record was found for the purchase of : " & objTransaction.Code & " on " & objTransaction.TransactionDate & " for the price: " & Utilities.FormatAsLocalCurrency(objTransaction.Price, 2) & " and quantity: " & objTransaction.Quantity.ToString & vbNewLine & vbNewLine & "Do you want to import this transaction anyway?")
                                ' If the dialog is closed without OK, this row is not imported and
                                ' no answer line is added to its memo.
                                If dupImportAll.ShowDialog = DialogResult.OK Then
                                    ' YesNo holds a one-off answer when no to-all choice was made.
                                    ' A to-all choice is saved in blnAnswer and used for every
                                    ' later duplicate.
                                    If Not dupImportAll.YesAndNoToAll.HasValue Then
                                        If dupImportAll.YesNo.Value Then
                                            Me.FrmPrg.ShowProgress()
                                            objTransaction.Memo &= "Potential duplicates found. Warning displayed; User chose to continue with the import" & vbNewLine
                                            Me.ProcessSinglePurchase(objTransaction)
                                        Else
                                            Me.FrmPrg.ShowProgress()
                                            objTransaction.Memo &= "Potential duplicates found. Warning displayed; User chose to cancel the import" & vbNewLine
                                        End If
                                    Else
                                        blnAnswer = dupImportAll.YesAndNoToAll.Value
                                        If dupImportAll.YesAndNoToAll.Value Then
                                            Me.FrmPrg.ShowProgress()
                                            objTransaction.Memo &= "Potential duplicates found. Warning displayed; User chose to continue with the import for all potential duplicates" & vbNewLine
                                            Me.ProcessSinglePurchase(objTransaction)
                                        Else
                                            Me.FrmPrg.ShowProgress()
                                            objTransaction.Memo &= "Potential duplicates found. Warning displayed; User chose to cancel the import for all potential duplicates" & vbNewLine
                                        End If
                                    End If
                                End If
                            Else
                                ' blnAnswer already has a value here, so its Boolean decides
                                ' without showing a dialog.
                                If blnAnswer Then
                                    Me.FrmPrg.ShowProgress()
                                    objTransaction.Memo &= "Potential duplicates found; User chose to continue with the import for all potential duplicates" & vbNewLine
                                    Me.ProcessSinglePurchase(objTransaction)
                                Else
                                    Me.FrmPrg.ShowProgress()
                                    objTransaction.Memo &= "Potential duplicates found; User chose to cancel the import for all potential duplicates" & vbNewLine
                                End If
                            End If
                        Else
                            objTransaction.Memo &= "No duplicates found." & vbNewLine
                            Me.ProcessSinglePurchase(objTransaction)
                        End If
                    ElseIf objTransaction.Type = EnuTransType.SELL Then
                        'Here we need to process a Sale Transaction
                        Me.FrmPrg.UpdateSetProgress("Importing sale of: " & objTransaction.Code)
                        objTransaction.Memo = "Sale of " & objTransaction.Code & " on " & objTransaction.TransactionDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & vbNewLine
                        ' CheckDuplicateSale compares the grouped row's summed quantity and
                        ' brokerage, the same figures CreateSale stores. Importing the same file
                        ' again is therefore detected.
                        If Me.CheckDuplicateSale(objTransaction) Then

                            Me.FrmPrg.HideProgress()
                            If Not blnAnswer.HasValue Then
                                Dim dupImportAll As New FrmDuplicateImport("A duplicate sale record was found for the sale of : " & objTransaction.Code & " on " & objTransaction.TransactionDate & " for the price: " & Utilities.FormatAsLocalCurrency(objTransaction.Price, 2) & " and quantity: " & objTransaction.Quantity.ToString & vbNewLine & vbNewLine & "Do you want to import this transaction anyway?")
                                If dupImportAll.ShowDialog = DialogResult.OK Then
                                    If Not dupImportAll.YesAndNoToAll.HasValue Then
                                        If dupImportAll.YesNo.Value Then
                                            Me.FrmPrg.ShowProgress()
                                            objTransaction.Memo &= "Potential duplicates found. Warning displayed; User chose to continue with the import" & vbNewLine
                                            Me.ProcessSingleSale(objTransaction)
                                        Else
                                            Me.FrmPrg.ShowProgress()
                                            objTransaction.Memo &= "Potential duplicates found. Warning displayed; User chose to cancel the import" & vbNewLine
                                        End If
                                    Else
                                        blnAnswer = dupImportAll.YesAndNoToAll.Value
                                        If dupImportAll.YesAndNoToAll.Value Then
                                            Me.FrmPrg.ShowProgress()
                                            objTransaction.Memo &= "Potential duplicates found. Warning displayed; User chose to continue with the import for all potential duplicates" & vbNewLine
                                            Me.ProcessSingleSale(objTransaction)
                                        Else
                                            Me.FrmPrg.ShowProgress()
                                            objTransaction.Memo &= "Potential duplicates found. Warning displayed; User chose to cancel the import for all potential duplicates" & vbNewLine
                                        End If
                                    End If
                                End If
                            Else
                                If blnAnswer Then
                                    Me.FrmPrg.ShowProgress()
                                    objTransaction.Memo &= "Potential duplicates found; User chose to continue with the import for all potential duplicates" & vbNewLine
                                    Me.ProcessSingleSale(objTransaction)
                                Else
                                    Me.FrmPrg.ShowProgress()
                                    objTransaction.Memo &= "Potential duplicates found; User chose to cancel the import for all potential duplicates" & vbNewLine
                                End If
                            End If
                        Else
                            objTransaction.Memo &= "No duplicates found." & vbNewLine
                            Me.ProcessSingleSale(objTransaction)
                        End If
                    ElseIf objTransaction.Type = EnuTransType.DV Then
                        Me.FrmPrg.UpdateSetProgress("Importing dividend for: " & objTransaction.Code)
                        objTransaction.Memo = "Dividend received for " & objTransaction.Code & " on " & objTransaction.TransactionDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & vbNewLine
                        ' Dividends, distributions and both kinds of reinvestment share
                        ' CheckDuplicateDividend. That check does not compare the type, so a
                        ' distribution can match an existing dividend with the same code, date and
                        ' amount.
                        If Me.CheckDuplicateDividend(objTransaction) Then
                            Me.FrmPrg.HideProgress()
                            If Not blnAnswer.HasValue Then
                                Dim dupImportAll As New FrmDuplicateImport("A duplicate dividend record was found for : " & objTransaction.Code & " on " & objTransaction.TransactionDate & " for the amount: " & Utilities.FormatAsLocalCurrency(objTransaction.TotalValue, 2) & vbNewLine & vbNewLine & "Do you want to import this transaction anyway?")
                                If dupImportAll.ShowDialog = DialogResult.OK Then
                                    If Not dupImportAll.YesAndNoToAll.HasValue Then
                                        If dupImportAll.YesNo.Value Then
                                            Me.FrmPrg.ShowProgress()
                                            objTransaction.Memo &= "Potential duplicates found. Warning displayed; User chose to continue with the import" & vbNewLine
                                            Me.ProcessSingleDividend(objTransaction)
                                        Else
                                            Me.FrmPrg.ShowProgress()
                                            objTransaction.Memo &= "Potential duplicates found. Warning displayed; User chose to cancel the import" & vbNewLine
                                        End If
                                    Else
                                        blnAnswer = dupImportAll.YesAndNoToAll.Value
                                        If dupImportAll.YesAndNoToAll.Value Then
                                            Me.FrmPrg.ShowProgress()
                                            objTransaction.Memo &= "Potential duplicates found. Warning displayed; User chose to continue with the import for all potential duplicates" & vbNewLine
                                            Me.ProcessSingleDividend(objTransaction)
                                        Else
                                            Me.FrmPrg.ShowProgress()
                                            objTransaction.Memo &= "Potential duplicates found. Warning displayed; User chose to cancel the import for all potential duplicates" & vbNewLine
                                        End If
                                    End If
                                End If
                            Else
                                If blnAnswer Then
                                    Me.FrmPrg.ShowProgress()
                                    objTransaction.Memo &= "Potential duplicates found; User chose to continue with the import for all potential duplicates" & vbNewLine
                                    Me.ProcessSingleDividend(objTransaction)
                                Else
                                    Me.FrmPrg.ShowProgress()
                                    objTransaction.Memo &= "Potential duplicates found; User chose to cancel the import for all potential duplicates" & vbNewLine
                                End If
                            End If
                        Else
                            objTransaction.Memo &= "No duplicates found." & vbNewLine
                            Me.ProcessSingleDividend(objTransaction)
                        End If
                    ElseIf objTransaction.Type = EnuTransType.DS Then
                        Me.FrmPrg.UpdateSetProgress("Importing distribution for: " & objTransaction.Code)
                        objTransaction.Memo = "Distribution received for " & objTransaction.Code & " on " & objTransaction.TransactionDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & vbNewLine
                        ' Distributions are recorded by the same method as dividends. The row type
                        ' decides which income account is credited and which memo text is written.
                        If Me.CheckDuplicateDividend(objTransaction) Then
                            Me.FrmPrg.HideProgress()
                            If Not blnAnswer.HasValue Then
                                Dim dupImportAll As New FrmDuplicateImport("A duplicate distribution record was found for : " & objTransaction.Code & " on " & objTransaction.TransactionDate & " for the amount: " & Utilities.FormatAsLocalCurrency(objTransaction.TotalValue, 2) & vbNewLine & vbNewLine & "Do you want to import this transaction anyway?")
                                If dupImportAll.ShowDialog = DialogResult.OK Then
                                    If Not dupImportAll.YesAndNoToAll.HasValue Then
                                        If dupImportAll.YesNo.Value Then
                                            Me.FrmPrg.ShowProgress()
                                            objTransaction.Memo &= "Potential duplicates found. Warning displayed; User chose to continue with the import" & vbNewLine
                                            Me.ProcessSingleDividend(objTransaction)
                                        Else
                                            Me.FrmPrg.ShowProgress()
                                            objTransaction.Memo &= "Potential duplicates found. Warning displayed; User chose to cancel the import" & vbNewLine
                                        End If
                                    Else
                                        blnAnswer = dupImportAll.YesAndNoToAll.Value
                                        If dupImportAll.YesAndNoToAll.Value Then
                                            Me.FrmPrg.ShowProgress()
                                            objTransaction.Memo &= "Potential duplicates found. Warning displayed; User chose to continue with the import for all potential duplicates" & vbNewLine
                                            Me.ProcessSingleDividend(objTransaction)
                                        Else
                                            Me.FrmPrg.ShowProgress()
                                            objTransaction.Memo &= "Potential duplicates found. Warning displayed; User chose to cancel the import for all potential duplicates" & vbNewLine
                                        End If
                                    End If
                                End If
                            Else
                                If blnAnswer Then
                                    Me.FrmPrg.ShowProgress()
                                    objTransaction.Memo &= "Potential duplicates found; User chose to continue with the import for all potential duplicates" & vbNewLine
                                    Me.ProcessSingleDividend(objTransaction)
                                Else
                                    Me.FrmPrg.ShowProgress()
                                    objTransaction.Memo &= "Potential duplicates found; User chose to cancel the import for all potential duplicates" & vbNewLine
                                End If
                            End If
                        Else
                            objTransaction.Memo &= "No duplicates found." & vbNewLine
                            Me.ProcessSingleDividend(objTransaction)
                        End If
                    ElseIf objTransaction.Type = EnuTransType.DVR Then
                        Me.FrmPrg.UpdateSetProgress("Importing dividend reinvestment for: " & objTransaction.Code)
                        objTransaction.Memo = "Dividend reinvested for " & objTransaction.Code & " on " & objTransaction.TransactionDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & vbNewLine
                        ' Reinvestments create a new asset lot instead of a bank receipt, so they
                        ' use ProcessSingleDividendReinvestment.
                        If Me.CheckDuplicateDividend(objTransaction) Then
                            Me.FrmPrg.HideProgress()
                            If Not blnAnswer.HasValue Then
                                Dim dupImportAll As New FrmDuplicateImport("A duplicate dividend reinvestment record was found for : " & objTransaction.Code & " on " & objTransaction.TransactionDate & " for the amount: " & Utilities.FormatAsLocalCurrency(objTransaction.TotalValue, 2) & vbNewLine & vbNewLine & "Do you want to import this transaction anyway?")
                                If dupImportAll.ShowDialog = DialogResult.OK Then
                                    If Not dupImportAll.YesAndNoToAll.HasValue Then
                                        If dupImportAll.YesNo.Value Then
                                            Me.FrmPrg.ShowProgress()
                                            objTransaction.Memo &= "Potential duplicates found. Warning displayed; User chose to continue with the import" & vbNewLine
                                            Me.ProcessSingleDividendReinvestment(objTransaction)
                                        Else
                                            Me.FrmPrg.ShowProgress()
                                            objTransaction.Memo &= "Potential duplicates found. Warning displayed; User chose to cancel the import" & vbNewLine
                                        End If
                                    Else
                                        blnAnswer = dupImportAll.YesAndNoToAll.Value
                                        If dupImportAll.YesAndNoToAll.Value Then
                                            Me.FrmPrg.ShowProgress()
                                            objTransaction.Memo &= "Potential duplicates found. Warning displayed; User chose to continue with the import for all potential duplicates" & vbNewLine
                                            Me.ProcessSingleDividendReinvestment(objTransaction)
                                        Else
                                            Me.FrmPrg.ShowProgress()
                                            objTransaction.Memo &= "Potential duplicates found. Warning displayed; User chose to cancel the import for all potential duplicates" & vbNewLine
                                        End If
                                    End If
                                End If
                            Else
                                If blnAnswer Then
                                    Me.FrmPrg.ShowProgress()
                                    objTransaction.Memo &= "Potential duplicates found; User chose to continue with the import for all potential duplicates" & vbNewLine
                                    Me.ProcessSingleDividendReinvestment(objTransaction)
                                Else
                                    Me.FrmPrg.ShowProgress()
                                    objTransaction.Memo &= "Potential duplicates found; User chose to cancel the import for all potential duplicates" & vbNewLine
                                End If
                            End If
                        Else
                            objTransaction.Memo &= "No duplicates found." & vbNewLine
                            Me.ProcessSingleDividendReinvestment(objTransaction)
                        End If
                    ElseIf objTransaction.Type = EnuTransType.DSR Then
                        Me.FrmPrg.UpdateSetProgress("Importing distribution reinvestment for: " & objTransaction.Code)
                        objTransaction.Memo = "Distribution reinvested for " & objTransaction.Code & " on " & objTransaction.TransactionDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & vbNewLine

                        If Me.CheckDuplicateDividend(objTransaction) Then
                            Me.FrmPrg.HideProgress()
                            If Not blnAnswer.HasValue Then
                                Dim dupImportAll As New FrmDuplicateImport("A duplicate distribution reinvestment record was found for : " & objTransaction.Code & " on " & objTransaction.TransactionDate & " for the amount: " & Utilities.FormatAsLocalCurrency(objTransaction.TotalValue, 2) & vbNewLine & vbNewLine & "Do you want to import this transaction anyway?")
                                If dupImportAll.ShowDialog = DialogResult.OK Then
                                    If Not dupImportAll.YesAndNoToAll.HasValue Then
                                        If dupImportAll.YesNo.Value Then
                                            Me.FrmPrg.ShowProgress()
                                            objTransaction.Memo &= "Potential duplicates found. Warning displayed; User chose to continue with the import" & vbNewLine
                                            Me.ProcessSingleDividendReinvestment(objTransaction)
                                        Else
                                            Me.FrmPrg.ShowProgress()
                                            objTransaction.Memo &= "Potential duplicates found. Warning displayed; User chose to cancel the import" & vbNewLine
                                        End If
                                    Else
                                        blnAnswer = dupImportAll.YesAndNoToAll.Value
                                        If dupImportAll.YesAndNoToAll.Value Then
                                            Me.FrmPrg.ShowProgress()
                                            objTransaction.Memo &= "Potential duplicates found. Warning displayed; User chose to continue with the import for all potential duplicates" & vbNewLine
                                            Me.ProcessSingleDividendReinvestment(objTransaction)
                                        Else
                                            Me.FrmPrg.ShowProgress()
                                            objTransaction.Memo &= "Potential duplicates found. Warning displayed; User chose to cancel the import for all potential duplicates" & vbNewLine
                                        End If
                                    End If
                                End If
                            Else
                                If blnAnswer Then
                                    Me.FrmPrg.ShowProgress()
                                    objTransaction.Memo &= "Potential duplicates found; User chose to continue with the import for all potential duplicates" & vbNewLine
                                    Me.ProcessSingleDividendReinvestment(objTransaction)
                                Else
                                    Me.FrmPrg.ShowProgress()
                                    objTransaction.Memo &= "Potential duplicates found; User chose to cancel the import for all potential duplicates" & vbNewLine
                                End If
                            End If
                        Else
                            objTransaction.Memo &= "No duplicates found." & vbNewLine
                            Me.ProcessSingleDividendReinvestment(objTransaction)
                        End If
                    End If
                Else
                    ' A cancel stops before the next row. Rows already processed stay in memory
                    ' until ImportAllTransactions reloads the saved file.
                    Exit For
                End If
            Next

            If Not CancelThread Then
                ' Shown once for the whole run, however many rows fell outside the period.
                If Me.PreviousTransaction Then
                    Me.FrmPrg.HideProgress()
                    MessageBox.Show("Some of the transactions imported include transactions from the past financial year." & vbNewLine & "Please go to the load opening balances screen and provide the opening balances for those accounts.", "Required Opening Balance", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.FrmPrg.ShowProgress()
                End If
            Else
                Exit Sub
            End If

            Dim objReportData As New ImportTransactionSet
            If Not CancelThread Then
                Me.FrmPrg.UpdateSetProgress("Generating Import Report...")
                ' The dataset is built from GroupedList, the same objects whose Memo fields were
                ' written in the loop above.
                objReportData = ImportInfo.CreateDataset(GroupedList)
            Else
                Exit Sub
            End If

            Dim rptReport As New ImportReport
            If Not CancelThread Then
                rptReport.SetDataSource(objReportData)
                ' The report definition must declare the Header and SubHeader parameters.
                rptReport.SetParameterValue("Header", "Asset History Import Report - " & GlobalValues.CurrentEntity.Name)
                rptReport.SetParameterValue("SubHeader", "Imported information from: " & Me.TxtFile.Text)
            Else
                Exit Sub
            End If

            If Not CancelThread Then
                ' This call returns only after the viewer is shown and the export has been tried,
                ' so BlnReportExported is ready to read.
                Me.ReportDelegateComplete(rptReport)
                Me.FrmPrg.HideProgress()
                If Me.BlnReportExported Then
                    ' This path is built separately from the one ExportFiles writes to, using the
                    ' same parts.
                    MessageBox.Show("This Report has been exported successfully to the location: " & GlobalValues.CurrentEntity.DataFolder & "\" & "Import History Report - " & GlobalValues.CurrentEntity.Name & "-" & Today.ToLongDateString & ".pdf", "Report Exported", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                Me.FrmPrg.ShowProgress()
            Else
                Exit Sub
            End If

        Catch ex As Exception
            ' Any exception on this thread ends the run here with its stack trace shown.
            ' CancelThread is not set, so ImportAllTransactions keeps the rows processed before
            ' the error and saves them.
            MessageBox.Show(ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Records a cash dividend or distribution only when its date is on or after StartOfPeriod and
    ''' before EndOfPeriod. Rows outside that range get a memo note and no Dividend record, and they
    ''' do not set PreviousTransaction.
    ''' </summary>
    Private Sub ProcessSingleDividend(ByVal ArgObjTrans As TransactionImportExport)
        If ArgObjTrans.TransactionDate >= GlobalValues.CurrentEntity.StartOfPeriod And ArgObjTrans.TransactionDate < GlobalValues.CurrentEntity.EndOfPeriod Then
            Dim ObjTransaction As Transaction = CreateDividendTransaction(ArgObjTrans)
            ' CreateDividendTransaction has already added the Dividend record. If Process returns
            ' False, that record stays and no success line is added to the memo.
            If ObjTransaction.Process Then
                If ArgObjTrans.Type = EnuTransType.DV Then
                    ArgObjTrans.Memo &= "Dividend of " & Utilities.FormatAsLocalCurrency(ArgObjTrans.TotalValue, 2) & " on " & ArgObjTrans.Code & " successfully processed on " & ArgObjTrans.TransactionDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
                ElseIf ArgObjTrans.Type = EnuTransType.DS Then
                    ArgObjTrans.Memo &= "Distribution of " & Utilities.FormatAsLocalCurrency(ArgObjTrans.TotalValue, 2) & " on " & ArgObjTrans.Code & " successfully processed on " & ArgObjTrans.TransactionDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
                End If
            End If
        Else
            If ArgObjTrans.Type = EnuTransType.DV Then
                ArgObjTrans.Memo &= vbNewLine & "Dividend was received in previous financial year, hence not recorded."
            ElseIf ArgObjTrans.Type = EnuTransType.DS Then
                ArgObjTrans.Memo &= vbNewLine & "Distribution was received in previous financial year, hence not recorded."
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same period rule as ProcessSingleDividend. A reinvestment outside the period creates no
    ''' asset lot, no account and no Dividend record.
    ''' </summary>
    Private Sub ProcessSingleDividendReinvestment(ByVal ArgObjTrans As TransactionImportExport)
        If ArgObjTrans.TransactionDate >= GlobalValues.CurrentEntity.StartOfPeriod And ArgObjTrans.TransactionDate < GlobalValues.CurrentEntity.EndOfPeriod Then
            Dim ObjTransaction As Transaction = CreateDividendReInvestmentTransaction(ArgObjTrans)
            If ObjTransaction.Process Then
                If ArgObjTrans.Type = EnuTransType.DVR Then
                    ArgObjTrans.Memo &= "Dividend reinvestement of " & Utilities.FormatAsLocalCurrency(ArgObjTrans.TotalValue, 2) & " on " & ArgObjTrans.Code & " successfully processed on " & ArgObjTrans.TransactionDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
                ElseIf ArgObjTrans.Type = EnuTransType.DSR Then
                    ArgObjTrans.Memo &= "Distribution reinvestement of " & Utilities.FormatAsLocalCurrency(ArgObjTrans.TotalValue, 2) & " on " & ArgObjTrans.Code & " successfully processed on " & ArgObjTrans.TransactionDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
                End If
            End If
        Else
            If ArgObjTrans.Type = EnuTransType.DVR Then
                ArgObjTrans.Memo &= vbNewLine & "Dividend was reinvested in previous financial year, hence not recorded."
            ElseIf ArgObjTrans.Type = EnuTransType.DSR Then
                ArgObjTrans.Memo &= vbNewLine & "Distribution was reinvested in previous financial year, hence not recorded."
            End If
        End If
    End Sub


    ''' <summary>
    ''' A match needs the same asset class, the same code (case-sensitive), the same date and a
    ''' TotalComponents value equal to the row's TotalValue. The first match returns True.
    ''' </summary>
    Private Function CheckDuplicateDividend(ByVal ArgItmTrans As TransactionImportExport) As Boolean
        For Each ObjDividend As Dividend In GlobalValues.CurrentEntity.DividendCollection.Items
            If ObjDividend.AssetClassNumber.Equals(Me.AssetClassNumber) AndAlso ObjDividend.AssetCode.Equals(ArgItmTrans.Code) AndAlso ObjDividend.Date = ArgItmTrans.TransactionDate AndAlso ObjDividend.TotalComponents = ArgItmTrans.TotalValue Then
                Return True
            End If
        Next
        Return False
    End Function


    ''' <summary>
    ''' Books a reinvestment as a new asset lot. It builds the lot from the row, adds it with a
    ''' first revaluation, creates the lot's sub-account under the class's account, records a
    ''' Dividend that points to that account and returns an unprocessed journal. The caller runs
    ''' Process on the journal.
    ''' </summary>
    Private Function CreateDividendReInvestmentTransaction(ByVal ArgObjDivTrans As TransactionImportExport) As Transaction
        Dim ComponentLine As ComponentLine
        Dim objDividend As Dividend
        Dim ObjDividendTaggedLedgerEntryLine As LineItem
        Dim ObjLedgerEntryLine As LineItem

        Dim objNewAsset As FinancialStandard = CreateItem(ArgObjDivTrans)
        ' The object returned by the collection is used from here on, because its ID is needed for
        ' the revaluation, the account number and the journal.
        Dim ObjAsset As FinancialStandard = GlobalValues.CurrentEntity.AssetCollection.Add(objNewAsset)
        ObjAsset.RevaluationCollection.AssetID = ObjAsset.ID
        ' The lot's first revaluation is its purchase-date cost per unit.
        ObjAsset.RevaluationCollection.AddRevaluation(New Revaluation(ObjAsset.PurchaseDate, ObjAsset, ObjAsset.CostPerUnit, Nothing))

        ' The sub-account number is the class's account number, " - " and the lot's ID. Example:
        ' class account A100 and lot ID 42 give "A100 - 42".
        Dim AccountNumber As String = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(Me.AssetClassNumber).GLAccountNumber & " - " & ObjAsset.ID
        Dim objAccount As New Account(AccountNumber, "", ObjAsset.ToString(), AccountType.Asset, False, Nothing, ObjAsset, Nothing, GlobalValues.CurrentEntity.AccountCollection.GetAccount(GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(Me.AssetClassNumber).GLAccountNumber), True, False)
        ObjAsset.AccountNumber = AccountNumber
        GlobalValues.CurrentEntity.AccountCollection.Add(objAccount)


        Dim strCode As String = ArgObjDivTrans.Code
        Dim objAssetClass As AssetClass = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(Me.AssetClassNumber)
        ' Every asset in the block for this code and date is tagged on the Dividend through its
        ' IDs.
        Dim objFinancialBlock As FinancialBlock = FinancialAssetHelper.FinancialBlock(objAssetClass.Number, strCode, ArgObjDivTrans.TransactionDate, Nothing)
        If ArgObjDivTrans.Type = EnuTransType.DVR Then
            objDividend = New Dividend(ArgObjDivTrans.TransactionDate, DividendDistributionType.Dividend, objAssetClass.Number, strCode, True, False, Decimal.Zero, "", ObjAsset.AccountNumber)
        ElseIf ArgObjDivTrans.Type = EnuTransType.DSR Then
            objDividend = New Dividend(ArgObjDivTrans.TransactionDate, DividendDistributionType.Distribution, objAssetClass.Number, strCode, True, False, Decimal.Zero, "", ObjAsset.AccountNumber)
        End If

        For Each ObjAss As Asset In objFinancialBlock.Assets
            objDividend.AssetIDs.Add(ObjAss.ID)
        Next

        If ArgObjDivTrans.Type = EnuTransType.DVR Then
            ' SelectedDividendReinvestAccount and SelectedDistributionReinvestAccount are set only
            ' when their pickers hold an account in ValidateSettings.
            ComponentLine = New ComponentLine("Dividend Reinvestment", SelectedDividendReinvestAccount.Number, False, ArgObjDivTrans.TotalValue)
        ElseIf ArgObjDivTrans.Type = EnuTransType.DSR Then
            ComponentLine = New ComponentLine("Distribution Reinvestment", SelectedDistributionReinvestAccount.Number, False, ArgObjDivTrans.TotalValue)
        End If

        ' ComponentLine stays Nothing only for types other than DVR and DSR.
        If Not ComponentLine Is Nothing Then objDividend.ComponentLines.Add(ComponentLine)
        ' The Dividend is added to the collection before the journal is built or processed. Its ID
        ' links the two through DividendTagID.
        Dim DividendID As String = GlobalValues.CurrentEntity.DividendCollection.Add(objDividend).ID
        Dim objTransaction As New Transaction()
        objTransaction.DateCreated = Today
        objTransaction.DateMarked = ArgObjDivTrans.TransactionDate
        objTransaction.DividendTagID = DividendID

        If objDividend.DividendDistributionType = DividendDistributionType.Dividend Then
            objTransaction.Memo = objTransaction.Memo & vbNewLine & "Dividend reinvestment for " & objFinancialBlock.Code & " on " & objTransaction.DateMarked.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
        Else
            objTransaction.Memo = objTransaction.Memo & vbNewLine & "Distribution reinvestment for " & objFinancialBlock.Code & " on " & objTransaction.DateMarked.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
        End If

        ' The journal type is the enum's name, Dividend or Distribution.
        objTransaction.PaymentReceiptJournalType = objDividend.DividendDistributionType.ToString
        objTransaction.Type = TransactionType.CashReceipt
        If ArgObjDivTrans.Type = EnuTransType.DVR Then
            ' The two lines balance: the reinvestment account is credited and the new lot's
            ' account is debited by the same total. Example: 150.00 reinvested gives a 150.00
            ' credit and a 150.00 debit. No bank account is involved.
            ObjDividendTaggedLedgerEntryLine = New LineItem(SelectedDividendReinvestAccount.Number, ArgObjDivTrans.TotalValue, LineItemType.Credit, objDividend.AssetIDs, "", "", False, False)
        ElseIf ArgObjDivTrans.Type = EnuTransType.DSR Then
            ObjDividendTaggedLedgerEntryLine = New LineItem(SelectedDistributionReinvestAccount.Number, ArgObjDivTrans.TotalValue, LineItemType.Credit, objDividend.AssetIDs, "", "", False, False)
        End If
        objTransaction.LineItems.Add(ObjDividendTaggedLedgerEntryLine)
        ObjLedgerEntryLine = New LineItem(ObjAsset.AccountNumber, ArgObjDivTrans.TotalValue, LineItemType.Debit, Nothing, "", "", False, False)
        objTransaction.LineItems.Add(ObjLedgerEntryLine)

        Return objTransaction
    End Function


    ''' <summary>
    ''' Books a cash dividend or distribution. It records a Dividend paid into the selected bank's
    ''' ledger account, tagged with the assets of the code's block, and returns an unprocessed
    ''' receipt journal. The journal credits the chosen income account and debits the bank by the
    ''' row's TotalValue.
    ''' </summary>
    Private Function CreateDividendTransaction(ByVal ArgObjDivTrans As TransactionImportExport) As Transaction
        Dim ComponentLine As ComponentLine
        Dim objDividend As Dividend
        Dim ObjDividendTaggedLedgerEntryLine As LineItem
        Dim ObjLedgerEntryLine As LineItem

        Dim strCode As String = ArgObjDivTrans.Code
        Dim objAssetClass As AssetClass = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(Me.AssetClassNumber)
        Dim objFinancialBlock As FinancialBlock = FinancialAssetHelper.FinancialBlock(objAssetClass.Number, strCode, ArgObjDivTrans.TransactionDate, Nothing)
        If ArgObjDivTrans.Type = EnuTransType.DV Then
            ' Depends on SelectedBank, and LoadBankAccounts preselects a bank whenever one exists.
            objDividend = New Dividend(ArgObjDivTrans.TransactionDate, DividendDistributionType.Dividend, objAssetClass.Number, strCode, False, False, Decimal.Zero, "", Me.SelectedBank.GLAccountNumber)
        ElseIf ArgObjDivTrans.Type = EnuTransType.DS Then
            objDividend = New Dividend(ArgObjDivTrans.TransactionDate, DividendDistributionType.Distribution, objAssetClass.Number, strCode, False, False, Decimal.Zero, "", Me.SelectedBank.GLAccountNumber)
        End If
        For Each ObjAsset As Asset In objFinancialBlock.Assets
            objDividend.AssetIDs.Add(ObjAsset.ID)
        Next

        If ArgObjDivTrans.Type = EnuTransType.DV Then
            ComponentLine = New ComponentLine("Dividend Received", Me.SelectedDividendAccount.Number, False, ArgObjDivTrans.TotalValue)
        ElseIf ArgObjDivTrans.Type = EnuTransType.DS Then
            ComponentLine = New ComponentLine("Distribution Received", Me.SelectedDistributionAccount.Number, False, ArgObjDivTrans.TotalValue)
        End If

        If Not ComponentLine Is Nothing Then objDividend.ComponentLines.Add(ComponentLine)
        Dim DividendID As String = GlobalValues.CurrentEntity.DividendCollection.Add(objDividend).ID
        Dim objBank As BankAccount = SelectedBank
        Dim objTransaction As New Transaction()
        ' The bank ID ties the receipt to the bank account. The debit line below uses the same
        ' bank's ledger account number.
        objTransaction.BankAccountID = objBank.ID
        objTransaction.DateCreated = Today
        objTransaction.DateMarked = ArgObjDivTrans.TransactionDate
        objTransaction.DividendTagID = DividendID

        If objDividend.DividendDistributionType = DividendDistributionType.Dividend Then
            objTransaction.Memo = objTransaction.Memo & vbNewLine & "Dividend received from " & objFinancialBlock.Code & " on " & objTransaction.DateMarked.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
        Else
            objTransaction.Memo = objTransaction.Memo & vbNewLine & "Distribution received from " & objFinancialBlock.Code & " on " & objTransaction.DateMarked.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
        End If

        objTransaction.PaymentReceiptJournalType = objDividend.DividendDistributionType.ToString
        objTransaction.Type = TransactionType.CashReceipt
        If ArgObjDivTrans.Type = EnuTransType.DV Then
            ' Example: a 250.00 dividend gives a 250.00 credit to the dividend income account and
            ' a 250.00 debit to the bank's ledger account.
            ObjDividendTaggedLedgerEntryLine = New LineItem(Me.SelectedDividendAccount.Number, ArgObjDivTrans.TotalValue, LineItemType.Credit, objDividend.AssetIDs, "", "", False, False)
        ElseIf ArgObjDivTrans.Type = EnuTransType.DS Then
            ObjDividendTaggedLedgerEntryLine = New LineItem(Me.SelectedDistributionAccount.Number, ArgObjDivTrans.TotalValue, LineItemType.Credit, objDividend.AssetIDs, "", "", False, False)
        End If
        objTransaction.LineItems.Add(ObjDividendTaggedLedgerEntryLine)
        ObjLedgerEntryLine = New LineItem(Me.SelectedBank.GLAccountNumber, ArgObjDivTrans.TotalValue, LineItemType.Debit, Nothing, "", "", False, False)
        objTransaction.LineItems.Add(ObjLedgerEntryLine)

        Return objTransaction
    End Function


    ''' <summary>
    ''' Copies the form's choices into the run's properties and builds GroupedList. It returns
    ''' False, after a message, when the allocation total is not 0 or 100, when no currency is
    ''' chosen, or when no asset class is chosen. Optional pickers left empty leave their property
    ''' Nothing.
    ''' </summary>
    Private Function ValidateSettings() As Boolean
        ' The placeholder strings at the top of the combos fail the type test, which is how "none"
        ' is expressed.
        If Me.cboBankAccount.SelectedItem IsNot Nothing AndAlso TypeOf (Me.cboBankAccount.SelectedItem) Is BankAccount Then
            Me.SelectedBank = CType(Me.cboBankAccount.SelectedItem, BankAccount)
        End If

        If Me.cboExchange.SelectedItem IsNot Nothing AndAlso TypeOf (Me.cboExchange.SelectedItem) Is Exchange Then
            Me.SelectedExchange = CType(Me.cboExchange.SelectedItem, Exchange)
        End If

        If Me.cmbDefaultRule.SelectedItem IsNot Nothing AndAlso TypeOf (Me.cmbDefaultRule.SelectedItem) Is CapitalGainRule Then
            Me.SelectedCapGainRule = CType(Me.cmbDefaultRule.SelectedItem, CapitalGainRule)
        End If


        Me.AssetAllocationList = New ArrayList
        For Each AllocationPercentageLine As AllocationPercentageLine In Me.pnlAssetAllocation.Controls
            ' CDec uses the current culture. AllocationChaged resets text it cannot parse to
            ' "0.00" before this point is reached.
            Me.AssetAllocationList.Add(New AssetAllocationUnit(AllocationPercentageLine.lblAllocationCategoryName.Text, CDec(AllocationPercentageLine.vtxPercentage.Text)))
        Next
        If Not Me.aclIncome.Account Is Nothing Then
            Me.SelectedDividendAccount = Me.aclIncome.Account
        End If
        If Not Me.AclDistribution.Account Is Nothing Then
            Me.SelectedDistributionAccount = Me.AclDistribution.Account
        End If
        If Not Me.AclDividendReinvest.Account Is Nothing Then
            Me.SelectedDividendReinvestAccount = Me.AclDividendReinvest.Account
        End If
        If Not Me.AclDistributionReinvest.Account Is Nothing Then
            Me.SelectedDistributionReinvestAccount = Me.AclDistributionReinvest.Account
        End If

        ' The total must be 0 or 100.
        If CDec(Me.txtTotal.Text) <> 0D AndAlso CDec(Me.txtTotal.Text) <> 100D Then
            MessageBox.Show("Total percentage allocated must either be 0 or 100. Please re-allocate and try again.")
            Return False
        End If

        If Me.cmbBaseCurrency.SelectedItem.ToString.Equals("-- Select --") = False Then
            ' Items have the form "CODE - Name" from LoadCurrencyList, so the first three
            ' characters are the currency code.
            Me.SelectedCurrency = Me.cmbBaseCurrency.SelectedItem.ToString.Substring(0, 3)
        Else
            MessageBox.Show("Currency of Date file is a required field, please select a valid currency.", "Currency Not Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Opens the currency list so the user can pick a currency straight away.
            Me.cmbBaseCurrency.DroppedDown = True
            Return False
        End If

        Me.AddBusinessCard = Me.ChkAddBusinessCard.Checked

        ' Runs before the asset class check below. When that check fails, GroupedList is built but
        ' no import starts.
        Me.GetMergedArrayList()

        If Me.cboAssetClass.SelectedItem IsNot Nothing AndAlso TypeOf (Me.cboAssetClass.SelectedItem) Is AssetClass Then
            Me.AssetClassNumber = CType(Me.cboAssetClass.SelectedItem, AssetClass).Number
            Return True
        Else
            MessageBox.Show("Asset Class is a required field, please select a valid asset class.", "Asset Class Not Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

    End Function


    ''' <summary>
    ''' Sums every percentage row into the total box on each keystroke. Text that cannot be parsed
    ''' is reset to "0.00", which raises TextChanged again and reruns this sum. The outer pass
    ''' counts nothing for that row, so both passes give the same total.
    ''' </summary>
    Private Sub AllocationChaged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim localtxtTotalpercent As Decimal = 0
        For Each AllocationPercentageLine As AllocationPercentageLine In Me.pnlAssetAllocation.Controls
            Try
                localtxtTotalpercent = localtxtTotalpercent + CDec(AllocationPercentageLine.vtxPercentage.Text)
            Catch ex As Exception
                AllocationPercentageLine.vtxPercentage.Text = "0.00"
            End Try
        Next
        ' The Decimal becomes text in the current culture. Decimal addition keeps its scale, so
        ' 40.00 plus 60.00 shows "100.00", which ValidateSettings reads as 100.
        Me.txtTotal.Text = localtxtTotalpercent
    End Sub


    Private Sub LoadBankAccounts()
        Me.cboBankAccount.Items.Clear()
        Dim objPrimary As BankAccount = Nothing

        ' Lists every bank account and remembers the primary one. If several are marked primary,
        ' the last one in the collection is selected.
        For Each name As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
            If name.IsPrimary Then
                objPrimary = name
            End If
            Me.cboBankAccount.Items.Add(name)
        Next

        ' With no primary account, the first account is selected. The list has no placeholder, so
        ' a bank is always chosen when any exist.
        If Not objPrimary Is Nothing Then
            Me.cboBankAccount.SelectedItem = objPrimary
        ElseIf Me.cboBankAccount.Items.Count > 0 Then
            Me.cboBankAccount.SelectedIndex = 0
        End If
    End Sub

    Private Sub LoadExchanges()
        Me.cboExchange.Items.Clear()
        ' "-- None --" is selected by default. A run with no exchange creates unlisted lots with
        ' an empty exchange ID in CreateItem.
        Me.cboExchange.Items.Add("-- None --")

        Dim objArrExchange As New ArrayList
        For Each name As Exchange In GlobalValues.CurrentEntity.ExchangeCollection.Items
            objArrExchange.Add(name)
        Next

        ' ArrayList.Sort without a comparer uses the elements' own IComparable implementation.
        objArrExchange.Sort()
        For Each exchange As Exchange In objArrExchange
            Me.cboExchange.Items.Add(exchange)
        Next

        Me.cboExchange.SelectedIndex = 0
    End Sub

    Private Sub LoadAssetClasses()
        Me.cboAssetClass.Items.Clear()
        Me.cboAssetClass.Items.Add("-- Select --")

        For Each name As AssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
            ' Only financial asset classes that are not marked Undefined can be imported into.
            If name.IsFinancial AndAlso Not name.Undefined Then
                Me.cboAssetClass.Items.Add(name)
            End If
        Next

        Me.cboAssetClass.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Picks the lots to sell. One lot is sold directly. When the sale equals everything held on
    ''' the date, every lot is sold whole. Any other split opens a form where the user chooses lots.
    ''' With no lot holding units nothing is recorded and no memo line is written.
    ''' </summary>
    Private Sub ProcessSingleSale(ByVal ArgObjTrans As TransactionImportExport)
        Dim arrAllassets As New ArrayList
        ' Looks across every asset class for lots with this code that hold units on the sale date.
        arrAllassets.AddRange(Me.GetAllAssetsWithSameCode(ArgObjTrans.Code, ArgObjTrans.TransactionDate))
        If arrAllassets.Count = 1 Then
            ArgObjTrans.Memo &= "Only one asset to select from; sale was processed without any user interaction" & vbNewLine
            Me.CreateSale(ArgObjTrans, arrAllassets)
        ElseIf arrAllassets.Count > 1 Then
            ' Example: lots holding 100 and 300 units. A sale of 400 sells both whole without
            ' asking; a sale of 250 opens the selection form.
            If ArgObjTrans.Quantity = Me.GetTotalUnitsOwned(arrAllassets, ArgObjTrans.TransactionDate) Then
                ArgObjTrans.Memo &= "All holdings sold; sale was processed without any user interaction" & vbNewLine
                Me.CreateSale(ArgObjTrans, arrAllassets)
            Else
                Me.FrmPrg.HideProgress()
                Dim FrmSellImportTransaction As New FrmSellImportTransaction
                ' The form receives the row, the rule and the bank, and is told the asset class.
                ' What it records is up to that form.
                FrmSellImportTransaction.SetSelectedValues(ArgObjTrans, Me.SelectedCapGainRule, Me.SelectedBank)
                FrmSellImportTransaction.AssetClassNumber = Me.AssetClassNumber
                ArgObjTrans.Memo &= "Sale was processed with user interaction. User selected assets to be sold." & vbNewLine
                If FrmSellImportTransaction.ShowDialog = Windows.Forms.DialogResult.OK Then
                End If
                Me.FrmPrg.ShowProgress()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Works out one lot's share of a sale. The net price per unit is compared with the lot's cost
    ''' base, and the rule, if any, splits the profit. The result is returned as a sale line.
    ''' Nothing is stored here.
    ''' </summary>
    Private Function Calculate(ByVal ArgImportTrans As TransactionImportExport, ByVal ArgFinAsset As FinancialBase, ByVal ArgTotalQtySold As Decimal) As SaleRecordInnerLine

        ' Net proceeds per unit: price less brokerage spread over the row's whole quantity.
        ' Example: price 3.00, brokerage 20.00 and 400 units give 2.95. A zero quantity raises
        ' DivideByZeroException.
        Dim CostOfSale As Decimal = ArgImportTrans.Price - (ArgImportTrans.Brokerage / ArgImportTrans.Quantity)
        ' Example: a net 2.95 against a cost base of 2.525 on 400 units gives (2.95 - 2.525) x 400
        ' = 170.00.
        Dim TotalProfit As Decimal = ((CostOfSale - ArgFinAsset.CostBasePerUnit) * ArgTotalQtySold)
        Dim CapGainsLoss As Decimal
        Dim TotalTaxLoss As Decimal = 0
        Dim NonTaxableProfitLoss As Decimal = 0
        CapGainsLoss = TotalProfit

        Dim SrLine As New SaleRecordInnerLine

        Dim ObjCapGainRule As CapitalGainRule = Me.SelectedCapGainRule
        If Not ObjCapGainRule Is Nothing Then
            ' The rule receives the lot ID, the cost base and the gross Price, not the net figure.
            ' Its per-unit result is multiplied by the units sold, and the rest of the profit is
            ' non-taxable. Example: 0.2125 per unit on 400 units gives 85.00 taxable and 85.00
            ' non-taxable.
            TotalTaxLoss = ObjCapGainRule.CalculateTaxablePerUnit(ArgFinAsset.ID, ArgFinAsset.CostBasePerUnit, ArgImportTrans.Price) * ArgTotalQtySold
            NonTaxableProfitLoss = TotalProfit - TotalTaxLoss
        Else
            ' With no rule, the whole 170.00 is taxable and nothing is non-taxable.
            TotalTaxLoss = TotalProfit
            NonTaxableProfitLoss = 0
        End If

        ' In both branches the two parts add back up to the profit worked out above.
        CapGainsLoss = TotalTaxLoss + NonTaxableProfitLoss
        TotalProfit = CapGainsLoss
        SrLine.AssetID = ArgFinAsset.ID
        SrLine.CostBase = ArgFinAsset.CostBasePerUnit
        SrLine.NonTaxableProfitLossAmount = NonTaxableProfitLoss
        ' The lot's indexer gives the units held on the sale date. CreateSale calls this method
        ' before it deducts the sold units, so the value is the holding before the sale.
        SrLine.NumberOfUnitsHeldBeforeSale = ArgFinAsset(ArgImportTrans.TransactionDate)
        SrLine.NumberOfUnitsSold = ArgTotalQtySold


        SrLine.ProfitTotal = TotalProfit
        If Not ObjCapGainRule Is Nothing Then SrLine.RuleId = ObjCapGainRule.ID
        SrLine.TaxableProfitLossAmount = TotalTaxLoss
        Return SrLine
    End Function

    ''' <summary>
    ''' A match needs the same asset class, code, sale date, brokerage, gross price per unit and
    ''' total units. These are the fields CreateSale stores from the grouped row.
    ''' </summary>
    Private Function CheckDuplicateSale(ByVal ArgItmTrans As TransactionImportExport) As Boolean
        For Each ObjSaleRecord As SaleRecord In GlobalValues.CurrentEntity.SaleRecordCollection.Items
            If ObjSaleRecord.AssetClassNumber.Equals(Me.AssetClassNumber) AndAlso ObjSaleRecord.AssetCode.Equals(ArgItmTrans.Code) AndAlso ObjSaleRecord.SaleDate = ArgItmTrans.TransactionDate AndAlso ObjSaleRecord.CostOfSaleExTax = ArgItmTrans.Brokerage AndAlso ObjSaleRecord.SalePricePerUnit = ArgItmTrans.Price AndAlso ObjSaleRecord.TotalNumberOfUnitsSold = ArgItmTrans.Quantity Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Builds a SaleRecord with one line per lot. It adds up the gains, creates and processes a
    ''' journal when the date is in the period, deducts the sold units from each lot and then stores
    ''' the record.
    ''' </summary>
    Private Sub CreateSale(ByVal ArgSaleTrans As TransactionImportExport, ByVal ArgArrAllAssets As ArrayList)
        Dim ObjSaleRecord As New SaleRecord
        ObjSaleRecord.AssetClassNumber = Me.AssetClassNumber
        ObjSaleRecord.AssetCode = ArgSaleTrans.Code
        ' Used only for the proceeds shown in the memo. The record itself stores the gross price.
        Dim SalePricePerUnit As Decimal = ArgSaleTrans.Price - (ArgSaleTrans.Brokerage / ArgSaleTrans.Quantity)
        For Each ObjAsset As FinancialBase In ArgArrAllAssets
            Dim ObjSrLine As New SaleRecordInnerLine
            ' A single lot sells the row's full quantity. With several lots, which happens only
            ' when the quantity equals the total held, each lot sells its whole holding on the
            ' date.
            If ArgArrAllAssets.Count = 1 Then
                ObjSrLine = Calculate(ArgSaleTrans, ObjAsset, ArgSaleTrans.Quantity)
            ElseIf ArgArrAllAssets.Count > 1 Then
                ObjSrLine = Calculate(ArgSaleTrans, ObjAsset, ObjAsset(ArgSaleTrans.TransactionDate))
            End If
            ObjSaleRecord.InnerLines.Add(ObjSrLine)
            ' Example memo figure: 400 units at a net 2.95 show proceeds of 1,180.00. The lot is
            ' treated as a FinancialStandard to read its purchase date.
            ArgSaleTrans.Memo &= ObjSrLine.NumberOfUnitsSold & " units of " & ObjAsset.Code & " @ " & CType(ObjAsset, FinancialStandard).PurchaseDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & " sold for: " & Utilities.FormatAsLocalCurrency(ObjSrLine.NumberOfUnitsSold * SalePricePerUnit, 2) & ", Assesable Capital Gain: " & Utilities.FormatAsLocalCurrency(ObjSrLine.TaxableProfitLossAmount, 2) & ", Non Assessable Capital Gain: " & Utilities.FormatAsLocalCurrency(ObjSrLine.NonTaxableProfitLossAmount, 2) & vbNewLine
        Next
        Dim CapitalGainLoss As Decimal = 0
        Dim CapGainLossNonTaxable As Decimal = 0
        Dim CapGainLossTaxable As Decimal = 0
        ' The record's totals are the sums over its lines.
        For Each ObjSrLine As SaleRecordInnerLine In ObjSaleRecord.InnerLines
            CapitalGainLoss = CapitalGainLoss + ObjSrLine.ProfitTotal
            CapGainLossTaxable = CapGainLossTaxable + ObjSrLine.TaxableProfitLossAmount
            CapGainLossNonTaxable = CapGainLossNonTaxable + ObjSrLine.NonTaxableProfitLossAmount
        Next

        ObjSaleRecord.CapGainLossNonTaxable = CapGainLossNonTaxable
        ObjSaleRecord.CapGainLossTaxable = CapGainLossTaxable
        ObjSaleRecord.CapitalGainLossTotal = CapitalGainLoss
        ' The gross price, summed brokerage and total units are stored here so CheckDuplicateSale
        ' can match a repeat import. Tax on the sale is recorded as zero.
        ObjSaleRecord.CostOfSaleExTax = ArgSaleTrans.Brokerage
        ObjSaleRecord.SaleDate = ArgSaleTrans.TransactionDate
        ObjSaleRecord.SalePricePerUnit = ArgSaleTrans.Price
        ObjSaleRecord.TotalTaxOnSale = Decimal.Zero
        ObjSaleRecord.ExpensedTaxAmountOnCostOfSale = Decimal.Zero
        ObjSaleRecord.PaidTaxAmountOnCostOfSale = Decimal.Zero
        ObjSaleRecord.TaxIDOnCostOfSale = ""
        ObjSaleRecord.TotalNumberOfUnitsSold = ArgSaleTrans.Quantity

        ' Depends on SelectedBank being set.
        ObjSaleRecord.BankAccountID = Me.SelectedBank.ID

        ' Unlike purchases and dividends, a sale dated on EndOfPeriod itself is included. A sale
        ' outside the period gets no journal but still reduces holdings and is still recorded.
        If ArgSaleTrans.TransactionDate >= GlobalValues.CurrentEntity.StartOfPeriod And ArgSaleTrans.TransactionDate <= GlobalValues.CurrentEntity.EndOfPeriod Then
            ' CreateJournal can return Nothing. In that case the record keeps an empty
            ' TransactionID.
            Dim objTransaction As Transaction = SaleTransactionCreator.CreateJournal(ObjSaleRecord)
            If Not objTransaction Is Nothing Then
                If Not objTransaction.Process Then
                End If
                ObjSaleRecord.TransactionID = objTransaction.ID
            Else
                ObjSaleRecord.TransactionID = ""
            End If
        Else
            Me.PreviousTransaction = True
            ArgSaleTrans.Memo &= "Sale occured in pervious financial year, hence no General Journal created"
            ArgSaleTrans.Memo &= vbNewLine & "It's impact reflected in the Opening Balance Transaction's calculated figures."
        End If

        ' Units are deducted after the journal step and for every lot, whether a journal was made
        ' or not. Example: a lot holding 300 on the sale date that sells 300 is left holding 0.
        For Each ObjSrLine As SaleRecordInnerLine In ObjSaleRecord.InnerLines
            Dim assetobj As FinancialBase = GlobalValues.CurrentEntity.AssetCollection.GetObjectById(ObjSrLine.AssetID)
            assetobj.Item(ObjSaleRecord.SaleDate) = assetobj.Item(ObjSaleRecord.SaleDate) - ObjSrLine.NumberOfUnitsSold
        Next

        ' The record is added last. Later rows in the same run, and later imports, are checked
        ' against it by CheckDuplicateSale.
        GlobalValues.CurrentEntity.SaleRecordCollection.Add(ObjSaleRecord)
    End Sub


    ''' <summary>
    ''' Adds up the units each lot holds on the given date through its indexer.
    ''' </summary>
    Private Function GetTotalUnitsOwned(ByVal ArgAssetList As ArrayList, ByVal ArgDate As Date) As Decimal
        Dim totalquantity As Decimal = 0
        For Each ObjFinCode As FinancialBase In ArgAssetList
            totalquantity = totalquantity + ObjFinCode.Item(ArgDate)
        Next
        Return totalquantity
    End Function


    ''' <summary>
    ''' Code matching uses String.Equals, so it is case-sensitive. Lots holding zero units on the
    ''' date are left out.
    ''' </summary>
    Private Function GetAllAssetsWithSameCode(ByVal ArgCode As String, ByVal ArgDate As Date) As ArrayList
        Dim ObjAllAssets As New ArrayList
        For Each ObjAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
            If TypeOf (ObjAsset) Is FinancialBase AndAlso CType(ObjAsset, FinancialBase).Code.Equals(ArgCode) AndAlso CType(ObjAsset, FinancialBase).Item(ArgDate) > 0 Then
                ObjAllAssets.Add(ObjAsset)
            End If
        Next
        Return ObjAllAssets
    End Function


    ''' <summary>
    ''' Merges SELL rows that share a code, a trade date and a price into one row. Quantity, total
    ''' value and brokerage are summed, and the original rows are kept in the merged row's
    ''' GroupedList. With no sales it returns an empty table.
    ''' </summary>
    Private Function GroupSaleTransaction() As Hashtable
        Dim ArrTransactionList As New ArrayList
        Dim ObjtransExport, ObjTempTransExport, ObjNewgroupedTransExport As TransactionImportExport
        If Me.ImportedTrans.ContainsKey(EnuTransType.SELL) Then
            ArrTransactionList.AddRange(CType(Me.ImportedTrans.Item(EnuTransType.SELL), ArrayList))
        End If
        Dim newHasttable As New Hashtable
        If ArrTransactionList.Count <> 0 Then
            For Each ObjtransExport In ArrTransactionList
                ' The key is the code, the date's string and the price's string. Prices that
                ' differ only in trailing zeros, such as 2.5 and 2.50, give different keys and
                ' stay in separate groups.
                If newHasttable.ContainsKey(ObjtransExport.Code & " - " & ObjtransExport.TransactionDate.ToString & " - " & ObjtransExport.Price) Then
                    ObjTempTransExport = CType(newHasttable.Item(ObjtransExport.Code & " - " & ObjtransExport.TransactionDate.ToString & " - " & ObjtransExport.Price), TransactionImportExport)
                    ' Example: two sales of the same code at 3.00 on one day, of 100 and 300 units
                    ' with brokerage 10.00 and 15.00, become one row of 400 units with brokerage
                    ' 25.00.
                    ObjTempTransExport.Quantity = ObjTempTransExport.Quantity + ObjtransExport.Quantity
                    ObjTempTransExport.TotalValue = ObjTempTransExport.TotalValue + ObjtransExport.TotalValue
                    ObjTempTransExport.Brokerage = ObjTempTransExport.Brokerage + ObjtransExport.Brokerage

                    newHasttable.Remove(ObjtransExport.Code & " - " & ObjtransExport.TransactionDate.ToString & " - " & ObjtransExport.Price)
                    newHasttable.Add(ObjtransExport.Code & " - " & ObjtransExport.TransactionDate.ToString & " - " & ObjtransExport.Price, ObjTempTransExport)
                    ObjTempTransExport.GroupedList.Add(ObjtransExport)
                Else
                    ' A new object is built so that summing into it never changes the imported
                    ' row. The first original row starts its GroupedList.
                    ObjNewgroupedTransExport = New TransactionImportExport(ObjtransExport.Code, ObjtransExport.TotalValue, ObjtransExport.Quantity, ObjtransExport.Price, ObjtransExport.Brokerage, ObjtransExport.TransactionDate, ObjtransExport.Type.ToString, ObjtransExport.DtTransCompDate)
                    newHasttable.Add(ObjtransExport.Code & " - " & ObjtransExport.TransactionDate.ToString & " - " & ObjtransExport.Price, ObjNewgroupedTransExport)
                    ObjNewgroupedTransExport.GroupedList = New ArrayList
                    ObjNewgroupedTransExport.GroupedList.Add(ObjtransExport)
                End If
            Next
            Return newHasttable
        Else
            Return newHasttable
        End If


    End Function

    ''' <summary>
    ''' Same grouping as GroupSaleTransaction, applied to BUY rows. Each resulting row becomes one
    ''' asset lot, so two fills at one price on one day produce a single lot.
    ''' </summary>
    Private Function GroupPurchaseTransaction() As Hashtable
        Dim ArrTransactionList As New ArrayList
        Dim ObjtransExport, ObjTempTransExport, ObjNewgroupedTransExport As TransactionImportExport
        If Me.ImportedTrans.ContainsKey(EnuTransType.BUY) Then
            ArrTransactionList.AddRange(CType(Me.ImportedTrans.Item(EnuTransType.BUY), ArrayList))
        End If
        Dim newHasttable As New Hashtable
        If ArrTransactionList.Count <> 0 Then
            For Each ObjtransExport In ArrTransactionList
                If newHasttable.ContainsKey(ObjtransExport.Code & " - " & ObjtransExport.TransactionDate.ToString & " - " & ObjtransExport.Price) Then
                    ObjTempTransExport = CType(newHasttable.Item(ObjtransExport.Code & " - " & ObjtransExport.TransactionDate.ToString & " - " & ObjtransExport.Price), TransactionImportExport)
                    ObjTempTransExport.Quantity = ObjTempTransExport.Quantity + ObjtransExport.Quantity
                    ObjTempTransExport.TotalValue = ObjTempTransExport.TotalValue + ObjtransExport.TotalValue
                    ObjTempTransExport.Brokerage = ObjTempTransExport.Brokerage + ObjtransExport.Brokerage

                    newHasttable.Remove(ObjtransExport.Code & " - " & ObjtransExport.TransactionDate.ToString & " - " & ObjtransExport.Price)
                    newHasttable.Add(ObjtransExport.Code & " - " & ObjtransExport.TransactionDate.ToString & " - " & ObjtransExport.Price, ObjTempTransExport)
                    ObjTempTransExport.GroupedList.Add(ObjtransExport)

                Else

                    ObjNewgroupedTransExport = New TransactionImportExport(ObjtransExport.Code, ObjtransExport.TotalValue, ObjtransExport.Quantity, ObjtransExport.Price, ObjtransExport.Brokerage, ObjtransExport.TransactionDate, ObjtransExport.Type.ToString, ObjtransExport.DtTransCompDate)
                    newHasttable.Add(ObjtransExport.Code & " - " & ObjtransExport.TransactionDate.ToString & " - " & ObjtransExport.Price, ObjNewgroupedTransExport)
                    ObjNewgroupedTransExport.GroupedList = New ArrayList
                    ObjNewgroupedTransExport.GroupedList.Add(ObjtransExport)
                End If
            Next
            Return newHasttable
        Else
            Return newHasttable
        End If

    End Function


    ''' <summary>
    ''' Creates the lot and its sub-account for a purchase in every case. Only purchases dated from
    ''' StartOfPeriod up to, but not including, EndOfPeriod also get a purchase journal. Earlier or
    ''' later ones are flagged for opening balances.
    ''' </summary>
    Private Sub ProcessSinglePurchase(ByVal ArgObjTrans As TransactionImportExport)
        Dim objAccount As Account
        Dim NewItem As FinancialStandard = CreateItem(ArgObjTrans)

        ' The capitalized cost per unit comes from CreateItem as total value divided by quantity.
        ArgObjTrans.Memo &= "A purchase of " & ArgObjTrans.Quantity & " units of " & ArgObjTrans.Code & " with a capitalized per unit cost of: " & Utilities.FormatAsLocalCurrency(NewItem.CostBasePerUnit, 2) & vbNewLine

        Dim ObjAsset As FinancialStandard = GlobalValues.CurrentEntity.AssetCollection.Add(NewItem)
        ObjAsset.RevaluationCollection.AssetID = ObjAsset.ID
        ObjAsset.RevaluationCollection.AddRevaluation(New Revaluation(ObjAsset.PurchaseDate, ObjAsset, ObjAsset.CostPerUnit, Nothing))

        ArgObjTrans.Memo &= "'" & ObjAsset.Code & " @ " & ObjAsset.PurchaseDate & "' was successfully created with ID number: " & ObjAsset.ID & ", and added to Asset Class: " & GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(Me.AssetClassNumber).ToString & vbNewLine

        ' The sub-account number uses the same "class account - lot ID" form as in
        ' CreateDividendReInvestmentTransaction.
        Dim AccountNumber As String = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(Me.AssetClassNumber).GLAccountNumber & " - " & ObjAsset.ID
        objAccount = New Account(AccountNumber, "", ObjAsset.ToString(), AccountType.Asset, False, Nothing, ObjAsset, Nothing, GlobalValues.CurrentEntity.AccountCollection.GetAccount(GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(Me.AssetClassNumber).GLAccountNumber), True, False)
        ObjAsset.AccountNumber = AccountNumber
        GlobalValues.CurrentEntity.AccountCollection.Add(objAccount)

        If ArgObjTrans.TransactionDate >= GlobalValues.CurrentEntity.StartOfPeriod AndAlso ArgObjTrans.TransactionDate < GlobalValues.CurrentEntity.EndOfPeriod Then
            Dim VarTransactionsType As TransactionType
            VarTransactionsType = TransactionType.GeneralJournal
            Try
                ' An exception here is shown to the user, but the lot and its account stay in the
                ' entity.
                AssetPurchaseHelper.CreatePurchaseTransaction(VarTransactionsType, ObjAsset, Me.SelectedBank, False)
            Catch ex As Exception
                MessageBox.Show(ex.ToString())
            End Try
        Else
            Me.PreviousTransaction = True
            ArgObjTrans.Memo &= "Purchase date is in previous financial year, hence listed for Opening Balances."
        End If

        ' The card check runs whether or not a journal was made.
        If Me.AddBusinessCard Then
            Me.ProcessBusinessCard(ObjAsset.Code)
        End If

    End Sub

    ''' <summary>
    ''' Adds a company card named after the code unless the code is on the entity's do-not-prompt
    ''' list. Nothing happens when that list is Nothing. An existing business card whose card name
    ''' or company name equals the code, compared case-sensitively, also prevents a new card.
    ''' </summary>
    Private Sub ProcessBusinessCard(ByVal ArgFinCode As String)
        Dim BusinessCardExists As Boolean = False
        If Not GlobalValues.CurrentEntity.DoNotPromptCodes Is Nothing AndAlso Not GlobalValues.CurrentEntity.DoNotPromptCodes.Contains(ArgFinCode) Then
            For Each business As BusinessCard In GlobalValues.CurrentEntity.BusinessCardCollection.Items
                If business.CardType = BusinessCardType.Business AndAlso (business.CardName.Equals(ArgFinCode) OrElse (Not CType(business, Company).CompanyName Is Nothing AndAlso CType(business, Company).CompanyName.Equals(ArgFinCode))) Then
                    BusinessCardExists = True
                    Exit For
                End If
            Next
            If Not BusinessCardExists Then
                Dim bc As New Company(ArgFinCode, ArgFinCode)
                GlobalValues.CurrentEntity.BusinessCardCollection.Add(bc)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Turns one import row into a new, unsaved lot for the run's asset class. It sets the
    ''' exchange, the purchase type from the row type, the names from the code, the allocations, the
    ''' costs and the opening ownership. The caller adds the lot to the entity.
    ''' </summary>
    Private Function CreateItem(ByVal ArgImportTransaction As TransactionImportExport) As FinancialStandard
        Dim NewFinancialStandard As New FinancialStandard(Me.AssetClassNumber, True)
        NewFinancialStandard.AssetClassNumber = Me.AssetClassNumber
        If Not Me.SelectedExchange Is Nothing Then
            NewFinancialStandard.ExchangeID = Me.SelectedExchange.ID
            NewFinancialStandard.Listed = True
        Else
            NewFinancialStandard.ExchangeID = ""
            NewFinancialStandard.Listed = False
        End If

        ' Only BUY, DVR and DSR rows reach this method. Any other type would keep the
        ' constructor's purchase type.
        If ArgImportTransaction.Type = EnuTransType.BUY Then
            NewFinancialStandard.PurchaseType = FinancialStandardPurchaseType.NewPurchase
        ElseIf ArgImportTransaction.Type = EnuTransType.DVR Then
            NewFinancialStandard.PurchaseType = FinancialStandardPurchaseType.DividendReinvestment
        ElseIf ArgImportTransaction.Type = EnuTransType.DSR Then
            NewFinancialStandard.PurchaseType = FinancialStandardPurchaseType.DistributionReinvestment
        End If

        NewFinancialStandard.Code = ArgImportTransaction.Code
        NewFinancialStandard.Name = ArgImportTransaction.Code
        NewFinancialStandard.ShortName = ArgImportTransaction.Code
        NewFinancialStandard.PurchaseDate = ArgImportTransaction.TransactionDate
        NewFinancialStandard.AssetAllocationTable.Clear()
        For Each Au As AssetAllocationUnit In Me.AssetAllocationList
            NewFinancialStandard.AssetAllocationTable.Add(Au)
        Next
        NewFinancialStandard.CostPerUnit = ArgImportTransaction.Price
        NewFinancialStandard.NumberOfUnitsPurchased = ArgImportTransaction.Quantity
        NewFinancialStandard.BrokerageFee = ArgImportTransaction.Brokerage
        ' Example: 400 units with a total value of 1,010.00 give a cost base of 2.525 per unit. A
        ' zero quantity raises DivideByZeroException.
        NewFinancialStandard.CostBasePerUnit = ArgImportTransaction.TotalValue / ArgImportTransaction.Quantity
        NewFinancialStandard.TotalPurchaseCost = ArgImportTransaction.TotalValue
        ' The lot holds all its purchased units from the purchase date. Sales later reduce this
        ' record through the lot's indexer.
        NewFinancialStandard.OwnershipRecord.Add(NewFinancialStandard.PurchaseDate, NewFinancialStandard.NumberOfUnitsPurchased)
        ' Exactly one investor card receives 100 percent ownership. With none or several, the
        ' ownership table is left empty.
        If GlobalValues.CurrentEntity.BusinessCardCollection.InvestorsOnly.Count = 1 Then
            NewFinancialStandard.OwnershipTable.Add(CType(GlobalValues.CurrentEntity.BusinessCardCollection.InvestorsOnly(0), BusinessCard).ID, 100)
        End If
        Return NewFinancialStandard
    End Function


    ''' <summary>
    ''' Compares only lots of the run's asset class that are FinancialStandard objects. A match
    ''' needs the same date, code, quantity, cost per unit and brokerage, the values CreateItem
    ''' copied from a grouped row.
    ''' </summary>
    Private Function CheckDuplicatePurchase(ByVal ArgTrans As TransactionImportExport) As Boolean
        Dim ArrAllAsset As New ArrayList
        ArrAllAsset = GlobalValues.CurrentEntity.AssetCollection.GetAllAssetByClassNumber(Me.AssetClassNumber)
        For Each objAsset As Asset In ArrAllAsset
            If TypeOf (objAsset) Is FinancialStandard Then
                Dim objFinancialStandard As FinancialStandard = CType(objAsset, FinancialStandard)
                If ArgTrans.TransactionDate = objFinancialStandard.PurchaseDate AndAlso ArgTrans.Code.Equals(objFinancialStandard.Code) AndAlso ArgTrans.Quantity = objFinancialStandard.NumberOfUnitsPurchased AndAlso ArgTrans.Price = objFinancialStandard.CostPerUnit AndAlso ArgTrans.Brokerage = objFinancialStandard.BrokerageFee Then
                    Return True
                End If

            End If
        Next
        Return False
    End Function


    ''' <summary>
    ''' Fills every picker once when the form opens. The initial income and reinvestment accounts
    ''' come from the entity's account references, and the currency list comes last and preselects
    ''' the base currency.
    ''' </summary>
    Private Sub FrmImportExportTransactions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Utilities.CascadeHelp(Me, "ImportingData.htm")
        LoadAssetClasses()
        LoadBankAccounts()
        LoadExchanges()
        LoadDefaultCapGainRules()
        LoadAssetAllocationsTable()
        LoadInitialAccount()
        LoadCurrencyList()
    End Sub
#Region "currency list"
    Private Sub LoadCurrencyList()
        ' The loader returns a table from currency code to currency name. The codes are sorted so
        ' the list appears in code order.
        Dim dicCurrencyList As Hashtable = Controller.LoadCurrencyCodes()
        Dim arrSortedList As New ArrayList(dicCurrencyList.Keys)
        arrSortedList.Sort()
        Me.cmbBaseCurrency.Items.Clear()
        Me.cmbBaseCurrency.Items.Add("-- Select --")
        For Each code As String In arrSortedList
            Me.cmbBaseCurrency.Items.Add(code & " - " & dicCurrencyList(code))
        Next
        SelectCurrencyCode(GlobalValues.CurrentEntity.BaseCurrencyCode)
    End Sub

    ''' <summary>
    ''' Falls back to the "-- Select --" placeholder at index 0 when no item starts with the code,
    ''' which makes ValidateSettings ask for a currency.
    ''' </summary>
    Private Sub SelectCurrencyCode(ByVal argCode As String)
        Me.cmbBaseCurrency.SelectedIndex = 0
        For Each item As String In Me.cmbBaseCurrency.Items
            If item.StartsWith(argCode) Then
                Me.cmbBaseCurrency.SelectedItem = item
                Exit For
            End If
        Next
    End Sub
#End Region
    ''' <summary>
    ''' Maps four account reference keys to the pickers: DVR-REC to dividend income, DSR-REC to
    ''' distribution income, DVR-RIN to dividend reinvestment and DSR-RIN to distribution
    ''' reinvestment. A missing key passes String.Empty to the picker.
    ''' </summary>
    Private Sub LoadInitialAccount()
        Dim initial As String = String.Empty
        If GlobalValues.CurrentEntity.AccountReferences.ContainsKey("DVR-REC") Then
            initial = GlobalValues.CurrentEntity.AccountReferences("DVR-REC")
        End If
        Me.aclIncome.SetInitialAccount(initial)
        Me.aclIncome.AccountNumber = initial
        Dim initial2 As String = String.Empty
        If GlobalValues.CurrentEntity.AccountReferences.ContainsKey("DSR-REC") Then
            initial2 = GlobalValues.CurrentEntity.AccountReferences("DSR-REC")
        End If
        Me.AclDistribution.SetInitialAccount(initial2)
        Me.AclDistribution.AccountNumber = initial2
        Dim initial4 As String = String.Empty
        If GlobalValues.CurrentEntity.AccountReferences.ContainsKey("DVR-RIN") Then
            initial4 = GlobalValues.CurrentEntity.AccountReferences("DVR-RIN")
        End If
        Me.AclDividendReinvest.SetInitialAccount(initial4)
        Me.AclDividendReinvest.AccountNumber = initial4
        Dim initial3 As String = String.Empty
        If GlobalValues.CurrentEntity.AccountReferences.ContainsKey("DSR-RIN") Then
            initial3 = GlobalValues.CurrentEntity.AccountReferences("DSR-RIN")
        End If
        Me.AclDistributionReinvest.SetInitialAccount(initial3)
        Me.AclDistributionReinvest.AccountNumber = initial3
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Resets the run state, then validates. Import does nothing until a file has been loaded. A
    ''' file currency that differs from the base currency needs the user's consent, and declining
    ''' ends the click without importing.
    ''' </summary>
    Private Sub BtnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImport.Click
        Me.SetNullSelectedSettings()


        If Not Me.ImportedTrans Is Nothing AndAlso Me.ValidateSettings Then

            If Me.SelectedCurrency.Equals(GlobalValues.CurrentEntity.BaseCurrencyCode) Then
                Me.ImportAllTransactions()
            Else
                If MessageBox.Show("You have selected data file currency as " & Me.SelectedCurrency & " which differs from the base currency of the current Entity." & vbNewLine & "The system will convert this selected currency to base currency during import." & vbNewLine & vbNewLine & "Are you sure you want to go ahead with the conversion?", "Currency Conversion", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Me.ConvertCurrency = True
                    Me.ImportAllTransactions()
                Else
                    Exit Sub
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Saves the entity, lets the user choose whether to back up, and runs the import on a worker
    ''' thread while this thread pumps messages. The Finally block reloads the saved entity after a
    ''' cancel, marks the progress complete and saves again unless this method itself raised an
    ''' error.
    ''' </summary>
    Private Sub ImportAllTransactions()
        Dim blnFailed As Boolean = False
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim tempTestDirectory As DirectoryInfo = New DirectoryInfo(GlobalValues.EntitySourceFolder)
            ' Measured before the save, so the figure reflects the folder as it was before this
            ' run.
            Me.IntBackupSize = FileUtility.GetDirectorySize(tempTestDirectory)
            ' This save produces the file that the Finally block reloads when the run is
            ' cancelled.
            Controller.SaveCurrentEntity(False)
            If Not Me.ChkBackUp.Checked Then
                Dim BlnNoBackUpMessageResult As DialogResult = DialogResult.None


                ' Yes imports without a backup, No backs up first, and Cancel stops before
                ' anything is imported.
                BlnNoBackUpMessageResult = MessageBox.Show("You have selected not to backup Entity files, it is highly recommended that a backup should be made before the Import." & vbCrLf & "Are you sure you don't want to backup your Entity files?" & vbCrLf & vbCrLf & "Click YES if you want to proceed without the backup." & vbCrLf & "Click NO if you want the system to make a backup before Import." & vbCrLf & "Click CANCEL if you want to cancel the whole operation.", "Backup Not Selected", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)


                If BlnNoBackUpMessageResult = DialogResult.Yes Then
                    Me.FrmPrg = New FrmReportProgress("Importing Transactions.....")
                    Me.FrmPrg.UpdateSetMessageValue("Starting...", 0)
                    Me.FrmPrg.HideCancel()
                    ' StartImport sets the same maximum again when it starts.
                    Me.FrmPrg.UpdateSetMaxValue(Me.GroupedList.Count + 3)
                    Me.FrmPrg.Show()
                    Dim importTrrd As New Thread(AddressOf Me.StartImport)
                    importTrrd.IsBackground = True
                    ' A background thread does not keep the process alive on exit.
                    importTrrd.Start()
                    ' The UI thread waits here calling DoEvents. This keeps the form responsive
                    ' and lets the worker's Invoke and progress calls run.
                    While importTrrd.IsAlive
                        Application.DoEvents()
                    End While

                ElseIf BlnNoBackUpMessageResult = DialogResult.No Then
                    Me.BackUpAndImport()

                ElseIf BlnNoBackUpMessageResult = DialogResult.Cancel Then
                    Me.FrmPrg = New FrmReportProgress("Backing Up Entity.....")
                    Exit Sub
                End If
            Else
                Me.BackUpAndImport()
            End If
        Catch ex As Exception
            ' Only exceptions raised on this thread land here. Exceptions on the worker thread are
            ' caught inside StartImport.
            blnFailed = True
            MessageBox.Show(ex.Message, "Import Operation Aborted", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Me.CancelThread Then
                ' Replaces the in-memory entity with the file saved at the start of this method,
                ' discarding everything the cancelled run changed.
                GlobalValues.CurrentEntity = DataController.LoadEntityFromFile(GlobalValues.CurrentEntity.DataFolder & "\" & GlobalValues.EntityFileName)
            End If
            Me.Cursor = Cursors.Default
            If Me.FrmPrg IsNot Nothing Then Me.FrmPrg.UpdateSetComplete()
            ' After a cancel this saves the reloaded entity. Otherwise it stores the imported
            ' changes.
            If Not blnFailed Then Controller.SaveCurrentEntity(False)
        End Try
    End Sub

    ''' <summary>
    ''' Runs StartBackUp on a worker thread, then StartImport on another. Each is waited on with a
    ''' DoEvents loop. The import starts only when the backup was not cancelled and reported
    ''' success.
    ''' </summary>
    Private Sub BackUpAndImport()
        Me.FrmPrg = New FrmReportProgress("Backing Up Entity.....")
        Me.FrmPrg.HideCancel()
        Me.FrmPrg.UpdateSetMessageValue("Starting...", 0)
        Me.FrmPrg.Show()
        ' The bar's maximum comes from the folder size. BackupZipFolder reports the bytes copied
        ' as the progress value.
        Me.FrmPrg.UpdateSetMaxValue(Me.IntBackupSize + 3)

        'Start backup thread
        Dim BackUpthrd As New Thread(AddressOf Me.StartBackUp)
        BackUpthrd.IsBackground = True
        BackUpthrd.Start()
        While BackUpthrd.IsAlive
            Application.DoEvents()
        End While
        If Not Me.CancelThread Then
            If Me.BackupSuccessFull Then
                ' StartImport reuses this progress window and resets its value, task and maximum.
                Dim ImportThrd As New Thread(AddressOf Me.StartImport)
                ImportThrd.IsBackground = True
                ImportThrd.Start()
                While ImportThrd.IsAlive
                    Application.DoEvents()
                End While
            Else
                MessageBox.Show("Backup was unsuccessful, can not proceed with the import", "Import Operation Aborted", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on a worker thread. It makes sure the backup folder exists, zips the entity source
    ''' folder into a name stamped with the current time, and records the outcome in
    ''' BackupSuccessFull.
    ''' </summary>
    Private Sub StartBackUp()
        If Not Me.CancelThread Then
            If Not Directory.Exists(GlobalValues.CurrentEntity.BackupFolder) Then
                Directory.CreateDirectory(GlobalValues.CurrentEntity.BackupFolder)
            End If
        End If

        If Not Me.CancelThread Then
            ' The extension is removed from the entity file name, so "Main.minv" gives "Main".
            ' The day, month, year, hour, minute and second parts are not zero-padded.
            Dim Stamp As Date = Date.Now
            Dim fileName As String = GlobalValues.CurrentEntity.BackupFolder & "\" & Path.GetFileNameWithoutExtension(GlobalValues.EntityFileName) & "-" & Stamp.Day.ToString & "-" & Stamp.Month.ToString & "-" & Stamp.Year.ToString & "-" & Stamp.Hour.ToString & "-" & Stamp.Minute.ToString & "-" & Stamp.Second.ToString & ".zip"
            Dim IsBackUpCompleted As Boolean = Me.BackupZipFolder(New DirectoryInfo(GlobalValues.EntitySourceFolder), fileName)
            If IsBackUpCompleted Then
                Me.FrmPrg.UpdateSetProgress("Backup created successfully...")
                ' LastBackup changes only in memory. It is written to disk by the save at the end
                ' of ImportAllTransactions.
                GlobalValues.CurrentEntity.LastBackup = Today.Date
                Me.BackupSuccessFull = True
            Else
                Me.FrmPrg.UpdateSetProgress("Backup Failed, Aborting...")
                Me.BackupSuccessFull = False
                Me.FrmPrg.UpdateSetComplete()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Zips every file under the folder using the java.util.zip classes. It returns True only after
    ''' all files are written. A cancel or an error returns False, and the partial zip is deleted.
    ''' </summary>
    Public Function BackupZipFolder(ByVal argsDirInfo As DirectoryInfo, ByVal argsZipFileNameWithPath As String) As Boolean
        Dim CompletedOK As Boolean = False
        Dim fsStream As java.io.FileOutputStream = Nothing
        Dim out As java.util.zip.ZipOutputStream = Nothing
        Dim fis As java.io.FileInputStream = Nothing
        Try
            ' Entry names are made relative to the folder's parent, so they begin with the
            ' folder's own name. Example: Parent\Entity\sub\f.dat becomes the entry
            ' Entity\sub\f.dat once the leading backslash is removed.
            Dim SourceDir As String = argsDirInfo.Parent.FullName

            fsStream = New java.io.FileOutputStream(argsZipFileNameWithPath)
            out = New java.util.zip.ZipOutputStream(fsStream)
            Dim sTmpPath As String
            Dim sTmpFile As FileInfo
            Dim sTmpFileName As String
            Dim aryScriptFiles As FileInfo()


            If Not Me.CancelThread Then
                ' Includes files in every subfolder. A cancel before the listing returns False,
                ' and the Finally block removes the new file.
                aryScriptFiles = argsDirInfo.GetFiles("*.*", SearchOption.AllDirectories)
            Else
                Return False
            End If
            Me.FrmPrg.UpdateSetProgress("Creating backup Entity File (*.minv) at " & argsZipFileNameWithPath)
            Dim filelength As Integer = 0
            For Each sTmpFile In aryScriptFiles
                If Not Me.CancelThread Then
                    sTmpPath = sTmpFile.FullName
                    fis = New java.io.FileInputStream(sTmpPath)
                    sTmpFileName = sTmpPath.Substring(SourceDir.Length)
                    If sTmpFileName.StartsWith("\") Then
                        sTmpFileName = sTmpFileName.Substring(1)
                    End If
                    Me.FrmPrg.UpdateSetProgress("Adding " & sTmpFileName)

                    Dim entry As java.util.zip.ZipEntry = New java.util.zip.ZipEntry(sTmpFileName)
                    ' Each file is stored with deflate compression.
                    entry.setMethod(java.util.zip.ZipEntry.DEFLATED)
                    out.putNextEntry(entry)
                    ' A Visual Basic array declared with an upper bound of 1024 holds 1025
                    ' elements. SByte matches Java's signed byte type.
                    Dim buf(1024) As SByte
                    Dim len As Integer = 0
                    System.Console.WriteLine("available  " & fis.available().ToString)
                    While 1
                        If Not Me.CancelThread Then
                            ' The Java stream's read returns -1 at the end of the file, which ends
                            ' the copy loop.
                            len = fis.read(buf, 0, buf.Length)
                            If len = -1 Then
                                Exit While
                            End If
                            out.write(buf, 0, len)
                            ' The byte count runs across all files, not per file. Example:
                            ' 3,145,728 bytes copied display as 3 M Bytes, since the figure is
                            ' divided by 1024 twice and rounded to two places.
                            filelength = filelength + len
                            Dim file As Double
                            file = Math.Round(filelength / 1024 / 1024, 2)
                            Me.FrmPrg.UpdateSetMessageValue("Compressing Data for " & sTmpFileName & " " & file.ToString() & " M Bytes have been copied.", filelength - 1)
                            Application.DoEvents()
                        Else
                            'Cleanup and delete zipfile
                            fsStream.flush()
                            out.close()
                            fsStream.close()
                            out.closeEntry()
                            ' A cancelled backup leaves no partial zip behind.
                            If File.Exists(argsZipFileNameWithPath) Then File.Delete(argsZipFileNameWithPath)
                            Return False
                        End If
                    End While
                    System.Console.WriteLine("intlen " & filelength.ToString())
                    out.flush()
                    out.closeEntry()
                    fis.close()
                    Application.DoEvents()
                Else
                    fsStream.flush()
                    out.close()
                    fsStream.close()
                    out.closeEntry()
                    If File.Exists(argsZipFileNameWithPath) Then File.Delete(argsZipFileNameWithPath)
                    Return False
                End If
            Next
            ' Set before the Finally block runs, so the finished zip is kept.
            CompletedOK = True
            Return CompletedOK
        Catch e As java.lang.Exception
            System.Console.WriteLine(e.ToString & " " & e.StackTrace)
            Return False
        Catch ex As Exception
            System.Console.WriteLine(ex.ToString & " " & ex.StackTrace)
            Return False
        Finally

            If fis IsNot Nothing Then fis.close()
            If fsStream IsNot Nothing Then fsStream.flush()
            If out IsNot Nothing Then out.close()
            If fsStream IsNot Nothing Then fsStream.close()
            If out IsNot Nothing Then out.closeEntry()

            ' After any failure or cancel, the partial file is removed.
            If Not CompletedOK Then
                If File.Exists(argsZipFileNameWithPath) Then File.Delete(argsZipFileNameWithPath)
            End If
        End Try
    End Function

    ''' <summary>
    ''' Builds GroupedList from grouped purchases, grouped sales and copies of the dividend,
    ''' dividend reinvestment, distribution and distribution reinvestment rows, then sorts the whole
    ''' list with TransactionImportExportComparer. The comparer decides the order in which
    ''' StartImport processes rows.
    ''' </summary>
    Private Sub GetMergedArrayList()
        Dim ArrFinalMergedArray As New ArrayList
        Dim newHasttable As New Hashtable
        newHasttable = Me.GroupPurchaseTransaction()
        If newHasttable.Values.Count > 0 Then ArrFinalMergedArray.AddRange(newHasttable.Values)
        newHasttable = Me.GroupSaleTransaction()
        If newHasttable.Values.Count > 0 Then ArrFinalMergedArray.AddRange(newHasttable.Values)
        If Me.ImportedTrans.ContainsKey(EnuTransType.DV) Then ArrFinalMergedArray.AddRange(CopyRows(CType(Me.ImportedTrans.Item(EnuTransType.DV), ArrayList)))
        If Me.ImportedTrans.ContainsKey(EnuTransType.DVR) Then ArrFinalMergedArray.AddRange(CopyRows(CType(Me.ImportedTrans.Item(EnuTransType.DVR), ArrayList)))
        If Me.ImportedTrans.ContainsKey(EnuTransType.DS) Then ArrFinalMergedArray.AddRange(CopyRows(CType(Me.ImportedTrans.Item(EnuTransType.DS), ArrayList)))
        If Me.ImportedTrans.ContainsKey(EnuTransType.DSR) Then ArrFinalMergedArray.AddRange(CopyRows(CType(Me.ImportedTrans.Item(EnuTransType.DSR), ArrayList)))
        ArrFinalMergedArray.Sort(New TransactionImportExportComparer)
        Me.GroupedList = ArrFinalMergedArray

    End Sub

    ''' <summary>
    ''' Makes new row objects with the same values. Memos and currency conversion then change only
    ''' the copies, and a second Import click starts again from unchanged rows.
    ''' </summary>
    Private Function CopyRows(ByVal ArgRows As ArrayList) As ArrayList
        Dim arrCopy As New ArrayList
        For Each objRow As TransactionImportExport In ArgRows
            arrCopy.Add(New TransactionImportExport(objRow.Code, objRow.TotalValue, objRow.Quantity, objRow.Price, objRow.Brokerage, objRow.TransactionDate, objRow.Type.ToString, objRow.DtTransCompDate))
        Next
        Return arrCopy
    End Function
    ''' <summary>
    ''' Get the exchange rate between two currencies.
    ''' </summary>
    ''' <remarks>
    ''' argBaseCurrency should be the currency that the program is currently using (Entity.BaseCurrencyCode). The exchange
    ''' rate found will be from the foreign currency to the base currency.
    ''' </remarks>
    Private Function GetRatesFromWebService(ByVal argDate As Date, ByVal argBaseCurrency As String, ByVal argForeignCurrency As String) As Decimal
        Dim strExchangeRate As String
        Try
            ' The table is filled on the first call of an import and reused for the rest of that
            ' run; SetNullSelectedSettings clears it before each import. The currency arguments
            ' only take effect on that first fill.
            If hshExchangeData Is Nothing OrElse hshExchangeData.Count = 0 Then
                ' Created only when the cache is empty, so one run makes at most one successful
                ' service call.
                Dim objService As New ForeignExchangeService.ForeignExchange
                Dim objParamArray As New List(Of Object)
                objParamArray.Add("SERVICE_USER")
                objParamArray.Add("SERVICE_PASSWORD")
                'Switch order of rates to get rate from foreign currency to base
                objParamArray.Add(argForeignCurrency)
                objParamArray.Add(argBaseCurrency)

                Dim objResult As Object() = objService.GetForeignExchangeList(objParamArray.ToArray)

                ' The result holds an array of dates and an array of rates aligned by index. Index
                ' 0 of each is a status slot, and "False" in both means the server reported an
                ' error.
                Dim objDateArr As Object() = CType(objResult(0), Object())
                Dim objRateArr As Object() = CType(objResult(1), Object())
                If objDateArr(0).ToString.Equals("False") AndAlso objRateArr(0).ToString.Equals("False") Then
                    MessageBox.Show("There was an error retrieving exchange rate data from the server." & vbNewLine & "Import cannot proceed. If the problem persists, please contact ElsaRex support.", "Exchange Rates", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.CancelThread = True
                End If

                hshExchangeData = New Hashtable
                ' Entries start at index 1, after the status slot. Empty entries and the end
                ' marker are skipped.
                For i As Integer = 1 To objDateArr.Length - 1 Step +1
                    If objDateArr(i).ToString <> "" AndAlso objDateArr(i).ToString <> "ENDARRAY" Then
                        Dim strDate As String = objDateArr(i).ToString
                        'rate returned in mm/dd/yyyy format
                        Dim date1 As New Date(CInt(strDate.Substring(6, 4)), _
                                             CInt(strDate.Substring(0, 2)), _
                                             CInt(strDate.Substring(3, 2)))
                        ' CDec parses the rate in the current culture. A date that repeats makes
                        ' Hashtable.Add throw, which ends in the catch below.
                        hshExchangeData.Add(date1, CDec(objRateArr(i)))
                    End If
                Next
            End If

            Dim currentDate As Date = argDate
            strExchangeRate = String.Empty
            Dim mindatereached As Boolean = False
            ' Searches forward one day at a time from argDate for the first date that has a rate.
            ' From today, or from a date past it, without a hit it restarts at argDate and walks back.
            ' Example: with rates only on the 3rd and the 10th, a trade on the 5th takes the
            ' 10th's rate. If the 3rd is the latest rate and today is the 8th, the search goes
            ' from the 5th up to the 8th, then back from the 5th to the 3rd.
            Do
                If hshExchangeData.ContainsKey(currentDate) Then
                    strExchangeRate = hshExchangeData(currentDate).ToString
                    Exit Do
                ElseIf (currentDate >= Today.Date) Or mindatereached Then
                    If Not mindatereached Then
                        mindatereached = True
                        currentDate = argDate
                    End If
                    currentDate = currentDate.Date.AddDays(-1)
                ElseIf currentDate < Today.Date Then
                    currentDate = currentDate.Date.AddDays(1)
                End If
            Loop While strExchangeRate.Equals(String.Empty)
            ' The cached Decimal passes through its string form and is parsed back with the
            ' current culture.
            Return CDec(strExchangeRate)
        Catch ex As Exception
            ' After the message and the cancel flag, the function ends without a Return, so the
            ' caller receives 0. StartImport stops at its next cancel check.
            MessageBox.Show("There was an error obtaining the exchange rates for the currencies you selected. This could be due to a communication error or data may not exist for converting the selected currency." & vbNewLine & vbNewLine & "Import cannot proceed. If the problem persists, please contact ElsaRex support.", "Exchange Rates", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.CancelThread = True
        End Try

    End Function
End Class
