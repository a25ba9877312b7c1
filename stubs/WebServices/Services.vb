' Stand-in for the web services behind the program's SOAP proxies (SharePriceService,
' ForeignExchangeService, RssFeed, ErrorLogService, IxviFen) and for the plain web addresses it
' fetches. Each SOAP method is declared here in the shape its proxy sends and reads (wrapped
' document/literal), and the framework's XmlSerializer reads the request and writes the answer.
' The answers come from the data files: prices.csv (daily share prices), rates.csv (exchange
' rates), newsfeed.xml (news items) and sharedata\ (ticker lists); rows dated after today are not
' served. The activation service is a licence server: its stand-in always refuses.
Imports System.Data
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Xml.Linq
Imports System.Xml.Serialization

Public Class Services

    Private Const SoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private ReadOnly strData As String
    Private ReadOnly strLog As String
    Private ReadOnly objLogLock As New Object
    Private ReadOnly colOperations As New Dictionary(Of String, SoapOperation)
    Private ReadOnly colPrices As New Dictionary(Of String, List(Of PriceRow))(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly colRateDates As New List(Of Date)
    Private ReadOnly colRates As New Dictionary(Of String, List(Of Decimal))(StringComparer.OrdinalIgnoreCase)

    Public Sub New(ByVal argDataFolder As String, ByVal argLogFile As String)
        Me.strData = argDataFolder
        Me.strLog = argLogFile
        Me.LoadPrices()
        Me.LoadRates()

        Dim strSharePrice As String = "http://www.elsarex.com/webservices"
        Dim strLedgerHub As String = "http://www.ledgerhub.example/webservices"
        Dim strRss As String = "http://www.elsarex.example/webservices"
        Me.Add(strSharePrice, strSharePrice, "GetSharePriceDataURL", AddressOf Me.GetSharePriceDataURL, Member("GetSharePriceDataURLResult", GetType(Object())), Member("argList", GetType(Object())))
        Me.Add(strSharePrice, strSharePrice, "GetWatchListSharePriceURL", AddressOf Me.GetWatchListSharePriceURL, Member("GetWatchListSharePriceURLResult", GetType(Object)), Member("argList", GetType(Object())))
        Me.Add(strLedgerHub, strLedgerHub, "GetForeignExchangeList", AddressOf Me.GetForeignExchangeList, Member("GetForeignExchangeListResult", GetType(Object())), Member("argList", GetType(Object())))
        Me.Add(strRss, strRss, "GetRssNewsFeedDataSet", AddressOf Me.GetRssNewsFeedDataSet, Member("GetRssNewsFeedDataSetResult", GetType(DataSet)), Member("ArrCodes", GetType(Object())))
        Me.Add(strLedgerHub, "http://ledgerhub.example/ledgerservice", "AddLogEntry", AddressOf Me.AddLogEntry, Member("AddLogEntryResult", GetType(Object()), "LogEntryReturnTypes"), Member("LogEntryParameters", GetType(String)))
        Me.Add(strLedgerHub, strLedgerHub, "CheckValidity", AddressOf Me.CheckValidity, Member("CheckValidityResult", GetType(Object()), "ActivateReturnTypes"), Member("ActivateParameters", GetType(Object()), "ActivateParameters"))
    End Sub

#Region "HTTP"

    ''' <summary>Answers one request: a SOAP call, a ticker list, a price or quote file, or a plain page.</summary>
    Public Function Answer(ByVal argMethod As String, ByVal argUri As Uri, ByVal argHeaders As Dictionary(Of String, String), ByVal argBody As Byte(), ByVal argHost As String) As Reply
        If argMethod = "CONNECT" Then Return New Reply(501, "text/plain", "Tunnels are not served here.")
        If argMethod = "POST" AndAlso (argHeaders.ContainsKey("SOAPAction") OrElse (argHeaders.ContainsKey("Content-Type") AndAlso argHeaders("Content-Type").Contains("xml"))) Then
            Return Me.AnswerSoap(argBody, argHost)
        End If
        Dim colQuery As Dictionary(Of String, String) = ParseQuery(argUri.Query)
        Dim strPath As String = argUri.AbsolutePath
        If strPath.StartsWith("/sharedata/", StringComparison.OrdinalIgnoreCase) Then
            Dim strFile As String = Path.Combine(Me.strData, "sharedata", Path.GetFileName(strPath))
            If File.Exists(strFile) Then Return New Reply(200, "text/plain; charset=utf-8", File.ReadAllBytes(strFile))
            Return New Reply(404, "text/plain", "No such list: " & strPath)
        ElseIf strPath.Equals("/prices", StringComparison.OrdinalIgnoreCase) Then
            Return New Reply(200, "text/csv; charset=utf-8", Me.PriceTable(Value(colQuery, "s"), ParseDay(Value(colQuery, "from")), ParseDay(Value(colQuery, "to"))))
        ElseIf strPath.Equals("/quote", StringComparison.OrdinalIgnoreCase) Then
            Return New Reply(200, "text/csv; charset=utf-8", Me.Quote(Value(colQuery, "s")))
        End If
        Dim strPage As String = "<html><head><title>" & WebUtilityEncode(argUri.Host) & "</title></head><body>" & _
            "<p>" & WebUtilityEncode(argUri.Host & argUri.AbsolutePath) & "</p>" & _
            "<p>This address is answered by the local stand-in server; it has no page of its own.</p></body></html>"
        Return New Reply(200, "text/html; charset=utf-8", strPage)
    End Function

    Private Shared Function WebUtilityEncode(ByVal argText As String) As String
        Return System.Net.WebUtility.HtmlEncode(argText)
    End Function

    Private Shared Function ParseQuery(ByVal argQuery As String) As Dictionary(Of String, String)
        Dim colQuery As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each strPair As String In argQuery.TrimStart("?"c).Split("&"c)
            Dim intEquals As Integer = strPair.IndexOf("="c)
            If intEquals > 0 Then colQuery(Uri.UnescapeDataString(strPair.Substring(0, intEquals))) = Uri.UnescapeDataString(strPair.Substring(intEquals + 1).Replace("+", " "))
        Next
        Return colQuery
    End Function

    Private Shared Function Value(ByVal argQuery As Dictionary(Of String, String), ByVal argKey As String) As String
        Dim strValue As String = Nothing
        If argQuery.TryGetValue(argKey, strValue) Then Return strValue
        Return String.Empty
    End Function

    Private Shared Function ParseDay(ByVal argText As String) As Date
        Dim datDay As Date
        If Date.TryParseExact(argText, "yyyy-MM-dd", CultureInfo.InvariantCulture, DateTimeStyles.None, datDay) Then Return datDay
        Return Date.MinValue
    End Function

#End Region

#Region "SOAP"

    ''' <summary>One SOAP method: its wrapper element, its parameters and result, and what it does.</summary>
    Private Class SoapOperation
        Public Handler As Func(Of Object(), String, Object)
        Public Request As XmlSerializer
        Public Response As XmlSerializer
    End Class

    Private Shared Function Member(ByVal argName As String, ByVal argType As Type, Optional ByVal argElementName As String = Nothing) As XmlReflectionMember
        Dim objMember As New XmlReflectionMember()
        objMember.MemberName = argName
        objMember.MemberType = argType
        If argElementName IsNot Nothing Then objMember.XmlAttributes.XmlElements.Add(New XmlElementAttribute(argElementName))
        Return objMember
    End Function

    Private Sub Add(ByVal argBindingNs As String, ByVal argNs As String, ByVal argName As String, ByVal argHandler As Func(Of Object(), String, Object), ByVal argResult As XmlReflectionMember, ByVal ParamArray argParameters() As XmlReflectionMember)
        Dim objImporter As New XmlReflectionImporter(argBindingNs)
        objImporter.IncludeType(GetType(Object()))
        Dim objIn As XmlMembersMapping = objImporter.ImportMembersMapping(argName, argNs, argParameters, True)
        Dim objOut As XmlMembersMapping = objImporter.ImportMembersMapping(argName & "Response", argNs, New XmlReflectionMember() {argResult}, True)
        objIn.SetKey(argNs & ":" & argName & ":In")
        objOut.SetKey(argNs & ":" & argName & ":Out")
        Dim arrSerializers() As XmlSerializer = XmlSerializer.FromMappings(New XmlMapping() {objIn, objOut})
        Dim objOperation As New SoapOperation()
        objOperation.Handler = argHandler
        objOperation.Request = arrSerializers(0)
        objOperation.Response = arrSerializers(1)
        Me.colOperations.Add(argNs & " " & argName, objOperation)
    End Sub

    Private Function AnswerSoap(ByVal argBody As Byte(), ByVal argHost As String) As Reply
        Try
            Using objReader As XmlReader = XmlReader.Create(New MemoryStream(argBody))
                If Not objReader.ReadToFollowing("Body", SoapNs) Then Return Fault("soap:Client", "The request has no SOAP body.")
                objReader.Read()
                objReader.MoveToContent()
                Dim objOperation As SoapOperation = Nothing
                If Not Me.colOperations.TryGetValue(objReader.NamespaceURI & " " & objReader.LocalName, objOperation) Then
                    Return Fault("soap:Client", "Server did not recognize the request element " & objReader.LocalName & " (" & objReader.NamespaceURI & ").")
                End If
                Dim arrParameters() As Object = DirectCast(objOperation.Request.Deserialize(objReader), Object())
                Dim objResult As Object = objOperation.Handler(arrParameters, argHost)
                Return New Reply(200, "text/xml; charset=utf-8", Envelope(Sub(w) objOperation.Response.Serialize(w, New Object() {objResult})))
            End Using
        Catch ex As Exception
            Return Fault("soap:Server", ex.Message)
        End Try
    End Function

    Private Shared Function Envelope(ByVal argWriteBody As Action(Of XmlWriter)) As Byte()
        Dim objStream As New MemoryStream()
        Dim objSettings As New XmlWriterSettings()
        objSettings.Encoding = New UTF8Encoding(False)
        Using objWriter As XmlWriter = XmlWriter.Create(objStream, objSettings)
            objWriter.WriteStartDocument()
            objWriter.WriteStartElement("soap", "Envelope", SoapNs)
            objWriter.WriteAttributeString("xmlns", "xsi", Nothing, "http://www.w3.org/2001/XMLSchema-instance")
            objWriter.WriteAttributeString("xmlns", "xsd", Nothing, "http://www.w3.org/2001/XMLSchema")
            objWriter.WriteStartElement("soap", "Body", SoapNs)
            argWriteBody(objWriter)
            objWriter.WriteEndElement()
            objWriter.WriteEndElement()
            objWriter.WriteEndDocument()
        End Using
        Return objStream.ToArray()
    End Function

    Private Shared Function Fault(ByVal argCode As String, ByVal argMessage As String) As Reply
        Return New Reply(500, "text/xml; charset=utf-8", Envelope(Sub(w)
                                                                      w.WriteStartElement("soap", "Fault", SoapNs)
                                                                      w.WriteElementString("faultcode", argCode)
                                                                      w.WriteElementString("faultstring", argMessage)
                                                                      w.WriteEndElement()
                                                                  End Sub))
    End Function

#End Region

#Region "Share prices"

    Private Class PriceRow
        Public Day As Date
        Public Open, High, Low, Close As Decimal
        Public Volume As Long
    End Class

    ''' <summary>prices.csv: Code,Date,Open,High,Low,Close,Volume; the code carries its exchange suffix.</summary>
    Private Sub LoadPrices()
        For Each strLine As String In DataLines("prices.csv")
            Dim arrFields() As String = strLine.Split(","c)
            Dim objRow As New PriceRow()
            objRow.Day = Date.ParseExact(arrFields(1), "yyyy-MM-dd", CultureInfo.InvariantCulture)
            objRow.Open = Decimal.Parse(arrFields(2), CultureInfo.InvariantCulture)
            objRow.High = Decimal.Parse(arrFields(3), CultureInfo.InvariantCulture)
            objRow.Low = Decimal.Parse(arrFields(4), CultureInfo.InvariantCulture)
            objRow.Close = Decimal.Parse(arrFields(5), CultureInfo.InvariantCulture)
            objRow.Volume = Long.Parse(arrFields(6), CultureInfo.InvariantCulture)
            If Not Me.colPrices.ContainsKey(arrFields(0)) Then Me.colPrices.Add(arrFields(0), New List(Of PriceRow))
            Me.colPrices(arrFields(0)).Add(objRow)
        Next
        For Each colRows As List(Of PriceRow) In Me.colPrices.Values
            colRows.Sort(Function(a, b) a.Day.CompareTo(b.Day))
        Next
    End Sub

    ''' <summary>The data lines of a file of the data folder: no comments, no header, no blanks.</summary>
    Private Function DataLines(ByVal argFile As String) As IEnumerable(Of String)
        Return File.ReadAllLines(Path.Combine(Me.strData, argFile)).Where(Function(l) l.Trim().Length > 0 AndAlso Not l.StartsWith("#")).Skip(1)
    End Function

    Private Function KnownRows(ByVal argCode As String) As IEnumerable(Of PriceRow)
        Dim colRows As List(Of PriceRow) = Nothing
        If Not Me.colPrices.TryGetValue(argCode, colRows) Then Return Enumerable.Empty(Of PriceRow)()
        Return colRows.Where(Function(r) r.Day <= Date.Today)
    End Function

    ''' <summary>
    ''' argList: user, password, product, version, code, exchange suffix, start day, month, year,
    ''' end day, month, year. Answers {True, address of the closing-price table}.
    ''' </summary>
    Private Function GetSharePriceDataURL(ByVal argParameters() As Object, ByVal argHost As String) As Object
        Dim arrArgs() As Object = DirectCast(argParameters(0), Object())
        If arrArgs Is Nothing OrElse arrArgs.Length < 12 Then Throw New ArgumentException("GetSharePriceDataURL expects 12 arguments.")
        Dim strCode As String = Convert.ToString(arrArgs(4), CultureInfo.InvariantCulture) & Convert.ToString(arrArgs(5), CultureInfo.InvariantCulture)
        Dim datStart As New Date(ToInt(arrArgs(8)), ToInt(arrArgs(7)), ToInt(arrArgs(6)))
        Dim datEnd As New Date(ToInt(arrArgs(11)), ToInt(arrArgs(10)), ToInt(arrArgs(9)))
        Dim strUrl As String = "http://" & argHost & "/prices?s=" & Uri.EscapeDataString(strCode) & _
            "&from=" & datStart.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture) & "&to=" & datEnd.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
        Return New Object() {True, strUrl}
    End Function

    Private Shared Function ToInt(ByVal argValue As Object) As Integer
        Return Convert.ToInt32(argValue, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Date,Open,High,Low,Close,Volume,Adj Close for each trading day from argFrom to argTo; the
    ''' prices file holds no corporate actions, so the adjusted close is the close.
    ''' </summary>
    Private Function PriceTable(ByVal argCode As String, ByVal argFrom As Date, ByVal argTo As Date) As String
        Dim objTable As New StringBuilder("Date,Open,High,Low,Close,Volume,Adj Close" & vbLf)
        For Each objRow As PriceRow In Me.KnownRows(argCode).Where(Function(r) r.Day >= argFrom AndAlso r.Day <= argTo)
            objTable.Append(String.Format(CultureInfo.InvariantCulture, "{0:yyyy-MM-dd},{1},{2},{3},{4},{5},{4}" & vbLf, objRow.Day, objRow.Open, objRow.High, objRow.Low, objRow.Close, objRow.Volume))
        Next
        Return objTable.ToString()
    End Function

    ''' <summary>Answers the address of the quote line; the caller puts the code in place of &lt;&lt;&lt;@@@&gt;&gt;&gt;.</summary>
    Private Function GetWatchListSharePriceURL(ByVal argParameters() As Object, ByVal argHost As String) As Object
        Return "http://" & argHost & "/quote?s=<<<@@@>>>"
    End Function

    ''' <summary>
    ''' The latest trading day of a code as one line: code, last price, date, time, change from the
    ''' day before, open, high, low, volume. Empty for a code with no prices.
    ''' </summary>
    Private Function Quote(ByVal argCode As String) As String
        Dim colRows As List(Of PriceRow) = Me.KnownRows(argCode).ToList()
        If colRows.Count = 0 Then Return String.Empty
        Dim objLast As PriceRow = colRows(colRows.Count - 1)
        Dim decChange As Decimal = If(colRows.Count > 1, objLast.Close - colRows(colRows.Count - 2).Close, 0D)
        Return String.Format(CultureInfo.InvariantCulture, "{0},{1},{2:MM/dd/yyyy},4:00pm,{3},{4},{5},{6},{7}" & vbLf, _
                             argCode, objLast.Close, objLast.Day, decChange, objLast.Open, objLast.High, objLast.Low, objLast.Volume)
    End Function

#End Region

#Region "Exchange rates"

    ''' <summary>rates.csv: Date, then one column per currency with its units for one US dollar.</summary>
    Private Sub LoadRates()
        Dim arrLines() As String = File.ReadAllLines(Path.Combine(Me.strData, "rates.csv")).Where(Function(l) l.Trim().Length > 0 AndAlso Not l.StartsWith("#")).ToArray()
        Dim arrCurrencies() As String = arrLines(0).Split(","c)
        For i As Integer = 1 To arrCurrencies.Length - 1
            Me.colRates.Add(arrCurrencies(i).Trim(), New List(Of Decimal))
        Next
        For Each strLine As String In arrLines.Skip(1)
            Dim arrFields() As String = strLine.Split(","c)
            Me.colRateDates.Add(Date.ParseExact(arrFields(0), "yyyy-MM-dd", CultureInfo.InvariantCulture))
            For i As Integer = 1 To arrCurrencies.Length - 1
                Me.colRates(arrCurrencies(i).Trim()).Add(Decimal.Parse(arrFields(i), CultureInfo.InvariantCulture))
            Next
        Next
    End Sub

    ''' <summary>
    ''' argList: user, password, currency from, currency to. Answers {dates, rates}: each list starts
    ''' with a status (True, or False in both for a currency it does not know), then the dates as
    ''' MM/dd/yyyy and the units of the second currency for one of the first.
    ''' </summary>
    Private Function GetForeignExchangeList(ByVal argParameters() As Object, ByVal argHost As String) As Object
        Dim arrArgs() As Object = DirectCast(argParameters(0), Object())
        Dim strFrom As String = If(arrArgs IsNot Nothing AndAlso arrArgs.Length > 3, Convert.ToString(arrArgs(2), CultureInfo.InvariantCulture), Nothing)
        Dim strTo As String = If(arrArgs IsNot Nothing AndAlso arrArgs.Length > 3, Convert.ToString(arrArgs(3), CultureInfo.InvariantCulture), Nothing)
        If strFrom Is Nothing OrElse strTo Is Nothing OrElse Not Me.colRates.ContainsKey(strFrom.Trim()) OrElse Not Me.colRates.ContainsKey(strTo.Trim()) Then
            Return New Object() {New Object() {False}, New Object() {False}}
        End If
        Dim colFrom As List(Of Decimal) = Me.colRates(strFrom.Trim())
        Dim colTo As List(Of Decimal) = Me.colRates(strTo.Trim())
        Dim colDates As New List(Of Object) From {True}
        Dim colValues As New List(Of Object) From {True}
        For i As Integer = 0 To Me.colRateDates.Count - 1
            If Me.colRateDates(i) > Date.Today Then Continue For
            colDates.Add(Me.colRateDates(i).ToString("MM/dd/yyyy", CultureInfo.InvariantCulture))
            colValues.Add(Math.Round(colTo(i) / colFrom(i), 6))
        Next
        Return New Object() {colDates.ToArray(), colValues.ToArray()}
    End Function

#End Region

#Region "News feed, error log, activation"

    ''' <summary>The news items of the given codes (code with exchange suffix), newest first.</summary>
    Private Function GetRssNewsFeedDataSet(ByVal argParameters() As Object, ByVal argHost As String) As Object
        Dim colCodes As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        Dim arrCodes() As Object = DirectCast(argParameters(0), Object())
        If arrCodes IsNot Nothing Then
            For Each objCode As Object In arrCodes
                colCodes.Add(Convert.ToString(objCode, CultureInfo.InvariantCulture))
            Next
        End If
        Dim objSet As New DataSet("NewsFeed")
        Dim objTable As DataTable = objSet.Tables.Add("NewsItem")
        objTable.Columns.Add("Code", GetType(String))
        objTable.Columns.Add("Title", GetType(String))
        objTable.Columns.Add("Link", GetType(String))
        objTable.Columns.Add("Description", GetType(String))
        objTable.Columns.Add("PubDate", GetType(DateTime))
        Dim colItems = From i In XDocument.Load(Path.Combine(Me.strData, "newsfeed.xml")).Descendants("item")
                       Let d = DateTime.Parse(CStr(i.Element("pubDate")), CultureInfo.InvariantCulture)
                       Where colCodes.Contains(CStr(i.Element("category"))) AndAlso d <= DateTime.Now
                       Order By d Descending
                       Select i, d
        For Each objItem In colItems
            objTable.Rows.Add(CStr(objItem.i.Element("category")), CStr(objItem.i.Element("title")), CStr(objItem.i.Element("link")), CStr(objItem.i.Element("description")), objItem.d)
        Next
        objSet.AcceptChanges()
        Return objSet
    End Function

    ''' <summary>Appends the error report it receives to the log file; answers {True}.</summary>
    Private Function AddLogEntry(ByVal argParameters() As Object, ByVal argHost As String) As Object
        Dim strEntry As String = Convert.ToString(argParameters(0), CultureInfo.InvariantCulture)
        SyncLock Me.objLogLock
            Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(Me.strLog)))
            File.AppendAllText(Me.strLog, "==== " & DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & Environment.NewLine & strEntry & Environment.NewLine, New UTF8Encoding(False))
        End SyncLock
        Return New Object() {True}
    End Function

    ''' <summary>The activation (licence) server: its stand-in refuses every request, {False, False}.</summary>
    Private Function CheckValidity(ByVal argParameters() As Object, ByVal argHost As String) As Object
        Return New Object() {False, False}
    End Function

#End Region

End Class
