Imports System.Windows.Forms

Public Class SharePriceDataController
    ''' <summary>
    ''' Asks the share price service for a data URL and loads the rows it points to. Ranges of 200
    ''' days or more go as inclusive 200-day chunks merged into one table, so day 0 to day 450 is
    ''' fetched as 0–199, 200–399 and 400–450. Any failed or unusable reply makes the whole call
    ''' return Nothing, discarding chunks already loaded.
    ''' </summary>
    Public Shared Function GetClosingPrices(ByVal argCode As String, ByVal argSuffix As String, ByVal argStartDate As Date, ByVal argEndDate As Date, Optional ByVal argFullRecords As Boolean = False) As Hashtable
        ''Periods of 200 days or more are requested in chunks of 200 days.
        Dim objSharePriceDataService As New SharePriceService.SharePrice
        ' DateDiff counts day boundaries, so an end date before the start gives a negative value
        ' and takes this single-request path.
        If DateDiff(DateInterval.Day, argStartDate, argEndDate) < 200 Then
            ' The service reads this array by position: two credentials, two fixed strings, the
            ' share code and suffix, then the start and end dates as day, month, year.
            Dim ParamsList As New List(Of Object)
            ParamsList.Add("YOUR_SERVICE_USER")
            ParamsList.Add("YOUR_SERVICE_PASSWORD")
            ParamsList.Add("1")
            ParamsList.Add("1.0.0.0")
            ParamsList.Add(argCode)
            ParamsList.Add(argSuffix)
            ParamsList.Add(argStartDate.Day)
            ParamsList.Add(argStartDate.Month)
            ParamsList.Add(argStartDate.Year)
            ParamsList.Add(argEndDate.Day)
            ParamsList.Add(argEndDate.Month)
            ParamsList.Add(argEndDate.Year)
            Dim DataArray() As Object = objSharePriceDataService.GetSharePriceDataURL(ParamsList.ToArray)
            If Not DataArray Is Nothing Then
                ' Element 0 says whether the URL serves data, and element 1 is the URL itself.
                Dim UsesWS As Boolean = DataArray(0)
                Dim URL As String = DataArray(1)
                ' A URL naming an .htm or .html page is opened for the user instead of being
                ' parsed, and the caller gets Nothing.
                If Not URL.Contains(".html") AndAlso Not URL.Contains(".htm") Then
                    If UsesWS Then
                        Return GetTable(URL, argFullRecords)
                    Else
                        Return Nothing
                    End If
                Else
                    OpenInBrowser(URL)
                    Return Nothing
                End If
            Else
                Return Nothing
            End If
        Else
            Dim Table As New Hashtable
            Dim sdate As Date = argStartDate
            ' edate is sdate plus 199, so each chunk spans 200 days counting both ends.
            Dim edate As Date = sdate.AddDays(199)
            While edate <= argEndDate
                Dim ParamsList As New List(Of Object)
                ParamsList.Add("YOUR_SERVICE_USER")
                ParamsList.Add("YOUR_SERVICE_PASSWORD")
                ParamsList.Add("1")
                ParamsList.Add("1.0.0.0")
                ParamsList.Add(argCode)
                ParamsList.Add(argSuffix)
                ParamsList.Add(sdate.Day)
                ParamsList.Add(sdate.Month)
                ParamsList.Add(sdate.Year)
                ParamsList.Add(edate.Day)
                ParamsList.Add(edate.Month)
                ParamsList.Add(edate.Year)
                Dim DataArray() As Object = objSharePriceDataService.GetSharePriceDataURL(ParamsList.ToArray)
                If Not DataArray Is Nothing Then
                    Dim UsesWS As Boolean = DataArray(0)
                    Dim URL As String = DataArray(1)
                    If Not URL.Contains(".html") AndAlso Not URL.Contains(".htm") Then
                        If UsesWS Then
                            Dim subTable As Hashtable = GetTable(URL, argFullRecords)
                            If Not subTable Is Nothing Then
                                ' If two chunks return the same date, the value from the earlier
                                ' chunk is kept.
                                For Each key As Date In subTable.Keys
                                    If Not Table.ContainsKey(key) Then
                                        Table.Add(key, subTable(key))
                                    End If
                                Next
                            Else
                                Return Nothing
                            End If
                        Else
                            Return Nothing
                        End If
                    Else
                        OpenInBrowser(URL)
                        Return Nothing
                    End If
                Else
                    Return Nothing
                End If
                ' Each later chunk starts the day after the previous end and is clamped to
                ' argEndDate, and the loop stops once a chunk ends exactly there. A range of
                ' exactly 200 days therefore ends with a one-day chunk.
                If edate = argEndDate Then
                    Exit While
                Else
                    sdate = edate.AddDays(1)
                    edate = sdate.AddDays(199)
                    If edate > argEndDate Then
                        edate = argEndDate
                    End If
                End If
            End While
            Return Table
        End If
    End Function

    Private Shared Sub OpenInBrowser(ByVal argURL As String)
        ' Only an absolute http or https URL is handed to the shell's default handler; anything
        ' else is ignored without notice.
        Dim target As Uri = Nothing
        If Uri.TryCreate(argURL, UriKind.Absolute, target) AndAlso _
           (target.Scheme = Uri.UriSchemeHttp OrElse target.Scheme = Uri.UriSchemeHttps) Then
            System.Diagnostics.Process.Start(target.AbsoluteUri)
        End If
    End Sub

    ''' <summary>
    ''' Date -> closing price, or with argFullRecords Date -> TechnicalData from the rows' Date,Open,High,Low,Close,Volume,Adj Close.
    ''' </summary>
    Private Shared Function GetTable(ByVal argURL As String, Optional ByVal argFullRecords As Boolean = False) As Hashtable
        ' The whole response is read into memory and split on line feeds. A line containing "Date"
        ' anywhere is skipped as the header, and lines with five columns or fewer, such as a
        ' trailing empty line, are skipped too.
        Dim objStreamReader As System.IO.StreamReader
        Dim objWebRequest As System.Net.HttpWebRequest
        Dim objDataDump As String
        Try
            ''create a webrequest of the desired type
            objWebRequest = System.Net.HttpWebRequest.Create(argURL)
            ''get the stream reader for handling respective url
            Using objResponse As System.Net.WebResponse = objWebRequest.GetResponse
                objStreamReader = New System.IO.StreamReader(objResponse.GetResponseStream)
                ''read the whole stream
                objDataDump = objStreamReader.ReadToEnd()
                objStreamReader.Close()
            End Using
            Dim prices As New Hashtable
            For Each line As String In objDataDump.Split(vbLf)
                If line.Contains("Date") Then
                    ''do nothing
                Else
                    If line.Split(",".ToCharArray).Length > 4 Then
                        Dim dateStr As String = line.Split(",".ToCharArray)(0)
                        Dim priceStr As String = line.Split(",".ToCharArray)(4)
                        ' Dates and numbers are parsed with the current culture. One unparsable
                        ' row, or a repeated date that makes Hashtable.Add throw, ends in the
                        ' catch and loses the whole table.
                        Dim key As Date = Convert.ToDateTime(dateStr)
                        Dim price As Decimal = Convert.ToDecimal(priceStr)
                        Dim cols() As String = line.Split(",".ToCharArray)
                        If argFullRecords Then
                            ' Full records also read columns 5 and 6, so a row with only five or
                            ' six columns throws here and the call returns Nothing.
                            prices.Add(key, New TechnicalData(key, Convert.ToDecimal(cols(1)), Convert.ToDecimal(cols(2)), Convert.ToDecimal(cols(3)), price, Convert.ToDecimal(cols(5)), Convert.ToDecimal(cols(6))))
                        Else
                            prices.Add(key, price)
                        End If
                    End If
                End If
            Next
            Return prices
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
End Class
