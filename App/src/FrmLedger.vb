' Shows the general ledger for one account over a date range, with or without reversals, in a
' grid, and can print it as a Crystal report. Load and Refresh both rebuild the grid from the
' account number, the two date controls and the checkbox, so AccountNumber should be set before
' the form is shown. The bound table is kept in a field so that grid events can reach the
' underlying row. Print builds a separate dataset and shows the report in its own viewer form.
Imports CrystalDecisions.CrystalReports.Engine

Public Class FrmLedger

    ''' <summary>
    ''' The Start and End getters read the date controls, so these fields hold only the last value
    ''' set through each property.
    ''' </summary>
    Private dteStartDate As Date
    Private dteEndDate As Date
    Private strAccountNumber As String
    Private blnIncludeReversed As Boolean

    ''' <summary>
    ''' Holds the table bound to the grid, so that a grid row index from a cell event can be used
    ''' directly as a DataRow index.
    ''' </summary>
    Private objDataTable As DataTable

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        'set font to GlobalSettings specified font
        Utilities.SetToLocal(Me)

    End Sub

    Private Sub FrmLedger_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'session help file
        Utilities.CascadeHelp(Me, "GeneralLedgerofAccounts.htm")

        ShowLedgerInfo()

    End Sub

    Private Sub ShowLedgerInfo()
        'create datatable
        Dim objLedgerDataTable As LedgerDataTable = New LedgerDataTable
        ' The properties read the current control values, so Refresh picks up any dates or
        ' checkbox changes the user has made.
        dtgDetails.DataSource = objLedgerDataTable.CreateDataTable(Me.AccountNumber, Me.StartDate, Me.EndDate, Me.IncludeReversed)
        objDataTable = CType(Me.dtgDetails.DataSource, DataTable)
        dtgDetails.Refresh()
        ' These column indexes depend on the column order produced by CreateDataTable.
        dtgDetails.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dtgDetails.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Dim objColumn As DataGridViewColumn
        For Each objColumn In Me.dtgDetails.Columns
            ' With sorting turned off, grid rows stay in the same order as objDataTable rows,
            ' which the double-click handler relies on, and the first and last rows stay in place
            ' for bolding.
            objColumn.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        'make the top (opening) row bold
        Dim objRow As DataGridViewRow = dtgDetails.Rows.Item(0)
        ' Assumes at least one row, because Rows.Item(0) throws on an empty grid.
        Dim objCell As DataGridViewCell
        For Each objCell In objRow.Cells
            objCell.Style.Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
        Next

        'make the bottom (closing) row bold.
        Dim objlastRow As DataGridViewRow = dtgDetails.Rows.Item(dtgDetails.Rows.Count - 1)
        Dim objlastCell As DataGridViewCell
        For Each objlastCell In objlastRow.Cells
            objlastCell.Style.Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
        Next

    End Sub


    Public Property StartDate() As Date
        Get
            Return Me.dctStartDate.DateValue
        End Get
        Set(ByVal Value As Date)
            'Record the date value.
            dteStartDate = Value
            Me.dctStartDate.DateValue = Value
        End Set
    End Property

    Public Property EndDate() As Date
        Get
            Return Me.dctEndDate.DateValue
        End Get
        Set(ByVal Value As Date)
            'Record the date value.
            dteEndDate = Value
            Me.dctEndDate.DateValue = Value
        End Set
    End Property

    Public Property AccountNumber() As String
        Get
            Return strAccountNumber
        End Get
        Set(ByVal Value As String)
            strAccountNumber = Value
            ' The label shows the account's ToString from the current entity's collection, not the
            ' raw number.
            Me.lblAccountNumber.Text = GlobalValues.CurrentEntity.AccountCollection.GetAccount(Value).ToString
        End Set
    End Property

    Public Property IncludeReversed() As Boolean
        Get
            Return Me.chkIncludeReversed.Checked
        End Get
        Set(ByVal Value As Boolean)
            blnIncludeReversed = Value
            Me.chkIncludeReversed.Checked = Value
        End Set
    End Property

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ShowLedgerInfo()

    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Create ledger dataset
        Dim sdsLedger As LedgerSet
        sdsLedger = LedgerInfo.CreateDataSet(AccountNumber, StartDate, EndDate, IncludeReversed)
        ' The last row of the first table supplies the DR and CR values that are passed below as
        ' the end-balance parameters.
        Dim strOpeningDR As String = CStr(sdsLedger.Tables(0).Rows(sdsLedger.Tables(0).Rows.Count - 1)("DR"))
        Dim strOpeningCR As String = CStr(sdsLedger.Tables(0).Rows(sdsLedger.Tables(0).Rows.Count - 1)("CR"))
        ' Deleting that row keeps it out of the report's detail lines, so it appears only through
        ' the parameters.
        sdsLedger.Tables(0).Rows(sdsLedger.Tables(0).Rows.Count - 1).Delete()
        Dim rptLedgerReport As New RptLedger
        rptLedgerReport.SetDataSource(sdsLedger)
        ' Set report title
        rptLedgerReport.SetParameterValue("Header", "Ledger for Account " & AccountNumber & " in " & GlobalValues.CurrentEntity.Name)
        ' Dates use the entity culture's short date pattern ("d").
        Dim strSubHeader As String = "Date Range from:" & StartDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & " to: " & EndDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
        If IncludeReversed Then
            strSubHeader = strSubHeader & " Reversals are Included"
        Else
            strSubHeader = strSubHeader & " Reversals are Excluded"
        End If
        rptLedgerReport.SetParameterValue("SubHeader", strSubHeader)
        rptLedgerReport.SetParameterValue("EndBalanceDR", strOpeningDR)
        rptLedgerReport.SetParameterValue("EndBalanceCR", strOpeningCR)
        ' Display report in viewer
        Dim frmReport As New FrmReportView
        frmReport.crvViewer.ReportSource = rptLedgerReport
        ' Show is non-modal, so the ledger form stays usable while the report is open.
        frmReport.Show()
    End Sub

    Private Sub dtgDetails_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgDetails.CellDoubleClick
        Dim objRow As DataRow
        Dim strID As String
        ' A click on a column header gives a RowIndex of -1.
        If e.RowIndex < 0 Then Exit Sub
        objRow = objDataTable.Rows.Item(e.RowIndex)
        ' Only rows with a non-blank ID continue past this check.
        If (Not Convert.IsDBNull(objRow("ID"))) AndAlso CStr(objRow("ID")).Trim.Length > 0 Then
            strID = CStr(objRow("ID"))
        Else
            Exit Sub
        End If

    End Sub

End Class
