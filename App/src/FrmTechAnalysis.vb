' Shows a technical-analysis price chart for one listing code on a chosen exchange over a date
' range. On load the form fills the exchange list and applies the entity's saved chart defaults.
' When the form was built with a code, exchange and dates, it then applies those and loads the
' chart at once. btnLoad_Click validates the inputs and calls LoadPrices, which fetches a
' hashtable of price records, has WriteXMLFile write them to an XML file in the startup folder,
' and binds that file to the chart through an XML data provider. Once loaded, the chart control
' can be moved into a separate window.
Option Explicit On
Imports DravoTec.WinForms.Financial
Imports SharePriceDataController
Imports System.Xml
Imports DravoTec.WinForms

Partial Public Class FrmTechAnalysis
    'parms
    Private strStartCode As String
    ''' <summary>
    ''' Start values are set only by the parameterised constructor; strStartCode staying Nothing is
    ''' how the Load handler knows there is nothing to preload.
    ''' </summary>
    Private objStartExchange As Exchange
    Private dteStartDate As Date
    Private dteEndDate As Date


#Region " New "
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Only stores the values; the Load handler applies them after the saved defaults, so these win
    ''' over the defaults.
    ''' </summary>
    Public Sub New(ByVal argCode As String, ByVal argExchange As Exchange, ByVal argStartDate As Date, ByVal argEndDate As Date)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        strStartCode = argCode
        objStartExchange = argExchange
        dteStartDate = argStartDate
        dteEndDate = argEndDate
    End Sub
#End Region

    Private Sub FrmTechAnalysis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'load exchanges
        cmbExchanges.Items.Clear()
        ' The placeholder at index 0 is a string, not an Exchange, so btnLoad_Click's TypeOf check
        ' rejects it as "no exchange selected".
        cmbExchanges.Items.Add("-- Select --")
        Dim aitems As New ArrayList(GlobalValues.CurrentEntity.ExchangeCollection.Items)
        ' Sorting relies on the exchange objects being comparable to one another; ArrayList.Sort
        ' throws otherwise.
        aitems.Sort()
        cmbExchanges.Items.AddRange(aitems.ToArray)
        cmbExchanges.SelectedIndex = 0

        'chart display defaults
        Dim lbox As AnalyticalCategoryBar = Financial1.Gallery.Analytical.LegendBox
        lbox.Visible = True
        lbox.Refresh()
        Chart1.ToolBar.Visible = True
        Chart1.LegendBox.Dock = DockArea.Bottom
        Financial1.Gallery.Analytical.PriceDisplay = PriceDisplay.Close

        ' When no defaults exist, an empty set is created and stored for the entity, and the
        ' controls keep their designer values.
        If GlobalValues.CurrentEntity.TechnicalAnalysisDefaults Is Nothing Then
            GlobalValues.CurrentEntity.TechnicalAnalysisDefaults = New TechnicalAnalysisDefaults
        Else
            Dim tad As TechnicalAnalysisDefaults = GlobalValues.CurrentEntity.TechnicalAnalysisDefaults
            If Not tad.ExchangeID Is Nothing AndAlso tad.ExchangeID.Length > 0 Then
                Dim objExchange As Exchange = GlobalValues.CurrentEntity.ExchangeCollection.GetObjectById(tad.ExchangeID)
                cmbExchanges.SelectedItem = objExchange
            End If
            txtCode.Text = tad.Code.Trim
            ' Comparing a Date to Nothing compares it with the default Date value, so both
            ' absolute dates must be set before either is applied.
            If tad.AbsoluteStartDate <> Nothing AndAlso tad.AbsoluteEnddate <> Nothing Then
                dteStart.DateValue = tad.AbsoluteStartDate
                dteEnd.DateValue = tad.AbsoluteEnddate
            End If
            ' For strings, VB treats Nothing and "" as equal here, so an empty value skips this
            ' block. A relative end date overrides any absolute end set above; unrecognised text
            ' leaves the end unchanged but still recomputes the start.
            If tad.RelativeEndDate <> Nothing Then
                'set end date
                Dim strValue As String = tad.RelativeEndDate
                If strValue = "One_month_ago" Then
                    dteEnd.DateValue = Today.AddMonths(-1)
                ElseIf strValue = "Seven_days_ago" Then
                    dteEnd.DateValue = Today.AddDays(-7)
                ElseIf strValue = "Three_days_ago" Then
                    dteEnd.DateValue = Today.AddDays(-3)
                ElseIf strValue = "Today" Then
                    dteEnd.DateValue = Today
                ElseIf strValue = "Yesterday" Then
                    dteEnd.DateValue = Today.AddDays(-1)
                End If

                'set start date
                If tad.StartNumberOfDaysBeforeEnd <> Nothing Then
                    ' The start is counted back from the end just chosen: for example,
                    ' "Seven_days_ago" with 30 days puts the start 37 days before today. A day
                    ' count of zero equals Nothing, so it leaves the start as it was.
                    dteStart.DateValue = dteEnd.DateValue.AddDays((-1 * tad.StartNumberOfDaysBeforeEnd))
                End If
            End If
            chkUseAdjusted.Checked = tad.UseAdjustedClosingPrice

            'compression
            If tad.Compression <> Nothing Then
                ' Compression names map to the number passed to Compact, for example "Weekly"
                ' passes 7; any other name leaves the data uncompacted.
                Select Case tad.Compression
                    Case "Daily"
                        Chart1.Data.Compact(1)
                    Case "Fortnightly"
                        Chart1.Data.Compact(14)
                    Case "Monthly"
                        Chart1.Data.Compact(30)
                    Case "Weekly"
                        Chart1.Data.Compact(7)
                    Case "Yearly"
                        Chart1.Data.Compact(365)
                End Select
            End If

            'legend docking
            If tad.LegendBoxDocking <> Nothing Then
                ' Unmatched docking names keep the Bottom dock set earlier in this handler.
                Select Case tad.LegendBoxDocking
                    Case "Top" : Chart1.LegendBox.Dock = DockArea.Top
                    Case "Right" : Chart1.LegendBox.Dock = DockArea.Right
                    Case "Bottom" : Chart1.LegendBox.Dock = DockArea.Bottom
                    Case "Left" : Chart1.LegendBox.Dock = DockArea.Left
                End Select
            End If

            'palette
            If Not tad.Palette Is Nothing AndAlso tad.Palette.Trim.Length > 0 Then
                Dim strOldName As String = tad.Palette.Trim
                Dim strNewName As String = ""
                ' Maps the stored palette name to the chart library's palette identifier; a name
                ' not listed here leaves strNewName empty and that empty string is assigned.
                Select Case strOldName
                    Case "Default" : strNewName = "Default"
                    Case "Colorful" : strNewName = "Schemes.Colorful"
                    Case "Sky" : strNewName = "Nature.Sky"
                    Case "Earth Tones" : strNewName = "DravoTec6.EarthTones"
                    Case "Modern Business" : strNewName = "DravoTec6.ModernBusiness"
                    Case "Brown Sugar" : strNewName = "Schemes2.Brown Sugar"
                    Case "Professional" : strNewName = "Schemes.Professional"
                    Case "Sand and Sky" : strNewName = "Schemes.Sand & Sky"
                    Case "Simple" : strNewName = "Schemes.Simple"
                    Case "High Contrast" : strNewName = "HighContrast.HighContrast"
                End Select
                Chart1.Palette = strNewName
            End If

            'legend and tools box
            Chart1.LegendBox.Visible = tad.ShowLegendBox
            ' lbox is the analytical legend bar captured above, so this overrides its earlier
            ' Visible = True.
            lbox.Visible = tad.ShowFinancialLegendsAndTools

            'how to show prices
            If Not tad.ShowPricesAs Is Nothing Then
                Select Case tad.ShowPricesAs
                    Case "CandleStick"
                        Financial1.Gallery.Analytical.PriceDisplay = PriceDisplay.Candlestick
                    Case "Close"
                        Financial1.Gallery.Analytical.PriceDisplay = PriceDisplay.Close
                    Case "HighLowClose"
                        Financial1.Gallery.Analytical.PriceDisplay = PriceDisplay.HighLowClose
                    Case "OpenHighLowClose"
                        Financial1.Gallery.Analytical.PriceDisplay = PriceDisplay.OpenHighLowClose
                End Select
            End If
        End If

        'start code
        If Not strStartCode Is Nothing Then
            ' Runs after the saved defaults, so the constructor's code, exchange and dates replace
            ' them before loading.
            txtCode.Text = strStartCode
            cmbExchanges.SelectedItem = objStartExchange
            dteStart.DateValue = dteStartDate
            dteEnd.DateValue = dteEndDate
            ' Calls the click handler directly with Nothing arguments, so the same validation and
            ' loading run as for a button click.
            btnLoad_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub lnkSeparateWindow_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSeparateWindow.LinkClicked
        'check to see if chart has been generated
        If Chart1.Visible = False Then
            MessageBox.Show("There is no technical analysis chart loaded at this time." & vbNewLine & vbNewLine & "Please use the options at the top of the screen to load a chart and try again.", "No chart loaded", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'create new form
        Dim frm As New FrmSeparate(Me)
        Dim chart As Chart = Me.Chart1
        ' A WinForms control has a single parent, so adding the chart here removes it from this
        ' form.
        frm.Controls.Add(chart)
        ' Sizes the window to 90% of the primary monitor, for example 1920×1080 gives 1728×972.
        frm.Size = New Size(SystemInformation.PrimaryMonitorSize.Width * 0.9, SystemInformation.PrimaryMonitorSize.Height * 0.9)
        frm.Text = "ElsaRex - Technical Analysis for " & txtCode.Text
        frm.Icon = Me.Icon.Clone
        frm.TopMost = True
        chart.Dock = DockStyle.Fill

        'show form
        frm.Show()
    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        'validation
        Dim objExchange As Object = cmbExchanges.SelectedItem
        ' Checks run in order and stop at the first failure, which shows a message and focuses the
        ' offending control; loading only happens when every check passes.
        If objExchange Is Nothing OrElse Not TypeOf objExchange Is Exchange Then
            MessageBox.Show("Please select an exchange from the list provided.", "No exchange selected.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cmbExchanges.DroppedDown = True
        ElseIf txtCode.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter a listing code.", "No listing code entered", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCode.Focus()
        ElseIf dteStart.DateValue = Nothing Then
            MessageBox.Show("Please enter a start date for the technical analysis data series.", "Start date not entered or invalid", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dteStart.vtxDay.Focus()
        ElseIf dteEnd.DateValue = Nothing Then
            MessageBox.Show("Please enter an end date for the technical analysis data series.", "End date not entered or invalid", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dteEnd.vtxDay.Focus()
        ElseIf dteStart.DateValue = dteEnd.DateValue Then
            ' Equal dates are rejected, so a valid range spans at least two different days.
            MessageBox.Show("The start and end dates entered are the same. Please enter different dates.", "Start and end dates match", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dteStart.vtxDay.Focus()
        ElseIf dteStart.DateValue > dteEnd.DateValue Then
            MessageBox.Show("The start date entered falls after the end date specified. Please enter a different date range.", "Invalid date range", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dteStart.vtxDay.Focus()
        Else
            'clear chart and flag
            lblLoading.Visible = True
            btnLoad.Enabled = False
            ' Lets the loading label and disabled button repaint before the blocking load starts,
            ' and stops the button from being pressed twice.
            Application.DoEvents()

            'load and show the chart
            If LoadPrices() = True Then
                ' Titles are cleared first so each load replaces the previous title rather than
                ' adding to it.
                Chart1.Titles.Clear()
                Chart1.Titles.Add(New TitleDockable(txtCode.Text & " " & dteStart.DateValue.ToShortDateString & " to " & dteEnd.DateValue.ToShortDateString & " chart by ElsaRex (www.elsarex.example)"))
                Chart1.Visible = True
            End If

            'tidy up form
            Application.DoEvents()
            ' The label and button are restored whether LoadPrices succeeded or not.
            lblLoading.Visible = False
            btnLoad.Enabled = True
            Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Returns False after showing a message when there is too little data or the temporary file
    ''' cannot be written; otherwise binds the new data to the chart and returns True.
    ''' </summary>
    Private Function LoadPrices() As Boolean
        'Declarations
        Dim selExchange As Exchange = CType(cmbExchanges.SelectedItem, Exchange)
        Dim strSuffix As String = selExchange.Suffix
        ' The adjusted-price flag is passed to the fetch, and WriteXMLFile reads the same checkbox
        ' again when choosing which close value to write.
        Dim hashPrices As Hashtable = GetPricesForTechnicalAnalysis(txtCode.Text, strSuffix, dteStart.DateValue, dteEnd.DateValue, chkUseAdjusted.Checked)

        'check data exists
        If hashPrices.Keys.Count < 2 Then
            MessageBox.Show("No data found for code " & txtCode.Text & " on " & cmbExchanges.SelectedItem.ToString & " for the date range specified." & vbNewLine & vbNewLine & "Please ensure that the code entered is a valid code for the selected exchange." & vbNewLine & vbNewLine & "Please also check that you are connected to the Internet and" & vbNewLine & "there is no firewall or security software blocking Internet access from ElsaRex.", "No data found", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        'put into dravotec
        Dim strPath As String = Application.StartupPath & "\TempData.xml"
        Try
            WriteXMLFile(strPath, hashPrices)
        Catch ex As UnauthorizedAccessException
            MessageBox.Show("Your operating system has denied ElsaRex access to the path:" & vbNewLine & vbNewLine & strPath & vbNewLine & vbNewLine & "Without access to this location the technical analysis module can not proceed with data download and analysis." & vbNewLine & vbNewLine & "Please modify your system settings to allow ElsaRex access to this location.", "Unauthorised Access", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        Dim xmlData As New DravoTec.WinForms.DataProviders.XmlDataProvider()
        ' Must match the yyyy-MM-dd dates that WriteXMLFile writes.
        xmlData.DateFormat = "yyyy-MM-dd"
        xmlData.Load(strPath)

        ' The series indices 0 to 4 follow the column order after Date in the XML file: Open,
        ' High, Low, Close, Volume.
        Financial1.DataBindingSettings.OpenSeries = 0
        Financial1.DataBindingSettings.HighSeries = 1
        Financial1.DataBindingSettings.LowSeries = 2
        Financial1.DataBindingSettings.CloseSeries = 3
        Financial1.DataBindingSettings.VolumeSeries = 4
        ' The binding settings are assigned before the data source, so the series are mapped when
        ' the data arrives.
        Chart1.DataSourceSettings.DataSource = xmlData

        'change series names
        For Each SeriesAttributes As DravoTec.WinForms.SeriesAttributes In Chart1.Series
            ' Every series except Volume is renamed to the listing code.
            If Not SeriesAttributes.Text.Equals("Volume") Then
                SeriesAttributes.Text = txtCode.Text
            End If
        Next SeriesAttributes

        Return True
    End Function

    ''' <summary>
    ''' Deletes any existing file, creates it empty, then rewrites it through a StreamWriter with a
    ''' column header followed by one ROW element per record. The close value is chosen by
    ''' chkUseAdjusted rather than by blnUseAdjusted.
    ''' </summary>
    Private Function WriteXMLFile(ByVal argFileName As String, ByVal argValues As Hashtable, Optional ByVal blnUseAdjusted As Boolean = False) As Boolean
        Dim fs As IO.FileStream
        If IO.File.Exists(argFileName) Then IO.File.Delete(argFileName)
        fs = IO.File.Create(argFileName)
        fs.Close()

        Dim keyList As ArrayList = New ArrayList(argValues.Keys)
        Dim key As Object
        Dim strDate, strYear, strMonth As String
        Dim objData As TechnicalData
        ' Rows are written in sorted key order, which requires the hashtable keys to be comparable
        ' to one another.
        keyList.Sort()

        Dim strQuotes As String = Chr(34)
        Dim objStreamWriter As IO.StreamWriter = New IO.StreamWriter(argFileName)
        ' The column declarations define the names and types that the XML data provider reads and
        ' the index order the series bindings rely on.
        objStreamWriter.WriteLine("<?xml version=" + strQuotes + "1.0" + strQuotes + "?>")
        objStreamWriter.WriteLine("<DRAVOTEC>")
        objStreamWriter.WriteLine("<COLUMNS>")
        objStreamWriter.WriteLine("<COLUMN NAME=" + strQuotes + "Date" + strQuotes + " TYPE=" + strQuotes + "Date" + strQuotes + "/>")
        objStreamWriter.WriteLine("<COLUMN NAME=" + strQuotes + "Open" + strQuotes + " TYPE=" + strQuotes + "Double" + strQuotes + "/>")
        objStreamWriter.WriteLine("<COLUMN NAME=" + strQuotes + "High" + strQuotes + " TYPE=" + strQuotes + "Double" + strQuotes + "/>")
        objStreamWriter.WriteLine("<COLUMN NAME=" + strQuotes + "Low" + strQuotes + " TYPE=" + strQuotes + "Double" + strQuotes + "/>")
        objStreamWriter.WriteLine("<COLUMN NAME=" + strQuotes + "Close" + strQuotes + " TYPE=" + strQuotes + "Double" + strQuotes + "/>")
        objStreamWriter.WriteLine("<COLUMN NAME=" + strQuotes + "Volume" + strQuotes + " TYPE=" + strQuotes + "Integer" + strQuotes + "/>")
        objStreamWriter.WriteLine("</COLUMNS>")

        For Each key In keyList
            objData = CType(argValues(key), TechnicalData)

            ' set dates
            strMonth = objData.Date.Month.ToString
            ' Zero-pads the month and day, so month 3 and day 7 become "03" and "07", giving the
            ' yyyy-MM-dd form the provider expects.
            If objData.Date.Month < 10 Then strMonth = "0" & strMonth
            strDate = objData.Date.Day.ToString
            If objData.Date.Day < 10 Then strDate = "0" & strDate
            ' The row written next uses AdjustedClose as Close when chkUseAdjusted is ticked;
            ' Open, High, Low and Volume are written the same either way.
            strDate = objData.Date.Year & "-" & strMonth & "-" & strDate

            ' write data
            If chkUseAdjusted.Checked = False Then objStreamWriter.WriteLine("<ROW Date=" & strQuotes & strDate & strQuotes & " Open=" & strQuotes & objData.Open.ToString & strQuotes & " High=" & strQuotes & objData.High & strQuotes & " Low=" & strQuotes & objData.Low.ToString & strQuotes & " Close=" & strQuotes & objData.Close.ToString & strQuotes & " Volume=" & strQuotes & objData.Volume.ToString & strQuotes & "></ROW>") Else objStreamWriter.WriteLine("<ROW Date=" & strQuotes & strDate & strQuotes & " Open=" & strQuotes & objData.Open.ToString & strQuotes & " High=" & strQuotes & objData.High & strQuotes & " Low=" & strQuotes & objData.Low.ToString & strQuotes & " Close=" & strQuotes & objData.AdjustedClose.ToString & strQuotes & " Volume=" & strQuotes & objData.Volume.ToString & strQuotes & "></ROW>")
        Next

        objStreamWriter.WriteLine("</DRAVOTEC>")
        ' Closing the writer flushes the buffered rows to the file before LoadPrices loads it.
        objStreamWriter.Close()
        Return True
    End Function

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Closing the form also disposes it when it was shown modelessly.
        Me.Close()
    End Sub
End Class
