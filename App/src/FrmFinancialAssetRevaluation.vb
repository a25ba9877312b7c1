Public Class FrmFinancialAssetRevaluation


    Private DtSelectedDate As Date
    Private ObjRevaluationTh As Threading.Thread
    Private WithEvents FrmPrg As FrmReportProgress
    ''' <summary>
    ''' SetCursor and DisplayLablel let worker threads hand UI updates to the form's thread.
    ''' </summary>
    Private Delegate Sub SetCursor()
    Public Delegate Sub DisplayLablel()
    Private BlnInternetConnected As Boolean


#Region "Properties"
    Public Property InternetConnected() As Boolean
        Get
            Return BlnInternetConnected
        End Get
        Set(ByVal value As Boolean)
            BlnInternetConnected = value
        End Set
    End Property

    Public Property SelectedDate() As Date
        Get
            Return DtSelectedDate
        End Get
        Set(ByVal Value As Date)
            DtSelectedDate = Value
        End Set
    End Property


#End Region

#Region "ReportAborted"
    ''' <summary>
    ''' Abort raises ThreadAbortException in the worker; its Finally blocks still run.
    ''' </summary>
    Private Sub ReportAborted() Handles FrmPrg.Aborted
        SetDefaultCursor()
        ObjRevaluationTh.Abort()
    End Sub
#End Region

#Region "Set Cursor"
    Private Sub SetWaitCursor()
        If Me.InvokeRequired = True Then
            Dim objSetWaitCursor As New SetCursor(AddressOf SetWaitCursor)
            Me.Invoke(objSetWaitCursor)
        Else
            Me.Cursor = Cursors.WaitCursor
        End If
    End Sub
    Private Sub SetDefaultCursor()
        If Me.InvokeRequired = True Then
            Dim objSetDefaultCursor As New SetCursor(AddressOf SetDefaultCursor)
            Me.Invoke(objSetDefaultCursor)
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub
#End Region

#Region "Revalue for whole dAte range"
    ''' <summary>
    ''' Revalues all assets for the selected date range.
    ''' </summary>
    Private Sub StartAllDatesRevaluation()
        Try
            ' These caches live for one run and are shared by all assets.
            Dim HshAssetRevalPrice As New Hashtable                 'Hash table to store revalue price for an asset. It contains Asset code as key and Revaluation Price as value
            Dim HshExchangeRate As New Hashtable                    'Hash table to store foreign Exchange rates downloaded. It contains KEY as Foreign Currency - Date and value as exchange rate
            Dim ArrCodesDownloaded As New ArrayList                 'List of all asset-exchange pair downloaded so far
            Dim HshExchangeDownloaded As New Hashtable              'Hash table to store the currencies downloaded so far. It will contain the listof dates downloaded so far for a given currency.
            Dim intDateDiff As Integer
            ' Validation keeps To on or after From, so Math.Abs leaves the count unchanged: 1 to 5
            ' Jan gives 4.
            intDateDiff = Math.Abs(DateDiff(DateInterval.Day, Me.DctFrom.DateValue, Me.DctTo.DateValue))
            Try
                For Each ObjAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
                    Try
                    ' Skipped assets still advance the bar by the same step as processed ones,
                    ' keeping the total in line with the maximum set by the caller.
                    If TypeOf ObjAsset Is Cash OrElse TypeOf ObjAsset Is FinancialBase = False Then
                        FrmPrg.UpdateValueBy(intDateDiff)
                        Continue For
                    End If
                    Dim ObjFinAsset As FinancialBase = ObjAsset
                    FrmPrg.UpdateSetMinorMessageOnly(ObjFinAsset.ToString)
                    ' A non-zero length converts to True. Assets with a blank exchange ID are
                    ' skipped without any message, as are those whose exchange is not found.
                    If ObjFinAsset.ExchangeID.Trim.Length Then
                        Dim objExchange As Exchange
                        objExchange = GlobalValues.CurrentEntity.ExchangeCollection.GetObjectById(ObjFinAsset.ExchangeID)
                        If objExchange Is Nothing = False Then
                            Dim dtCurrDate As Date = Me.DctFrom.DateValue
                            Dim DtEndDate As Date = Me.DctTo.DateValue
                            Dim DtStartDate As Date = Me.DctFrom.DateValue
                            Dim decRevaluationPrice As Decimal
                            ' The end date itself is not visited. From 1 to 5 Jan gives 1–4 Jan,
                            ' four days, matching the progress step intDateDiff.
                            While dtCurrDate < DtEndDate
                                ' Dates on which the asset's status is Sold are skipped.
                                If Not (ObjFinAsset.Status(dtCurrDate) = AssetStatus.Sold) Then
                                    decRevaluationPrice = GetAddRevalPriceForDateRange(HshAssetRevalPrice, ObjFinAsset, objExchange, DtStartDate, DtEndDate _
                                                    , dtCurrDate, HshExchangeRate, ArrCodesDownloaded, HshExchangeDownloaded)
                                    ' Zero means no price for that day, and nothing is recorded
                                    ' for it.
                                    If decRevaluationPrice <> 0 Then
                                        FrmPrg.UpdateSetProgress(ObjFinAsset.ToString & " for " & Utilities.FormatDateAsString(dtCurrDate) & " : " & Utilities.FormatAsLocalCurrency(decRevaluationPrice, 2))
                                        Dim newRevaluation As New Revaluation(dtCurrDate, ObjFinAsset, decRevaluationPrice, Nothing)
                                        'To add a newly created Revaluation
                                        Try
                                            ' An exception here is ignored so the remaining dates
                                            ' still run.
                                            ObjFinAsset.RevaluationCollection.AddRevaluation(newRevaluation)
                                        Catch ex As Exception
                                        End Try
                                    End If
                                End If
                                dtCurrDate = dtCurrDate.AddDays(1)
                            End While
                        End If
                        'If there is no Exchange name present then continue for rest of assets.
                    End If
                    Catch ex As Exception When Not TypeOf ex Is Threading.ThreadAbortException
                        MessageBox.Show(ObjAsset.ToString & " could not be revalued." & vbCrLf & "Reason: " & ex.Message, "Revaluation Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                    FrmPrg.UpdateValueBy(intDateDiff)
                Next
            Catch ex As Exception
            End Try
        Finally
            Controller.SaveCurrentEntity(False)
            FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
        End Try
    End Sub

#End Region

#Region "Revalue for a particular day"
    ''' <summary>
    ''' Revalue all the assets for a particular day
    ''' </summary>
    Private Sub StartRevaluation()
        Dim sbrRevaluedAssets As New System.Text.StringBuilder
        Dim sbrErrorMessage As New System.Text.StringBuilder
        Dim intTotalRevaluedAssets As Integer = 0
        Dim HshAssetRevalPrice As New Hashtable             'Hash table to store revalue price for an asset. It contains Asset code as key and Revaluation Price as value
        Dim HshExchangeRate As New Hashtable                'Hash table to store foreign Exchange rates downloaded. It contains KEY as Foreign Currency - Date and value as exchange rate
        Dim HshExchangeDownloaded As New Hashtable          'Hash table to store the currencies downloaded so far. It will contain the listof dates downloaded so far for a given currency.
        For Each objAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
            Try
                If TypeOf objAsset Is Cash OrElse TypeOf objAsset Is FinancialBase = False Then
                    'The Finally below updates the value of progress bar by 1.
                    Continue For
                End If
                Dim ObjFinAsset As FinancialBase = objAsset
                FrmPrg.UpdateSetProgress("Asset: " & ObjFinAsset.ToString)
                If ObjFinAsset.ExchangeID.Trim.Length Then
                    Dim objExchange As Exchange
                    objExchange = GlobalValues.CurrentEntity.ExchangeCollection.GetObjectById(ObjFinAsset.ExchangeID)
                    If objExchange Is Nothing = False Then
                        If ObjFinAsset.Status(SelectedDate) <> AssetStatus.Sold Then
                            Dim decRevaluationPrice As Decimal = GetAddRevalPrice(HshAssetRevalPrice, ObjFinAsset, objExchange, HshExchangeRate, HshExchangeDownloaded)
                            If decRevaluationPrice <> 0 Then
                                Dim newRevaluation As New Revaluation(SelectedDate, ObjFinAsset, decRevaluationPrice, Nothing)
                                'To add a newly created Revaluation
                                Try
                                    ObjFinAsset.RevaluationCollection.AddRevaluation(newRevaluation)
                                    sbrRevaluedAssets.Append(ObjFinAsset.ToString & vbCrLf)
                                    intTotalRevaluedAssets += 1
                                Catch ex As Exception
                                    sbrErrorMessage.Append(objAsset.ToString & ", Reason: " & ex.Message & vbCrLf)
                                End Try
                            Else
                                ' A zero price from GetAddRevalPrice means no closing price, or no
                                ' rate to convert it, was found for the day.
                                sbrErrorMessage.Append(objAsset.ToString & ", Reason: Asset Price not available for " & SelectedDate.ToShortDateString & vbCrLf)
                            End If

                        Else
                            sbrErrorMessage.Append(objAsset.ToString & ", Reason: Asset not owned on this date" & vbCrLf)
                        End If
                    End If
                    'If there is no Exchange name present then continue for rest of assets.
                End If
            Catch ex As Exception
                ' The Finally below still runs, so the bar advances for a failed asset too.
                sbrErrorMessage.Append(objAsset.ToString & ", Reason: " & ex.Message & vbCrLf)
                Continue For
            Finally
                FrmPrg.UpdateSetValueOnly(1)
            End Try
        Next
        Try
            Controller.SaveCurrentEntity(False)
            FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
            If sbrRevaluedAssets.ToString.Trim.Length > 0 Then
                ' Up to 250 characters of names are listed; a longer list is reduced to a count.
                If sbrRevaluedAssets.ToString.Trim.Length < 250 Then
                    MessageBox.Show("Successfully Revalued: " & vbCrLf & sbrRevaluedAssets.ToString & vbCrLf & "Please note that any assets purchased after " & SelectedDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & " have not been revalued.", "Successfully Revalued", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("Successfully Revalued " & intTotalRevaluedAssets.ToString & " assets." & vbCrLf & "Please note that any assets purchased after " & SelectedDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & " have not been revalued.", "Successfully Revalued", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            End If
            If sbrErrorMessage.ToString.Length > 0 Then
                If sbrErrorMessage.ToString.Length < 250 Then
                    MessageBox.Show("Revaluation Failed: " & vbCrLf & sbrErrorMessage.ToString, "Revaluation Failed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("Some revaluations did not process as there is no price data " & _
                    "or you did not own any of that asset for the selected date.", "Revaluation Failed", _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If
            End If
        Catch ex As Exception
            ' If showing a message fails, the save, progress completion and cursor reset are
            ' attempted again.
            Controller.SaveCurrentEntity(False)
            FrmPrg.UpdateSetComplete()
            SetDefaultCursor()
        End Try
    End Sub
#Region "Modifications"
    ''' <summary>
    ''' Get the revaluation price from Online Share Price datacontroller for the specified period. Return a Hashtable containing Dates and Revaluation prices. The currency may/may not be converted
    ''' </summary>
    ''' <param name="ArgFinAsset">Financial Asset object to be revalued</param>
    ''' <param name="ArgExchange">Exchange associated with the finance asset</param>
    ''' <returns>Hashtable containing Date as key and Revaluation price as value. If there is a exception then an empty Hashtable is returned</returns>
    Private Function GetRevaluePrice(ByVal ArgFinAsset As FinancialBase, ByVal ArgExchange As Exchange, _
    ByVal argStartDate As Date, ByVal argEndDate As Date) As Hashtable
        ' On exception the empty table created here is returned, not Nothing.
        Dim HshRevaluationPrice As New Hashtable             'Hash table to store revalue price for an asset. It contains Transaction date as key and Revaluation Price as value
        Dim SPRDataController As New SharePriceDataController
        Dim objExchange As Exchange
        Try
            objExchange = GlobalValues.CurrentEntity.ExchangeCollection.GetObjectById(ArgFinAsset.ExchangeID)
            HshRevaluationPrice = SharePriceDataController.GetClosingPrices(ArgFinAsset.Code, objExchange.Suffix, argStartDate, argEndDate)
        Catch ex As Exception
        End Try
        Return HshRevaluationPrice
    End Function

    ''' <summary>
    ''' Range variant. On the first date asked for a code, it fetches closing prices for the whole
    ''' range and converts each to base currency. Each is cached under a code-exchange-date key,
    ''' e.g. "ABC-XYZ-" followed by the date in the current culture's short format. Later dates are
    ''' read from the cache. A date with no price returns 0. A failed fetch also gives 0, since the
    ''' function then ends without a Return.
    ''' </summary>
    Private Function GetAddRevalPriceForDateRange(ByRef ArgHshAssetRevalPrice As Hashtable, ByVal ArgAsset As FinancialBase, ByVal ArgExchange As Exchange _
         , ByVal ArgStartDate As Date, ByVal ArgEndDate As Date, ByVal ArgSelectedDate As Date, ByRef ArgHshExchangeRate As Hashtable _
         , ByRef ArgArrCodesDownloaded As ArrayList, ByRef ArrHshExchangeDownloaded As Hashtable) As Decimal
        'Check in the Hash table if the value is already there for that asset-exchange combination, then add that value to the asset value
        'If not, get the revaluation price for that asset-exchange combination for given period and add to assetvalue
        If ArgArrCodesDownloaded.Contains(ArgAsset.Code & "-" & ArgExchange.Name) Then
            'The asset has already been downloaded
            If ArgHshAssetRevalPrice.ContainsKey(ArgAsset.Code & "-" & ArgExchange.Name & "-" & ArgSelectedDate.ToShortDateString) Then
                Return ArgHshAssetRevalPrice.Item(ArgAsset.Code & "-" & ArgExchange.Name & "-" & ArgSelectedDate.ToShortDateString)
            Else
                'Asset not traded on that day, so date does not have a value
                'but asset must have been owned for at least one day during the range
                Return 0
            End If
        Else
            'The asset has not been downloaded yet. So check the datecollection for downloaded prices
            Dim HshCodeRevaluePrice As Hashtable = GetRevaluePrice(ArgAsset, ArgExchange, ArgStartDate, ArgEndDate)
            If HshCodeRevaluePrice Is Nothing = False Then
                For Each DtTrans As Date In HshCodeRevaluePrice.Keys
                    Dim decRevaluePrice As Decimal = HshCodeRevaluePrice.Item(DtTrans)
                    If ArgExchange.CurrencyCode.Equals(GlobalValues.CurrentEntity.BaseCurrencyCode) = False Then
                        Dim decExchangeRate As Decimal = GetAddExchangeRate(ArgHshExchangeRate, DtTrans, ArgExchange.CurrencyCode, ArrHshExchangeDownloaded)
                        ' A zero rate means none was found; no price is then stored for that
                        ' date.
                        If decExchangeRate <> 0 Then
                            decRevaluePrice = decExchangeRate * decRevaluePrice
                        Else
                            Continue For
                        End If
                    End If
                    ' Hashtable.Add throws on a duplicate key, so the first price stored for a
                    ' code, exchange and date is kept.
                    If Not ArgHshAssetRevalPrice.ContainsKey(ArgAsset.Code & "-" & ArgExchange.Name & "-" & DtTrans.ToShortDateString) Then
                        ArgHshAssetRevalPrice.Add(ArgAsset.Code & "-" & ArgExchange.Name & "-" & DtTrans.ToShortDateString, decRevaluePrice)
                    End If
                Next
                ' The code is marked even when no prices came back, so later dates in the range do
                ' not fetch again.
                ArgArrCodesDownloaded.Add(ArgAsset.Code & "-" & ArgExchange.Name)
                'we have added the entries to the hash , but the ArgSelected date may not be available to us
                If (ArgHshAssetRevalPrice.ContainsKey(ArgAsset.Code & "-" & ArgExchange.Name & "-" & ArgSelectedDate.ToShortDateString)) Then
                    Return ArgHshAssetRevalPrice.Item(ArgAsset.Code & "-" & ArgExchange.Name & "-" & ArgSelectedDate.ToShortDateString)
                Else
                    'Asset not traded on that day, so date does not have a value
                    'but asset must have been owned for at least one day during the range
                    Return 0
                End If
            Else
                'can't get revaluation price, so just exit
            End If
        End If
    End Function

    ''' <summary>
    ''' Single-day variant. It asks for SelectedDate only and caches the converted price under the
    ''' same key format as the range variant.
    ''' </summary>
    Private Function GetAddRevalPrice(ByRef ArgHshAssetRevalPrice As Hashtable, ByVal ArgAsset As FinancialBase _
             , ByVal ArgExchange As Exchange, ByRef ArgHshExchangeRate As Hashtable, ByRef ArrHshExchangeDownloaded As Hashtable) As Decimal
        'Check in the Hash table if the value is already there for that asset-exchange combination, then add that value to the asset value
        'If not, get the revaluation price for that asset-exchange combination for given period and add to assetvalue
        If ArgHshAssetRevalPrice.ContainsKey(ArgAsset.Code & "-" & ArgExchange.Name & "-" & Me.SelectedDate.ToShortDateString) Then
            'The asset has already been downloaded
            Return ArgHshAssetRevalPrice.Item(ArgAsset.Code & "-" & ArgExchange.Name & "-" & Me.SelectedDate.ToShortDateString)
        Else
            'The asset has not been downloaded yet. So check the datecollection for downloaded prices
            Dim HshRevaluePrice As Hashtable = GetRevaluePrice(ArgAsset, ArgExchange, Me.SelectedDate, Me.SelectedDate)
            ' If the selected date has no entry, as on a day without trading, 0 is returned and
            ' nothing is cached.
            If HshRevaluePrice Is Nothing = False AndAlso HshRevaluePrice.ContainsKey(SelectedDate) = True Then
                Dim decClosingPrice As Decimal = HshRevaluePrice.Item(Me.SelectedDate)

                'Now convert the value into Entity's Base Currency
                If ArgExchange.CurrencyCode.Equals(GlobalValues.CurrentEntity.BaseCurrencyCode) = False Then
                    Dim decExchangeRate As Decimal = GetAddExchangeRate(ArgHshExchangeRate, Me.SelectedDate, ArgExchange.CurrencyCode, ArrHshExchangeDownloaded)
                    ' As in the range variant, a zero rate means no price in base currency.
                    If decExchangeRate <> 0 Then
                        decClosingPrice = decExchangeRate * decClosingPrice
                    Else
                        Return 0
                    End If
                End If
                ' The key was found absent above, so this Add cannot collide.
                ArgHshAssetRevalPrice.Add(ArgAsset.Code & "-" & ArgExchange.Name & "-" & Me.SelectedDate.ToShortDateString, decClosingPrice)
                Return decClosingPrice
            Else
                'Revalue price is not available for the asset
                Return 0
            End If
        End If
    End Function

    Private Function GetAddExchangeRate(ByVal ArgHshExchange As Hashtable, ByVal ArgSelectedDate As Date _
         , ByVal ArgExchangeCurrCode As String, ByRef ArrHshExchangeDownloaded As Hashtable) As Decimal
        ' Each currency is downloaded at most once per run. If the download returns Nothing the
        ' currency is not marked, so the next request calls the service again.
        If ArrHshExchangeDownloaded.ContainsKey(ArgExchangeCurrCode) = True Then
            ' When the currency is cached but this exact date is not, control falls through to the
            ' nearest-date search below.
            If ArgHshExchange.ContainsKey(ArgExchangeCurrCode & "-" & ArgSelectedDate.ToShortDateString) = True Then
                'The exchange rate requested is available in the list of Exchange, so return the value.
                Return ArgHshExchange.Item(ArgExchangeCurrCode & "-" & ArgSelectedDate.ToShortDateString)
            End If
        Else
            Dim hshtemp As Hashtable = GetRatesFromWebService(ArgSelectedDate _
            , GlobalValues.CurrentEntity.BaseCurrencyCode, ArgExchangeCurrCode)

            If hshtemp Is Nothing = False Then
                Dim arrPreviousDays As New ArrayList
                For Each DtTemp As Date In hshtemp.Keys
                    If ArgHshExchange.ContainsKey(ArgExchangeCurrCode & "-" & DtTemp.ToShortDateString) = False Then
                        ArgHshExchange.Add(ArgExchangeCurrCode & "-" & DtTemp.ToShortDateString, CDec(hshtemp.Item(DtTemp)))
                    End If
                    arrPreviousDays.Add(DtTemp)
                Next
                If ArrHshExchangeDownloaded.ContainsKey(ArgExchangeCurrCode) = False Then
                    ArrHshExchangeDownloaded.Add(ArgExchangeCurrCode, arrPreviousDays)
                End If
            Else
                Return 0
            End If
        End If
        ' These are the dates the service returned for this currency; only they have a rate in
        ' ArgHshExchange.
        Dim arrCurrCode As ArrayList = CType(ArrHshExchangeDownloaded.Item(ArgExchangeCurrCode), ArrayList)
        If arrCurrCode.Count = 0 Then Return 0
        Dim strExchgRate As String = String.Empty
        Dim Flag As Boolean = False
        Dim decExchRate As Decimal
        Dim dtCurrDate As Date = ArgSelectedDate
        ' Finds the rate for the nearest date the service returned. From a date before today it
        ' walks forward a day at a time. On reaching today, or from a date after today, it restarts
        ' at the requested date and walks back. Example: rates exist for 21 and 24 May and 22 May
        ' is requested; 22 and 23 are checked, then the 24 May rate is returned.
        Do
            If arrCurrCode.Contains(dtCurrDate) Then
                strExchgRate = ArgHshExchange.Item(ArgExchangeCurrCode & "-" & dtCurrDate.ToShortDateString).ToString
                decExchRate = CDec(strExchgRate)
                Return decExchRate
            Else
                If dtCurrDate >= Today.Date Or Flag = True Then
                    'Get previous day rates
                    If Flag = False Then
                        Flag = True
                        dtCurrDate = ArgSelectedDate
                    End If
                    dtCurrDate = dtCurrDate.Date
                    dtCurrDate = dtCurrDate.AddDays(-1)
                ElseIf dtCurrDate < Today.Date Then
                    dtCurrDate = dtCurrDate.Date
                    dtCurrDate = dtCurrDate.AddDays(1)
                End If
            End If
        Loop Until strExchgRate.Equals(String.Empty) = False
    End Function

#End Region


#End Region

#Region "GetTransactionsFileInfo"
    ''' <summary>
    ''' Creates file name from the date(when the values are downloaded.
    ''' </summary>
    Private Function GetFileName(ByVal ArgDate As Date, ByVal ArgExchange As Exchange) As String
        ' Builds a zero-padded year-month-day name. 5 Mar 2007 gives "20070305.txt", or
        ' "2007\20070305.txt" when the exchange is grouped by years.
        Dim strMonth As String = String.Empty
        If ArgDate.Month < 10 Then
            strMonth = "0" & ArgDate.Month.ToString
        Else
            strMonth = ArgDate.Month.ToString
        End If
        Dim strDate As String = String.Empty
        If ArgDate.Day < 10 Then
            strDate = "0" & ArgDate.Day.ToString
        Else
            strDate = ArgDate.Day.ToString
        End If
        If ArgExchange.GroupedByYears = True Then
            Return ArgDate.Year.ToString & "\" & ArgDate.Year.ToString & strMonth & strDate & ".txt"
        Else
            Return ArgDate.Year.ToString & strMonth & strDate & ".txt"
        End If
    End Function
#End Region

#Region "Display messages via web service - BaseClasses module - moved here"

    Private Sub DisplayInfoLablel()
        Try
            'Check if internet connection is available
            If InternetConnectionChecker.IsInternetConnected("http://www.google.com.au") = True Then
                Me.InternetConnected = True
            Else
                Me.InternetConnected = False
            End If
            DisplayMessageLabel()
        Catch ex As Exception
            ' A failed check counts as no connection, and the label is left as it was.
            Me.InternetConnected = False
        End Try

    End Sub

    Private Sub DisplayMessageLabel()
        If Me.LblInfo.InvokeRequired = True Then
            Dim objDisplayLablel As New DisplayLablel(AddressOf DisplayMessageLabel)
            ' BeginInvoke posts the update without making the checking thread wait for the UI
            ' thread.
            Me.LblInfo.BeginInvoke(objDisplayLablel)
        Else
            If Me.InternetConnected = True Then
                Me.LblInfo.Text = ""
                Me.LblStar.Text = ""
            Else
                Me.LblStar.Text = "*"
                Me.LblInfo.Text = "Manage Invest is not able to access Internet."
            End If
        End If
    End Sub
#End Region

#Region "Form Events"

    Private Sub FrmFinancialAssetRevaluation_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Every way of closing reports OK to a ShowDialog caller, the title-bar close box
        ' included.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub FrmFinancialAssetRevaluation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call Utilities.CascadeHelp(Me, "AssetRevaluations.htm")
        Try
            ' The connectivity check runs off the UI thread so a slow check does not delay showing
            ' the form. The label is updated through DisplayMessageLabel.
            Dim ThInfoLabel As New Threading.Thread(AddressOf DisplayInfoLablel)
            ThInfoLabel.Start()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    Private Sub btnRevalueBetweenDates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRevalueBetweenDates.Click
        Me.SelectedDate = MctSelectedDates.SelectionStart.Date

        Dim DateDifference As Integer
        DateDifference = CInt(DateDiff(DateInterval.Day, Me.DctFrom.DateValue, Me.DctTo.DateValue))

        ' The designer's initial DateValue, New Date(0), equals this literal, so it stands for no
        ' date entered.
        If Me.DctFrom.DateValue = #12:00:00 AM# Then
            MessageBox.Show("Please enter a valid date", "Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.DctFrom.Focus()
            Exit Sub
        End If
        If Me.DctTo.DateValue = #12:00:00 AM# Then
            MessageBox.Show("Please enter a valid date", "Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.DctTo.Focus()
            Exit Sub
        End If
        If Me.DctTo.DateValue < Me.DctFrom.DateValue Then
            MessageBox.Show("Please enter a valid date range", "Invalid Date Range", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.DctFrom.Focus()
            Exit Sub
        End If

        ' Here the check runs on the UI thread and finishes before InternetConnected is read
        ' below.
        Call DisplayInfoLablel()

        If Me.InternetConnected <> True Then
            MessageBox.Show("Manage Invest is not able to access Internet." & vbCrLf & _
            "Please check that an internet connection is available and no software program is restricting Manage Invest's access." & vbCrLf & vbCrLf _
            & "Note: Without an Internet access, online price feeds will not be available.", "No Internet Access", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If MessageBox.Show("Are you sure you want revalue all financial assets " & _
        "with market values within the selected date range?" & vbCrLf & vbCrLf & _
            "Please note that this operation may take several minutes.", "Confirm Revaluation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            SetWaitCursor()
            FrmPrg = New FrmReportProgress("Revaluation of all financial assets")
            ' Each asset advances the bar by the day count, plus one spare step. Example: 10
            ' assets over a 4-day range give a maximum of 41.
            FrmPrg.UpdateSetMaxValue(GlobalValues.CurrentEntity.AssetCollection.Items.Count * DateDifference + 1)
            FrmPrg.Show()
            FrmPrg.UpdateSetProgress("Starting...")

            ObjRevaluationTh = New Threading.Thread(AddressOf StartAllDatesRevaluation)
            ObjRevaluationTh.IsBackground = True
            ObjRevaluationTh.Start()

            ' The UI thread keeps pumping messages until the worker ends. The worker's Me.Invoke
            ' calls for the cursor wait on this thread, so a blocking Join here would never
            ' return. The pumping also lets the progress dialog raise Aborted.
            Do Until ObjRevaluationTh.IsAlive = False
                Application.DoEvents()
            Loop
            MessageBox.Show("All possible financial assets have been revalued " & _
            "for all available dates" & vbCrLf & "within the selected date range." & vbCrLf & vbCrLf & _
            "Please note that there could be some assets may not " & _
            "have been revalued" & vbCrLf & "if they were not owned on the date of revaluation.", _
            "Revaluation Successful", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

    End Sub

    Private Sub btnRevalueForGivenDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRevalueForGivenDate.Click

        Call DisplayInfoLablel()

        If Me.InternetConnected <> True Then
            MessageBox.Show("Manage Invest is not able to access Internet." & vbCrLf & _
            "Please check that an internet connection is available and no software program is restricting Manage Invest's access." & vbCrLf & vbCrLf _
            & "Note: Without an Internet access, online price feeds will not be available.", "No Internet Access", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If MessageBox.Show("Are you sure you want revalue all financial assets " & _
            "with market value on the selected date?", "Confirm Revaluation", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            SetWaitCursor()
            FrmPrg = New FrmReportProgress("Revaluation of all financial assets")
            ' One step per asset, plus one.
            FrmPrg.UpdateSetMaxValue(GlobalValues.CurrentEntity.AssetCollection.Items.Count + 1)
            FrmPrg.Show()
            FrmPrg.UpdateSetProgress("Starting...")

            ObjRevaluationTh = New Threading.Thread(AddressOf StartRevaluation)
            ObjRevaluationTh.IsBackground = True
            ObjRevaluationTh.Start()

            ' Messages are pumped for the same reason as in the date-range handler: the worker's
            ' Invoke calls and the progress dialog need the UI thread.
            Do Until ObjRevaluationTh.IsAlive = False
                Application.DoEvents()
            Loop
        End If

    End Sub
    ''' <summary>
    ''' Gets the exchange rates for the given currency pair from the foreign exchange web service
    ''' and stores them by date in a Hashtable.
    ''' </summary>
    ''' <param name="argDate">Date for which currency rates are required</param>
    ''' <param name="argBaseCurrency">BASE currency</param>
    ''' <param name="argForeignCurrency">Currency pair of Base Currency</param>
    ''' <returns>A Hashtable containing Date as key and exchange rate as value, or Nothing on error</returns>
    Private Function GetRatesFromWebService(ByVal argDate As Date, ByVal argBaseCurrency As String, ByVal argForeignCurrency As String) As Hashtable
        Try
            Dim objGetForex As New ForeignExchangeService.ForeignExchange
            Dim objCollection As New List(Of Object)
            objCollection.Add("SERVICE_USER")
            objCollection.Add("SERVICE_PASSWORD")
            objCollection.Add(argForeignCurrency)
            objCollection.Add(argBaseCurrency)
            Dim objresult() As Object = objGetForex.GetForeignExchangeList(objCollection.ToArray)
            Dim arrDate() As Object = objresult(0)
            Dim arrRate() As Object = objresult(1)
            ' "False" in both first elements is the service's error signal. The caller then gets
            ' Nothing and treats the rate as 0.
            If arrDate(0).ToString.Equals("False") AndAlso arrRate(0).ToString.Equals("False") Then
                MessageBox.Show("There was an error retrieving exchange rate data from the server." & vbCrLf & _
                                "If the problem persists, please contact Manage Invest support.", _
                                "Exchange Rates", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If
            Dim HshDateExchangeRate As New Hashtable
            Dim DtDate As Date
            Dim StrDate As String
            Dim i As Integer
            'ArrDate is like: STARTARRAY;05/22/2007;05/23/2007;ENDARRAY
            'We need to convert all the dates from string to date
            'And the corresponding elements in arrExchangerate arraylist
            For i = 1 To arrDate.Length - 1
                ' Empty entries and the end marker are skipped. A repeated date makes Add throw,
                ' which ends in the general Catch below.
                If arrDate(i).ToString = "" OrElse arrDate(i).ToString = "ENDARRAY" Then Continue For
                StrDate = arrDate(i).ToString
                ' Dates arrive as month/day/year text at fixed positions: "05/22/2007" gives year
                ' 2007, month 05, day 22. The substrings become integers by implicit conversion.
                DtDate = New Date(StrDate.Substring(6, 4), StrDate.Substring(0, 2), StrDate.Substring(3, 2))
                HshDateExchangeRate.Add(DtDate, CDec(arrRate(i)))
            Next
            Return HshDateExchangeRate
        Catch ex As Threading.ThreadAbortException
            FrmPrg.UpdateSetComplete()
            Return Nothing
        Catch ex As Exception
            MessageBox.Show("There was an error obtaining the exchange rates for the currencies you selected. This could be due to a communication error or data may not exist for converting the selected currency pair." & vbCrLf & vbCrLf & _
            "If the problem persists, please contact Manage Invest support.", "Exchange Rates", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try

    End Function

#End Region

    ''' <summary>
    ''' MaxSelectionCount is 1, so SelectionStart is the one chosen date.
    ''' </summary>
    Private Sub MctSelectedDates_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MctSelectedDates.DateChanged
        DtSelectedDate = MctSelectedDates.SelectionStart.Date
    End Sub


End Class
