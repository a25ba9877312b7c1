' Implements a currency conversion dialog that multiplies an amount by a direct exchange rate and
' shows the result. The rate can be typed in, with direct and indirect rates kept as reciprocals
' of each other, or fetched from a web service for a chosen date and currency pair. When a
' CurrencyBox is linked through SetLinkedBox before the form loads, its value pre-fills the amount
' and OK writes the converted result back to it. Load fills both currency lists, then Calculate
' looks up the rate and recomputes the result.
Option Explicit On

Imports System
Imports System.Collections.Generic
Imports System.Windows.Forms
Imports ElsaRexUtilities

Partial Public Class FrmForeignExchange

#Region " Members "

    ''' <summary>
    ''' Optional target box. When it is set, Load reads the starting amount from it and OK writes
    ''' the result to it.
    ''' </summary>
    Private ctxLinkedBox As CurrencyBox
    Private hshCultureDisplayToCultureInfo As Hashtable
#End Region

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        'If we have a linked currency textbox, update it
        If Not ctxLinkedBox Is Nothing Then
            ' Only OK copies the converted amount back; Cancel closes without touching the linked
            ' box.
            ctxLinkedBox.Text = Me.dtxInSelectedBaseCurrency.Text
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Call this before the form is shown, because Load checks the field once to decide between
    ''' pre-filling the amount and showing the hint message.
    ''' </summary>
    Public Sub SetLinkedBox(ByRef argCurrencyBox As CurrencyBox)
        ctxLinkedBox = argCurrencyBox
    End Sub

    Private Sub lnkExchangeRatesOnline_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

        ' Asks for confirmation before an external page opens; nothing happens unless the user
        ' answers Yes.
        If MessageBox.Show("This link will take you to a currency conversion site (www.Oanda.com), which contains current and historical conversion rates." & vbNewLine & vbNewLine & _
              "ElsaRex is not affiliated with Oanda, does not endorse the content of the website or any linked information and makes no guarantees regarding the accuracy of exchange rates." & vbNewLine & vbNewLine & _
              "Would you like to proceed and open the Oanda website in your default browser?", "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' Process.Start with a web address opens it in the user's default browser.
            System.Diagnostics.Process.Start("http://www.oanda.com/convert/classic")
        End If

    End Sub

    Private Sub FrmForeignExchange_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Default dte to todays date
        Me.dteConversion.DateValue = Today.Date

        ' The keys are currency codes and the values are their display names; the keys are sorted
        ' so both lists appear in code order.
        Dim hshBaseCurrencyCodes As Hashtable = Controller.LoadCurrencyCodes

        Dim alWatch As New System.Collections.ArrayList(hshBaseCurrencyCodes.Keys)
        Dim strCurrencyCode As String
        alWatch.Sort()

        'Clear it out 
        Me.cmbConvertFrom.Items.Clear()
        ' Index 0 is a placeholder meaning "nothing chosen", which GetRatesFromWebService rejects
        ' by checking SelectedIndex = 0.
        Me.cmbConvertFrom.Items.Add("-- Select --")
        Me.cmbConvertTo.Items.Add("-- Select --")

        For Each strCurrencyCode In alWatch
            ' Each item starts with the code followed by " - ", so the code can later be recovered
            ' with Substring(0, 3) and matched with StartsWith.
            Me.cmbConvertFrom.Items.Add(strCurrencyCode & " - " & hshBaseCurrencyCodes(strCurrencyCode))
            Me.cmbConvertTo.Items.Add(strCurrencyCode & " - " & hshBaseCurrencyCodes(strCurrencyCode))
        Next

        Me.cmbConvertFrom.SelectedIndex = 0
        Me.cmbConvertTo.SelectedIndex = 0

        Dim strTempSelect As String
        For Each strTempSelect In Me.cmbConvertTo.Items
            ' Preselects the target currency whose item begins with the current entity's base
            ' currency code; if none matches, the placeholder stays selected.
            If strTempSelect.StartsWith(GlobalValues.CurrentEntity.BaseCurrencyCode) Then
                Me.cmbConvertTo.SelectedItem = strTempSelect
                Exit For
            End If
        Next

        If Not ctxLinkedBox Is Nothing Then
            ' Starts from the linked box's numeric value, and setting this text raises the normal
            ' change handling.
            Me.dtxFromAmount.Text = ctxLinkedBox.DecimalValue.ToString()
        Else
            'If we haven't already been shown this message, show it
            If GlobalValues.CurrentEntity.ShowForeignExchnageConverterMessage Is Nothing OrElse GlobalValues.CurrentEntity.ShowForeignExchnageConverterMessage.Value Then
                Dim strResult As Windows.Forms.DialogResult = MessageBox.Show("Please note that you can launch the ElsaRex Foreign Exchange Calculator by pressing CTRL + F" & vbNewLine & _
                                                                               "while you have any of the currency fields of the software selected." & vbNewLine & vbNewLine & _
                                                                               "Click Ok to continue." & vbNewLine & _
                                                                               "Click Cancel to continue and not to show this message box again.", _
                                                                               "Information", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
                If strResult = Windows.Forms.DialogResult.Cancel Then
                    GlobalValues.CurrentEntity.ShowForeignExchnageConverterMessage = False
                End If
            End If

        End If

    End Sub

#Region " Event Handlers "


    Private Sub ctxFrom_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UpdateExchangeResult()
    End Sub

    ''' <summary>
    ''' Result = amount × direct rate; for example, 100 at a direct rate of 0.8 gives 80. Both boxes
    ''' must hold text that CDec can parse.
    ''' </summary>
    Private Sub UpdateExchangeResult()

        'Update the interesting to result
        Dim decResult As Decimal = Decimal.Multiply(CDec(dtxFromAmount.Text), CDec(dtxDirectExchangeRate.Text))
        dtxInSelectedBaseCurrency.Text = CStr(decResult)

    End Sub

    Private Sub dtxDirectExchangeRate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtxDirectExchangeRate.TextChanged
        ' Only the box the user is typing in recomputes its partner. When the partner's Text is
        ' set here, its own handler sees it is not focused and only refreshes the result, so the
        ' two boxes do not keep updating each other.
        If dtxDirectExchangeRate.Focused Then
            If Not CDec(dtxDirectExchangeRate.Text) = 0 Then
                ' The indirect rate is the reciprocal; a direct rate of 0.8 gives 1.25. A zero
                ' rate is skipped to avoid dividing by zero.
                dtxIndirectExchangeRate.Text = CStr(Decimal.Divide(1, CDec(dtxDirectExchangeRate.Text)))
            End If
        End If

        UpdateExchangeResult()
    End Sub

    Private Sub dtxIndirectExchangeRate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtxIndirectExchangeRate.TextChanged
        If dtxIndirectExchangeRate.Focused Then
            If Not CDec(dtxIndirectExchangeRate.Text) = 0 Then
                ' Mirror of the direct-rate handler: an indirect rate of 1.25 sets the direct rate
                ' to 0.8.
                dtxDirectExchangeRate.Text = CStr(Decimal.Divide(1, CDec(dtxIndirectExchangeRate.Text)))
            End If
        End If

        UpdateExchangeResult()
    End Sub

#End Region

    ''' <summary>
    ''' This routine gets the most recent conversion rate available 
    ''' for that particular calendar date and then calculates 
    ''' the normal inverse for the indirect rate and vice versa
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetRatesFromWebService()

        Try
            If Me.dteConversion.DateValue = Nothing Then
                MessageBox.Show("Please enter a date for retrieving exchange rate.", "Exchange Rates", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Index 0 is the "-- Select --" placeholder added in Load.
            If Me.cmbConvertFrom.SelectedIndex = 0 Then
                MessageBox.Show("Please select a currency to convert from.", "Exchange Rates", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If Me.cmbConvertTo.SelectedIndex = 0 Then
                MessageBox.Show("Please select a currency to convert to.", "Exchange Rates", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim objForeignExchangeService As New ForeignExchangeService.ForeignExchange
            Dim listParams As New List(Of Object)
            listParams.Add("YOUR_ACCESS_KEY")
            listParams.Add("YOUR_SERVICE_PASSWORD")
            Dim stringCurrencyFrom As String = Me.cmbConvertFrom.SelectedItem.ToString
            Dim stringCurrencyTo As String = Me.cmbConvertTo.SelectedItem.ToString
            ' Only the three-letter code prefix of each list item is sent to the service.
            listParams.Add(stringCurrencyFrom.Substring(0, 3))
            listParams.Add(stringCurrencyTo.Substring(0, 3))
            ' The result holds two parallel arrays: dates at position 0 and rates at position 1,
            ' with matching indices.
            Dim objResult As Object() = objForeignExchangeService.GetForeignExchangeList(listParams.ToArray)

            Dim objDates As Object() = CType(objResult(0), Object())
            Dim objConversionRates As Object() = CType(objResult(1), Object())
            ' The service signals failure by putting "False" in the first entry of both arrays.
            If objDates(0).ToString.Equals("False") AndAlso objConversionRates(0).ToString.Equals("False") Then
                MessageBox.Show("There was an error retrieving exchange rate data from the server." & vbNewLine & "If the problem persists, please contact ElsaRex support.", "Exchange Rates", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim htAllDates As New Hashtable
            ' Index 0 of both arrays holds only the status flag, so rates start at index 1. Blank
            ' dates and the end marker are skipped.
            For intTempCount As Integer = 1 To objDates.Length - 1
                If Not (objDates(intTempCount).ToString() = "" OrElse objDates(intTempCount).ToString() = "ENDARRAY") Then
                    Dim strTempDate As String = objDates(intTempCount).ToString()
                    ' Dates arrive as text with the month at characters 0-1, the day at 3-4 and
                    ' the year at 6-9. Adding a date that is already present throws, which the
                    ' Catch below reports.
                    Dim datTempDate As New Date(CInt(strTempDate.Substring(6, 4)), CInt(strTempDate.Substring(0, 2)), CInt(strTempDate.Substring(3, 2)))
                    htAllDates.Add(datTempDate, CType(objConversionRates(intTempCount), Decimal))
                End If
            Next

            Dim datConversionDate As Date = Me.dteConversion.DateValue
            Dim strResult As String = String.Empty
            Dim Clicked As Boolean = False
            ' Searches for the nearest date with a rate. A past date first steps forward one day
            ' at a time until it finds a rate or reaches today. From then on, or if the selected
            ' date is today or later, it restarts from the selected date and steps backward. It
            ' gives up once it is more than one month before the selected date. For example, a
            ' date three days ago with no data for it or after walks forward to today, then
            ' searches back up to a month.
            Do
                If htAllDates.ContainsKey(datConversionDate) Then
                    strResult = htAllDates(datConversionDate).ToString()
                    Exit Do
                ElseIf (datConversionDate >= Today.Date) Or Clicked Then
                    If Clicked = False Then
                        Clicked = True
                        ' On the first switch to backward search, the start is reset so the search
                        ' begins just before the user's date rather than before today.
                        datConversionDate = Me.dteConversion.DateValue
                    End If

                    datConversionDate = datConversionDate.Date.AddDays(-1)
                    If datConversionDate < Me.dteConversion.DateValue.AddMonths(-1) Then
                        MessageBox.Show("ElsaRex has searched back for conversion rates back to " & Utilities.FormatDateAsString(datConversionDate) & " and has not been able to find conversion rates for this currency pair.", "Data not available", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                ElseIf datConversionDate < Today.Date Then
                    datConversionDate = datConversionDate.Date.AddDays(1)
                End If
            Loop Until Not (strResult.Equals(String.Empty))

            ' Warns the user whenever the rate used comes from a different day than the one
            ' requested.
            If Not datConversionDate.Equals(Me.dteConversion.DateValue) Then
                MessageBox.Show("The conversion rate for " & Utilities.FormatDateAsString(Me.dteConversion.DateValue) & " could not be found and may not be available." & vbNewLine & vbNewLine & _
                            "The conversion rate for " & Utilities.FormatDateAsString(datConversionDate) & " has been loaded instead.", "Data for " & Utilities.FormatDateAsString(Me.dteConversion.DateValue) & " is not available", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            Me.dtxDirectExchangeRate.Text = strResult
            ' Fills the indirect rate directly, because the TextChanged handlers only compute
            ' reciprocals for the focused box. A zero rate makes the division throw, and the Catch
            ' below reports it.
            Me.dtxIndirectExchangeRate.Text = CStr(Decimal.Divide(1, CDec(Me.dtxDirectExchangeRate.Text)))

            UpdateExchangeResult()

            ' The label shows the date the rate actually came from, which may differ from the
            ' requested date.
            Me.lblConversionResult.Text = Me.dtxFromAmount.Text & " " & stringCurrencyFrom.Substring(0, 3) & " in " & stringCurrencyTo.Substring(0, 3) & " on " & Utilities.FormatDateAsString(datConversionDate) & " :"

        Catch ex As Exception
            MessageBox.Show("There was an error obtaining the exchange rates for the currencies you selected. This could be due to a communication error or data may not exist for converting the selected currency pair." & vbNewLine & vbNewLine & "If the problem persists, please contact ElsaRex support.", "Exchange Rates", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub btnCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculate.Click
        ' GetRatesFromWebService handles its own exceptions, so the cursor is also restored after
        ' a failed lookup.
        Me.Cursor = Cursors.WaitCursor
        GetRatesFromWebService()
        Me.Cursor = Cursors.Arrow
    End Sub
End Class
