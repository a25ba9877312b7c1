' Shows the per-period detail of a time-weighted return calculation and lets the user export it.
' The constructor receives a hashtable keyed by date. Each value holds, in order, the beginning
' value, net contribution, ending value and period multiplier. On load the dates are sorted, one
' detail-line control per date is stacked in the panel, and the same formatted values are written
' to a semicolon-separated check file in the temp folder. The export link reads the rows back from
' the panel controls rather than the hashtable and writes a CSV ending in a formula that
' multiplies the period multipliers.
Imports System.Text
Imports System.IO

Public Class FrmTWRInfo
    Private hshData As Hashtable
    Private colAssetIDList As ArrayList
    Private hshAssetPercentages As Hashtable

    ' ******************************************************************************
    ' When this form loads, the data to be displayed (passed to the constructor in 'argInfo')
    ' is loaded into the usercontrols which display the data.
    ' ******************************************************************************
    Private Sub FrmTWRInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim colDates As New ArrayList(hshData.Keys)
        ' The keys are Dates, so sorting puts them in date order, and both the panel layout and
        ' the CSV export follow that order.
        colDates.Sort()

        Dim datWriter As New StreamWriter(Path.Combine(Path.GetTempPath(), "twr_check.txt"))
        Dim strBuilder As New StringBuilder()

        Dim arlData As ArrayList
        Dim uclLine As uclTWRCalcDetailLine
        For Each datInfoDate As Date In colDates
            uclLine = New uclTWRCalcDetailLine
            uclLine.lblDate.Text = datInfoDate.ToShortDateString
            ' Parity is checked before the line is added, so the first row (count 0) is shaded,
            ' the second is not, and so on. Dates skipped for missing data don't break the
            ' alternation.
            If pnlCalculationDetails.Controls.Count Mod 2 = 0 Then
                uclLine.BackColor = SystemColors.ControlLight
            End If
            arlData = hshData(datInfoDate)
            If Not arlData Is Nothing Then
                ' grab data from hashtable
                uclLine.lblBeginningValue.Text = Utilities.FormatAsLocalCurrency(CDec(arlData(0)), 2)
                uclLine.lblNetContribution.Text = Utilities.FormatAsLocalCurrency(CDec(arlData(1)), 2)
                uclLine.lblEndingValue.Text = Utilities.FormatAsLocalCurrency(CDec(arlData(2)), 2)
                uclLine.lblTWRMultiplier.Text = Utilities.FormatNumber(CDec(arlData(3)), 8, True)
                strBuilder.Append(uclLine.lblBeginningValue.Text & ";" & uclLine.lblNetContribution.Text & ";" & uclLine.lblEndingValue.Text & ";" & uclLine.lblTWRMultiplier.Text & vbCrLf)

                ' The count before adding is this row's index, so rows sit at y = 0, 25, 50, and
                ' so on.
                uclLine.Location = New Point(0, pnlCalculationDetails.Controls.Count * 25)
                pnlCalculationDetails.Controls.Add(uclLine)
            End If
        Next
        ' The check file is overwritten on every load.
        datWriter.WriteLine(strBuilder.ToString)
        datWriter.Flush()
        datWriter.Close()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Public Sub New(ByVal argInfo As Object, ByVal argTWRDisplay As String, ByVal argAssetIDList As ArrayList, ByVal argAssetPercentages As Hashtable)
        InitializeComponent()
        hshData = argInfo
        lblTWRDisplay.Text = argTWRDisplay
        colAssetIDList = argAssetIDList
        hshAssetPercentages = argAssetPercentages
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim strFilename As String = GlobalValues.EntitySourceFolder & "\TWRdata-HOUR" & Now.Hour & "-MINUTE" & Now.Minute & "-YEAR" & Now.Year & "-MONTH" & Now.Month & "-DAY" & Now.Day & ".csv"
        Dim strBuilder As New StringBuilder()
        strBuilder.Append("Date,Start Value,Net Contributions,End Value,TWR Multiplier" & vbCrLf)
        Dim uclLine As uclTWRCalcDetailLine
        Dim intRowCount As Integer = 0
        ' Every control in the panel is assumed to be a detail line; any other control type would
        ' fail the cast.
        For Each uclLine In pnlCalculationDetails.Controls
            strBuilder.Append(uclLine.lblDate.Text & ",")
            ' Values are quoted so any commas in the formatted text stay inside one CSV field.
            strBuilder.Append("""" & uclLine.lblBeginningValue.Text & """,")
            strBuilder.Append("""" & uclLine.lblNetContribution.Text & """,")
            strBuilder.Append("""" & uclLine.lblEndingValue.Text & """,")
            strBuilder.Append("""" & uclLine.lblTWRMultiplier.Text & """,")
            strBuilder.Append(vbCrLf)
            intRowCount += 1
        Next
        ' The header is row 1, so n data rows occupy E2 through E(n+1). With 3 rows the formula is
        ' =Product(E2:E4), which chains the period multipliers into the overall return.
        strBuilder.Append(",,,Time Weighted Return:,=Product(E2:E" & intRowCount + 1 & ")")
        Dim datWriter As New StreamWriter(strFilename)
        datWriter.Write(strBuilder.ToString())
        datWriter.Flush()
        datWriter.Close()

        ' Opens the CSV in whichever application the system associates with the file type.
        System.Diagnostics.Process.Start(strFilename)
    End Sub

End Class
