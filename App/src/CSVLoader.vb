#Region "****************************** Master Class CSVParser ****************************"
''' <summary>
''' Loading of a CSV file into a collection.
''' </summary>
Public Class CSVLoader

#End Region

#Region "*************** Main Program Function, one function does it all! ***************"

    ''' <summary>
    ''' Loads individual comma separated values from a file into a collection class.
    ''' </summary>
    ''' <param name="argFileName">String with the CSV filename.</param>
    ''' <param name="argIgroneLinesStartingWith">Ignore lines that start with this string, * for nothing.  Comments!</param>
    ''' <returns>ArrayList of CSV line items.</returns>
    Public Shared Function LoadCSVFile(ByVal argFileName As String, ByVal argIgroneLinesStartingWith As String) As ArrayList

        Dim ColReturnValues As New ArrayList
        Dim TextLineStr As String
        Dim ObjReader As IO.StreamReader

        Try

            ObjReader = New IO.StreamReader(argFileName)
            Do
                TextLineStr = ObjReader.ReadLine

                ' StartsWith("") is always True, so an empty prefix skips every line. Nothing
                ' throws and ends in the message box. "*" skips only lines that begin with an
                ' asterisk.
                If Not TextLineStr Is Nothing AndAlso Not TextLineStr.StartsWith(argIgroneLinesStartingWith) Then
                    ColReturnValues.Add(TextLineStr)
                End If

            Loop While Not TextLineStr Is Nothing
            ObjReader.Close()

        Catch ObjException As Exception
            ' On failure the user sees the error and the lines read so far are returned, possibly
            ' none. Callers cannot tell a partial read from a short file.
            MessageBox.Show("The file could not be read:" & vbCrLf & ObjException.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            'Do nothing with the returned values
        End Try

        Return ColReturnValues

    End Function

    ''' <summary>
    ''' Loads US Tax code, return the corresponding value in the collection class.
    ''' </summary>
    ''' <param name="argFileName">String with the CSV filename.</param>
    ''' <param name="argIgroneLinesStartingWith">Ignore lines that start with this string, * for nothing.  Comments!</param>
    ''' <returns>HashTable of us Tax CSV line items.</returns>
    Public Shared Function LoadCSVHashUSTaxFile(ByVal argFileName As String, ByVal argIgroneLinesStartingWith As String) As Hashtable

        Dim ColReturnValues As New Hashtable
        Dim TextLineStr As String
        Dim ObjReader As IO.StreamReader

        Try

            ObjReader = New IO.StreamReader(argFileName)
            Do
                TextLineStr = ObjReader.ReadLine

                If Not TextLineStr Is Nothing AndAlso Not TextLineStr.StartsWith(argIgroneLinesStartingWith) Then

                    ' Columns are split on every comma, and a comma inside quotes is treated as a
                    ' separator.
                    Dim ColData As New ArrayList(TextLineStr.Split(",".ToCharArray))

                    ' The first column is the key, and the first line with a given key wins, so
                    ' later duplicates are dropped. Keys compare case-sensitively.
                    If Not ColReturnValues.ContainsKey(ColData.Item(0).ToString) Then
                        ColReturnValues.Add(ColData.Item(0).ToString, TextLineStr)
                    End If
                End If

            Loop While Not TextLineStr Is Nothing
            ObjReader.Close()

        Catch ObjException As Exception
            MessageBox.Show("The file could not be read:" & vbCrLf & ObjException.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            'Do nothing with the returned values
        End Try

        Return ColReturnValues

    End Function

    ''' <summary>
    ''' Loads a CSV file into a Hashtable, return the corresponding value in the collection class.
    ''' </summary>
    ''' <param name="argFileName">String with the CSV filename.</param>
    ''' <param name="argIgroneLinesStartingWith">Ignore lines that start with this string, * for nothing.  Comments!</param>
    ''' <returns>HashTable of CSV line items.</returns>
    Public Shared Function LoadCSVHashFile(ByVal argFileName As String, ByVal argIgroneLinesStartingWith As String) As Hashtable

        Dim ColReturnValues As New Hashtable
        Dim TextLineStr As String
        Dim ObjReader As IO.StreamReader = Nothing

        Try

            ObjReader = New IO.StreamReader(argFileName)
            Do
                TextLineStr = ObjReader.ReadLine

                If Not TextLineStr Is Nothing AndAlso Not TextLineStr.StartsWith(argIgroneLinesStartingWith) Then

                    Dim ColData As New ArrayList(TextLineStr.Split(",".ToCharArray))

                    If Not ColReturnValues.ContainsKey(ColData.Item(0).ToString) Then
                        ' The value is column index 5 as a string. For example, A,x,x,x,x,12.5
                        ' stores "12.5" under "A". A line with fewer than six columns throws and
                        ' stops the load, keeping earlier rows.
                        ColReturnValues.Add(ColData.Item(0).ToString, ColData.Item(5))
                    End If
                End If

            Loop While Not TextLineStr Is Nothing
            ObjReader.Close()

        Catch ObjException As Exception
            If Not ObjReader Is Nothing Then ObjReader.Close()
            MessageBox.Show("The file could not be read:" & vbCrLf & ObjException.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            'Do nothing with the returned values
        End Try

        Return ColReturnValues

    End Function

    ''' <summary>
    ''' Loads a ASX Cash Transaction CSV file into a Hashtable, return the corresponding value in the collection class.
    ''' </summary>
    ''' <param name="argFileName">String with the CSV filename.</param>
    ''' <param name="argIgroneLinesStartingWith">Ignore lines that start with this string, * for nothing.  Comments!</param>
    ''' <returns>HashTable of ASX Share details.</returns>
    Public Shared Function LoadASXTransCSVHashFile(ByVal argFileName As String, ByVal argIgroneLinesStartingWith As String) As Hashtable

        Dim ColReturnValues As New Hashtable
        Dim TextLineStr As String
        Dim ObjReader As IO.StreamReader = Nothing
        Dim DummyLineCount As Integer

        Try

            ObjReader = New IO.StreamReader(argFileName)

            'DummyLineCount to hold the count of consumed lines
            DummyLineCount = 0

            Do
                TextLineStr = ObjReader.ReadLine

                If Not TextLineStr Is Nothing AndAlso Not TextLineStr.StartsWith(argIgroneLinesStartingWith) AndAlso DummyLineCount <> 0 Then


                    ' Each pass turns every comma inside the first quoted pair into '>' and
                    ' drops that pair's quotes, until no quote remains.
                    ' An unmatched quote throws, and the load returns Nothing.
                    Do While TextLineStr.IndexOf(""""c) > -1
                        TextLineStr = RemoveCommaInQuotes(TextLineStr)
                    Loop

                    ' Hyphens and parentheses are stripped from every column, dates included,
                    ' before splitting.
                    TextLineStr = TextLineStr.Replace("-", "")
                    TextLineStr = TextLineStr.Replace("(", "")
                    TextLineStr = TextLineStr.Replace(")", "")
                    ' Order matters here: real separators become '|' first, then the '>'
                    ' placeholders turn back into commas. For example, BUY,"1,000",x becomes
                    ' BUY,1>000,x, then BUY|1,000|x, which splits into BUY, 1,000 and x.
                    TextLineStr = TextLineStr.Replace(",", "|")
                    TextLineStr = TextLineStr.Replace(">", ",")

                    Dim ColData As New ArrayList(TextLineStr.Split("|".ToCharArray))

                    LoadTransactionImportExportObjects(ColReturnValues, ColData)

                End If

                DummyLineCount = DummyLineCount + 1

            Loop While Not TextLineStr Is Nothing
            ObjReader.Close()

        Catch ObjException As Exception
            If Not ObjReader Is Nothing Then ObjReader.Close()
            ' Unlike the other loaders, any bad row discards everything and returns Nothing.
            MessageBox.Show("The file is not in a correct format and could not be read.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try

        Return ColReturnValues

    End Function


    ''' Replaces the comma in quotes with predefined char example " " in the given string
    ''' Currently replaces , to > in text to finger out if the string contains commas within quotes
    Public Shared Function RemoveCommaInQuotes(ByVal StrLineString As String) As String

        Dim Pos1, Pos2, pos3 As Integer

        ' The string needs at least two quotes. With only one, Pos2 is -1, the count passed to
        ' IndexOf is negative, and it throws.
        Pos1 = StrLineString.IndexOf(""""c)
        Pos2 = StrLineString.IndexOf(""""c, Pos1 + 1)
        ' Every comma between the first pair of quotes is replaced. For example,
        ' a,"1,5",b gives a,1>5,b.
        pos3 = StrLineString.IndexOf(",", Pos1, Pos2 - Pos1)

        Dim RetStr As String = String.Empty

        If pos3 <> -1 Then
            RetStr = StrLineString.Substring(0, Pos1) & StrLineString.Substring(Pos1, Pos2 - Pos1).Replace(",", ">") & StrLineString.Substring(Pos2)
        Else
            RetStr = StrLineString
        End If

        'Removal of the quotes
        Pos1 = RetStr.IndexOf(""""c)
        RetStr = RetStr.Remove(Pos1, 1)
        Pos2 = RetStr.IndexOf(""""c)
        RetStr = RetStr.Remove(Pos2, 1)

        Return RetStr

    End Function

    ''' <summary>
    ''' Loads ASX Cash transactions into a Hashtable, return the corresponding value in the collection class.
    ''' </summary>
    ''' <param name="ArgHshTable">Hashtable reference argument.</param>
    ''' <param name="ColTokens">Values to be assigned to transaction objects.</param>
    Public Shared Sub LoadTransactionImportExportObjects(ByRef ArgHshTable As Hashtable, ByVal ColTokens As ArrayList)

        Dim DtTranDate As Date
        Dim dcmTradePrice, dcmTradeBrokerage, dcmTradeNettAmount As Decimal
        Dim EnuTransType As EnuTransType

        'Convert dates, decimals etc from the CSV into respective formats
        Dim StrTranDate As String = ColTokens(6).ToString.Trim
        DtTranDate = New Date
        dcmTradePrice = New Decimal
        dcmTradeBrokerage = New Decimal
        dcmTradeNettAmount = New Decimal
        ' The date is parsed with the current culture. An unparseable date throws, and the caller
        ' returns Nothing.
        DtTranDate = Convert.ToDateTime(StrTranDate)

        ' IsDefined on a string is case-sensitive, so the upper-cased text must equal a member
        ' name. An unknown type leaves EnuTransType at its zero value, and the row is grouped
        ' there.
        If [Enum].IsDefined(Type.GetType("EnuTransType"), ColTokens(0).ToString.Trim.ToUpper) Then
            EnuTransType = [Enum].Parse(Type.GetType("EnuTransType"), ColTokens(0).ToString.Trim.ToUpper, True)
        End If

        dcmTradePrice = Utilities.RemoveCurrencySign(ColTokens(2).ToString.Trim)
        dcmTradeBrokerage = Utilities.RemoveCurrencySign(ColTokens(4).ToString.Trim)
        dcmTradeNettAmount = Utilities.RemoveCurrencySign(ColTokens(5).ToString.Trim)

        '@Params: StrCode , dcmUnits,   dcmAmount,      DCMbrokerage,      SDecNettAmount,   DtDirTranDate , CashTranType, DtTranDate 
        Dim ImportExportData As New TransactionImportExport(ColTokens(1).ToString.Trim, dcmTradePrice, ColTokens(3).ToString.Trim, dcmTradeBrokerage, dcmTradeNettAmount, DtTranDate, ColTokens(0).ToString.Trim, DtTranDate)

        ' Rows are grouped per transaction type, each list in file order.
        If ArgHshTable.ContainsKey(EnuTransType) Then
            DirectCast(ArgHshTable.Item(EnuTransType), ArrayList).Add(ImportExportData)
        Else
            Dim ColTransactionsInfo As New ArrayList
            ColTransactionsInfo.Add(ImportExportData)
            ArgHshTable.Add(EnuTransType, ColTransactionsInfo)
        End If

    End Sub

    ''' <summary>
    ''' Loads a CSV file into a Hashtable, return the corresponding value in the collection class.
    ''' </summary>
    ''' <param name="argFileName">String with the CSV filename.</param>
    ''' <param name="argIgroneLinesStartingWith">Ignore lines that start with this string, * for nothing.  Comments!</param>
    ''' <returns>HashTable of CSV line items.</returns>
    Public Shared Function LoadCSVCHartPoints(ByVal argFileName As String, ByVal argIgroneLinesStartingWith As String) As Hashtable

        Dim ColReturnValues As New Hashtable
        Dim TextLineStr As String
        Dim ObjReader As IO.StreamReader = Nothing

        Try

            ObjReader = New IO.StreamReader(argFileName)
            Do
                TextLineStr = ObjReader.ReadLine

                If Not TextLineStr Is Nothing AndAlso Not TextLineStr.StartsWith(argIgroneLinesStartingWith) Then

                    Dim ColData As New ArrayList(TextLineStr.Split(",".ToCharArray))

                    ' The first row for each key wins.
                    If Not ColReturnValues.ContainsKey(ColData.Item(0).ToString) Then

                        ' Column 1 is not read, and every point gets New Date, which is 1 January
                        ' 0001. Columns 2 to 6 convert with the current culture, so a non-numeric
                        ' value there, such as a header row not excluded by the prefix, throws and
                        ' stops the load.
                        Dim ObjChartPoint As New ChartPoint(CType(ColData.Item(0), String),
                                                             New Date,
                                                             CType(ColData.Item(2), Decimal),
                                                             CType(ColData.Item(3), Decimal),
                                                             CType(ColData.Item(4), Decimal),
                                                             CType(ColData.Item(5), Decimal),
                                                             CType(ColData.Item(6), Decimal))

                        ColReturnValues.Add(ColData.Item(0).ToString, ObjChartPoint)

                    End If

                End If

            Loop While Not TextLineStr Is Nothing
            ObjReader.Close()

        Catch ObjException As Exception
            If Not ObjReader Is Nothing Then ObjReader.Close()
            MessageBox.Show("The file could not be read:" & vbCrLf & ObjException.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            'Do nothing with the returned values
        End Try

        Return ColReturnValues

    End Function

End Class

#End Region
