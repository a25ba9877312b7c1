' Edits the current entity's technical analysis defaults through one form. Load fills each list
' with a "-- Select --" placeholder at index 0 and then copies any stored values into the
' controls. SaveAll writes the controls back, turning index 0 into an empty string or Nothing. A
' snapshot of the control state is taken at the end of Load and of each SaveAll, and Exit compares
' against it to decide whether to offer saving. The radio-button handlers switch between absolute
' and relative date inputs and show a preview of the relative range.
Imports DravoTec.WinForms
Imports DravoTec.WinForms.Financial

Public Class FrmTechAnalysisDefaultSettings

    ''' <summary>
    ''' Snapshot produced by ControlState(Me). Exit compares it with a fresh snapshot, so it must be
    ''' refreshed whenever the stored defaults and the screen agree again.
    ''' </summary>
    Private strScreenState As String

    Private Sub FrmTechAnalysisDefaultSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim objTechData As TechnicalAnalysisDefaults

        Dim objExchange As Exchange

        ' Each list keeps its placeholder at index 0, because SaveAll and lnkSample_LinkClicked
        ' read index 0 as "no value".
        cmbExchange.Items.Add("-- Select --")
        ' The items are the Exchange objects themselves, so Load can select by object and SaveAll
        ' can cast the selected item back to Exchange to read its ID.
        cmbExchange.Items.AddRange(CurrentEntity.ExchangeCollection.Items.ToArray)
        cmbExchange.SelectedIndex = 0

        cmbEndDate.Items.Add("-- Select --")
        ' The end-date items are enum member names as text, and the preview handler turns the
        ' selected text back into a DateConstants value with Enum.Parse.
        cmbEndDate.Items.AddRange([Enum].GetNames(GetType(DateConstants)))
        cmbEndDate.SelectedIndex = 0

        ' Set default date range selection to absolute
        radAbsoluteDates.Checked = True

        ' Starts at "0" so that the CDec in the preview handler has a number to convert.
        decRelativeStartDaysBefore.Text = "0"

        cmbShowPricesAs.Items.Add("-- Select --")
        cmbShowPricesAs.Items.AddRange([Enum].GetNames(GetType(PriceDisplay)))
        cmbShowPricesAs.SelectedIndex = 0

        cmbStartingCompacting.Items.Add("-- Select --")
        cmbStartingCompacting.Items.AddRange([Enum].GetNames(GetType(CompressionConstants)))
        cmbStartingCompacting.SelectedIndex = 0

        ' These display texts must match the Select Case in lnkSample_LinkClicked exactly, and
        ' SaveAll stores this same text as Palette.
        cmbChartPalette.Items.Add("-- Select --")
        cmbChartPalette.Items.Add("Default")
        cmbChartPalette.Items.Add("Colorful")
        cmbChartPalette.Items.Add("Sky")
        cmbChartPalette.Items.Add("Earth Tones")
        cmbChartPalette.Items.Add("Modern Business")
        cmbChartPalette.Items.Add("Brown Sugar")
        cmbChartPalette.Items.Add("Professional")
        cmbChartPalette.Items.Add("Sand and Sky")
        cmbChartPalette.Items.Add("Simple")
        cmbChartPalette.Items.Add("High Contrast")
        cmbChartPalette.SelectedIndex = 0

        cmbLegendBoxLocation.Items.Add("-- Select --")
        cmbLegendBoxLocation.Items.Add("Top")
        cmbLegendBoxLocation.Items.Add("Right")
        cmbLegendBoxLocation.Items.Add("Bottom")
        cmbLegendBoxLocation.Items.Add("Left")
        cmbLegendBoxLocation.SelectedIndex = 0

        ' When no defaults exist yet, an empty object is created and the controls keep their
        ' placeholders.
        If CurrentEntity.TechnicalAnalysisDefaults Is Nothing Then
            CurrentEntity.TechnicalAnalysisDefaults = New TechnicalAnalysisDefaults
        Else

            objTechData = CurrentEntity.TechnicalAnalysisDefaults

            If (Not objTechData.ExchangeID Is Nothing AndAlso objTechData.ExchangeID.Trim.Length > 0) Then
                ' Selection works only if the object returned here matches one of the Exchange
                ' items added from the same collection.
                objExchange = CurrentEntity.ExchangeCollection.GetObjectById(objTechData.ExchangeID)
                cmbExchange.SelectedItem = objExchange
            End If

            If (Not objTechData.Code Is Nothing AndAlso objTechData.Code.Trim.Length > 0) Then
                txtCode.Text = objTechData.Code
            End If

            ' Absolute mode is restored only when both dates differ from the default Date.
            ' Otherwise relative mode is chosen, even when no relative values are stored.
            If Not objTechData.AbsoluteStartDate = Nothing AndAlso Not objTechData.AbsoluteEnddate = Nothing Then
                ' Start and end absolute dates are used
                radAbsoluteDates.Checked = True
                If Not objTechData.AbsoluteStartDate = Nothing Then
                    dteAbsoluteStartDate.DateValue = objTechData.AbsoluteStartDate
                End If
                If Not objTechData.AbsoluteEnddate = Nothing Then
                    dteAbsoluteEndDate.DateValue = objTechData.AbsoluteEnddate
                End If
            Else
                ' Relative dates are used
                radRelativeDates.Checked = True
                ' Only a positive day count is shown. The -1 that SaveAll writes for absolute mode
                ' or non-numeric input leaves the "0" set above.
                If objTechData.StartNumberOfDaysBeforeEnd <> Nothing AndAlso objTechData.StartNumberOfDaysBeforeEnd > 0 Then
                    decRelativeStartDaysBefore.Text = objTechData.StartNumberOfDaysBeforeEnd.ToString
                End If
                If Not objTechData.RelativeEndDate Is Nothing AndAlso objTechData.RelativeEndDate.Trim.Length > 0 Then
                    radRelativeDates.Checked = True
                    cmbEndDate.SelectedItem = objTechData.RelativeEndDate
                End If
            End If

            If Not objTechData.Palette Is Nothing AndAlso objTechData.Palette.Trim.Length > 0 Then
                cmbChartPalette.SelectedItem = objTechData.Palette
            End If

            chkUseAdjustedClosingPrice.Checked = objTechData.UseAdjustedClosingPrice

            ' ShowPricesAs is stored as text, and comparing text with Nothing in VB treats an
            ' empty string as Nothing, so both cases keep the placeholder.
            If Not objTechData.ShowPricesAs = Nothing Then
                cmbShowPricesAs.SelectedItem = objTechData.ShowPricesAs
            End If


            If Not objTechData.Compression = Nothing Then
                cmbStartingCompacting.SelectedItem = objTechData.Compression
            End If

            ' The legend radios are set before the location list, because clearing the "yes" radio
            ' makes its handler reset the location to the placeholder.
            radYesShowLegendBox.Checked = objTechData.ShowLegendBox
            radNoShowLegendBox.Checked = Not objTechData.ShowLegendBox

            If Not objTechData.LegendBoxDocking = Nothing Then
                cmbLegendBoxLocation.SelectedItem = objTechData.LegendBoxDocking
            End If

            radYesShowLegendAndTools.Checked = objTechData.ShowFinancialLegendsAndTools
            radNoShowLegendsAndTools.Checked = Not objTechData.ShowFinancialLegendsAndTools

        End If

        ' Store the current state of the screen, so we can compare later and see if "Save Changes" should be offered.
        strScreenState = ControlState(Me)

    End Sub

    ''' <summary>
    ''' Enables one set of date inputs and disables the other. Going to relative clears both
    ''' absolute dates to Nothing, and going to absolute resets the end choice and sets the days to
    ''' "0". SaveAll writes the absolute dates every time but writes the relative fields only while
    ''' the days box is enabled, so these resets decide which mode Load restores next time.
    ''' </summary>
    Private Sub radRelativeDates_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radRelativeDates.CheckedChanged

        If radAbsoluteDates.Checked Then
            ' Any exception from resetting the selection is ignored, so the controls below are
            ' still switched.
            Try
                cmbEndDate.SelectedIndex = 0
            Catch
            End Try
            cmbEndDate.Enabled = False
            decRelativeStartDaysBefore.Text = "0"
            decRelativeStartDaysBefore.Enabled = False
            dteAbsoluteStartDate.Enabled = True
            ' The day, month and year boxes inside each date control are switched along with the
            ' control itself.
            dteAbsoluteStartDate.vtxDay.Enabled = True
            dteAbsoluteStartDate.vtxMonth.Enabled = True
            dteAbsoluteStartDate.vtxYear.Enabled = True
            dteAbsoluteEndDate.Enabled = True
            dteAbsoluteEndDate.vtxDay.Enabled = True
            dteAbsoluteEndDate.vtxMonth.Enabled = True
            dteAbsoluteEndDate.vtxYear.Enabled = True
        Else
            cmbEndDate.Enabled = True
            decRelativeStartDaysBefore.Enabled = True
            dteAbsoluteStartDate.DateValue = Nothing
            dteAbsoluteStartDate.Enabled = False
            dteAbsoluteStartDate.vtxDay.Enabled = False
            dteAbsoluteStartDate.vtxMonth.Enabled = False
            dteAbsoluteStartDate.vtxYear.Enabled = False
            dteAbsoluteEndDate.DateValue = Nothing
            dteAbsoluteEndDate.Enabled = False
            dteAbsoluteEndDate.vtxDay.Enabled = False
            dteAbsoluteEndDate.vtxMonth.Enabled = False
            dteAbsoluteEndDate.vtxYear.Enabled = False
        End If

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        ' Any difference from the last snapshot asks the user once. Answering No closes without
        ' saving, and the dialog has no option to cancel.
        If Not strScreenState.Equals(ControlState(Me)) Then
            If MessageBox.Show("It looks like some of the information on this screen has changed." & Chr(13) & Chr(10) & _
                              Chr(13) & Chr(10) & _
                              "Would you like to save changes before continuing?", "Save Changes?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                SaveAll()
            End If
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' Also handles changes to the end-date list and to the relative radio, so the preview is
    ''' recalculated whenever any input it uses changes.
    ''' </summary>
    Private Sub decRelativeStartDaysBefore_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles decRelativeStartDaysBefore.TextChanged, cmbEndDate.SelectedIndexChanged, radRelativeDates.CheckedChanged

        Dim datToday As Date, datStartDate As Date

        Dim objDateConstants As DateConstants

        If radRelativeDates.Checked Then

            Try
                datToday = Today

                ' Enum.Parse throws while the placeholder is selected, and CDec below throws on
                ' non-numeric text. In both cases the empty Catch leaves the label unchanged.
                objDateConstants = [Enum].Parse(GetType(DateConstants), cmbEndDate.SelectedItem.ToString)

                ' Any DateConstants member not listed here keeps today as the end date.
                Select Case objDateConstants
                    Case DateConstants.One_month_ago
                        datToday = Today.AddMonths(-1)
                    Case DateConstants.Seven_days_ago
                        datToday = Today.AddDays(-7)
                    Case DateConstants.Three_days_ago
                        datToday = Today.AddDays(-3)
                    Case DateConstants.Yesterday
                        datToday = Today.AddDays(-1)
                End Select

                ' Counts back from the chosen end. For example, Seven_days_ago with 30 days starts 37
                ' days before today. One_month_ago moves back a calendar month, not a fixed number of
                ' days.
                datStartDate = datToday.AddDays(CDec(decRelativeStartDaysBefore.Text) * -1)

                lblExampleDate.Text = "Example: from " & datStartDate.ToShortDateString & " to " & datToday.ToShortDateString
            Catch ex As Exception
            End Try

        Else

            lblExampleDate.Text = "--"


        End If

    End Sub

    Private Sub lnkSample_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSample.LinkClicked

        Dim frmSampleChart As FrmSampleChart
        Dim strPaletteName1, strPaletteName2 As String

        ' Index 0 is the placeholder. Opening the drop-down list afterwards invites the user to
        ' pick a palette.
        If Not cmbChartPalette.SelectedIndex = 0 Then
            frmSampleChart = New FrmSampleChart

            strPaletteName1 = cmbChartPalette.SelectedItem.ToString
            strPaletteName2 = ""
            ' Maps the display names added in Load to DravoTec palette names. A name must match a
            ' Load item exactly, or it falls through to the error message below.
            Select Case strPaletteName1
                Case "Default"
                    strPaletteName2 = "Default"
                Case "Colorful"
                    strPaletteName2 = "Schemes.Colorful"
                Case "Sky"
                    strPaletteName2 = "Nature.Sky"
                Case "Earth Tones"
                    strPaletteName2 = "DravoTec6.EarthTones"
                Case "Modern Business"
                    strPaletteName2 = "DravoTec6.ModernBusiness"
                Case "Brown Sugar"
                    strPaletteName2 = "Schemes2.Brown Sugar"
                Case "Professional"
                    strPaletteName2 = "Schemes.Professional"
                Case "Sand and Sky"
                    strPaletteName2 = "Schemes.Sand & Sky"
                Case "Simple"
                    strPaletteName2 = "Schemes.Simple"
                Case "High Contrast"
                    strPaletteName2 = "HighContrast.HighContrast"
            End Select

            ' The name stays empty only when the display text matched none of the cases above.
            If strPaletteName2.Trim.Length > 0 Then
                frmSampleChart.Chart1.Palette = strPaletteName2
                frmSampleChart.ShowDialog()
            Else
                MessageBox.Show("The selected palette could not be applied to the sample chart.", "Palette error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            MessageBox.Show("Please select a palette before attempting to view a sample chart.", "No palette selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cmbChartPalette.DroppedDown = True
        End If

    End Sub

    Private Sub radYesShowLegendBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radYesShowLegendBox.CheckedChanged

        ' Clearing "yes" resets the location to the placeholder and disables it, so SaveAll then
        ' stores Nothing for LegendBoxDocking.
        If radYesShowLegendBox.Checked = False Then
            cmbLegendBoxLocation.SelectedIndex = 0
            cmbLegendBoxLocation.Enabled = False
        Else
            cmbLegendBoxLocation.Enabled = True
        End If

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        SaveAll()

        MessageBox.Show("Changes to default settings for financial analysis have been saved.", "Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Copies every control into CurrentEntity.TechnicalAnalysisDefaults, creating the object first
    ''' if it is missing. Exit calls it too, and each call refreshes the snapshot so that a later
    ''' Exit stops prompting.
    ''' </summary>
    Private Sub SaveAll()

        If CurrentEntity.TechnicalAnalysisDefaults Is Nothing Then
            CurrentEntity.TechnicalAnalysisDefaults = New TechnicalAnalysisDefaults
        End If

        If Not cmbExchange.SelectedIndex = 0 Then
            ' Only the ID is stored, and Load looks the Exchange up again by this ID.
            CurrentEntity.TechnicalAnalysisDefaults.ExchangeID = CType(cmbExchange.SelectedItem, Exchange).ID
        Else
            CurrentEntity.TechnicalAnalysisDefaults.ExchangeID = ""
        End If

        CurrentEntity.TechnicalAnalysisDefaults.Code = txtCode.Text

        ' Both absolute dates are written in either mode. In relative mode the radio handler has
        ' already cleared them to Nothing, which is what makes Load choose relative mode.
        CurrentEntity.TechnicalAnalysisDefaults.AbsoluteStartDate = dteAbsoluteStartDate.DateValue

        CurrentEntity.TechnicalAnalysisDefaults.AbsoluteEnddate = dteAbsoluteEndDate.DateValue

        ' The days box is enabled only in relative mode, so its enabled state decides which mode
        ' is saved.
        If decRelativeStartDaysBefore.Enabled Then
            If IsNumeric(decRelativeStartDaysBefore.Text) Then
                ' The checked text is converted implicitly to the property's type. For example,
                ' "30" is stored as 30, and Load later shows it again because it is positive.
                CurrentEntity.TechnicalAnalysisDefaults.StartNumberOfDaysBeforeEnd = decRelativeStartDaysBefore.Text
            Else
                CurrentEntity.TechnicalAnalysisDefaults.StartNumberOfDaysBeforeEnd = -1
            End If

            If Not cmbEndDate.SelectedIndex = 0 Then
                CurrentEntity.TechnicalAnalysisDefaults.RelativeEndDate = cmbEndDate.SelectedItem.ToString
            Else
                CurrentEntity.TechnicalAnalysisDefaults.RelativeEndDate = ""
            End If
        Else
            CurrentEntity.TechnicalAnalysisDefaults.StartNumberOfDaysBeforeEnd = -1
            CurrentEntity.TechnicalAnalysisDefaults.RelativeEndDate = ""
        End If

        CurrentEntity.TechnicalAnalysisDefaults.UseAdjustedClosingPrice = chkUseAdjustedClosingPrice.Checked

        If Not cmbChartPalette.SelectedIndex = 0 Then
            ' Stores the display name, not the DravoTec palette name. Load selects the item by
            ' matching this text.
            CurrentEntity.TechnicalAnalysisDefaults.Palette = cmbChartPalette.SelectedItem
        Else
            CurrentEntity.TechnicalAnalysisDefaults.Palette = Nothing
        End If

        If Not cmbShowPricesAs.SelectedIndex = 0 Then
            CurrentEntity.TechnicalAnalysisDefaults.ShowPricesAs = cmbShowPricesAs.SelectedItem.ToString
        Else
            CurrentEntity.TechnicalAnalysisDefaults.ShowPricesAs = Nothing
        End If


        ' Compression and ShowPricesAs store enum member names, which Load selects again by
        ' matching the text.
        If Not cmbStartingCompacting.SelectedIndex = 0 Then
            CurrentEntity.TechnicalAnalysisDefaults.Compression = cmbStartingCompacting.SelectedItem.ToString
        Else
            CurrentEntity.TechnicalAnalysisDefaults.Compression = Nothing
        End If

        ' Only the "yes" radio is read, and Load sets the "no" radio as its opposite.
        CurrentEntity.TechnicalAnalysisDefaults.ShowLegendBox = radYesShowLegendBox.Checked

        If Not cmbLegendBoxLocation.SelectedIndex = 0 Then
            CurrentEntity.TechnicalAnalysisDefaults.LegendBoxDocking = cmbLegendBoxLocation.SelectedItem.ToString
        Else
            CurrentEntity.TechnicalAnalysisDefaults.LegendBoxDocking = Nothing
        End If

        CurrentEntity.TechnicalAnalysisDefaults.ShowFinancialLegendsAndTools = radYesShowLegendAndTools.Checked

        ' Save the state of the screen, so we can compare later and see if "Save Changes" should be offered.
        strScreenState = ControlState(Me)

    End Sub

End Class
