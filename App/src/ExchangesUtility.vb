' Rebuilds the known share-code lists of every exchange in the current entity from data files
' under ManageInvestRegistry.FilesPath. Each refresh first empties every exchange's KnownCodes. It
' then fills them from defaultcodelist.csv, where each entry carries a code and an exchange
' suffix, and finally appends codes from three per-exchange text files matched by exchange name.
' The two public entry points run the same steps, and one also reports progress to a
' FrmReportProgress form. In that variant a single running value passes by reference from the CSV
' pass into each text-file pass, so the bar advances continuously: roughly 70 points for the CSV
' and about 10 for each text file.
Imports System.IO
<Serializable()> Public Class ExchangesUtility
    Public Shared Sub RefreshCodes()
        Dim TodayDate As Date = Today.Date
        Dim FormedDate As Date = GlobalValues.CurrentEntity.DateFormed
        Dim FileCodes As String = ManageInvestRegistry.FilesPath & "\defaultcodelist.csv"

        ' first remove all codes off every exchange
        For Each exch As Exchange In GlobalValues.CurrentEntity.ExchangeCollection.Items
            ' Replacing the lists rather than appending keeps a repeated refresh from duplicating
            ' codes; it must run before both loading passes, since they only add.
            exch.KnownCodes = New ArrayList
        Next
        If File.Exists(FileCodes) Then
            Dim ArrFileContents As ArrayList = CSVLoader.LoadCSVFile(FileCodes, "#")
            For Each LineParse As String In ArrFileContents
                ' An entry like "ABC.AX" yields code "ABC" and suffix "AX", looked up as ".AX";
                ' any text after a second dot is ignored.
                Dim ArrFields As New ArrayList(LineParse.Split(".".ToCharArray))
                Dim companyCode As String = ArrFields.Item(0).ToString
                Dim companySuffix As String = ArrFields.Item(1).ToString
                Dim nextexch As Exchange = GlobalValues.CurrentEntity.ExchangeCollection.GetBySuffix("." & companySuffix)
                ' Codes whose suffix matches no exchange are dropped without notice.
                If Not nextexch Is Nothing Then
                    nextexch.KnownCodes.Add(companyCode)
                End If
            Next
        End If

        Dim ListOfFiles As New ArrayList()
        ListOfFiles.Add(ManageInvestRegistry.FilesPath & "\codesNYSE.txt")
        ListOfFiles.Add(ManageInvestRegistry.FilesPath & "\codesNASDAQ.txt")
        ListOfFiles.Add(ManageInvestRegistry.FilesPath & "\codesAMEX.txt")

        ' These text-file codes are added after the CSV codes, so each exchange's list keeps its
        ' CSV entries first.
        ManuallyAddStockCodes(ListOfFiles.Item(0).ToString(), "New York Stock Exchange")
        ManuallyAddStockCodes(ListOfFiles.Item(1).ToString(), "NASDAQ Stock Exchange")
        ManuallyAddStockCodes(ListOfFiles.Item(2).ToString(), "American Stock Exchange")
    End Sub

    ' Refresh the lists of share codes for all markets
    Public Shared Sub RefreshCodesWithProgressBar(ByRef FrmPrg As FrmReportProgress)
        Dim TodayDate As Date = Today.Date
        Dim FormedDate As Date = GlobalValues.CurrentEntity.DateFormed
        Dim FileCodes As String = ManageInvestRegistry.FilesPath & "\defaultcodelist.csv"

        ' first remove all codes off every exchange
        For Each exch As Exchange In GlobalValues.CurrentEntity.ExchangeCollection.Items
            exch.KnownCodes = New ArrayList
        Next
        Dim CountIncrementer As Decimal = 0
        If File.Exists(FileCodes) Then
            Dim ArrFileContents As ArrayList = CSVLoader.LoadCSVFile(FileCodes, "#")
            FrmPrg.UpdateSetMaxValue(100)
            ' The CSV pass is given 7000/count per 100 lines, about 70 of the bar's 100 points:
            ' with 5000 lines FilePercent is 1.4, and 50 updates add 70.
            Dim FilePercent As Decimal = CType(7000, Decimal) / CType(ArrFileContents.Count, Decimal)
            Dim PercentComp As Decimal = CType(100, Decimal)

            Dim Count As Decimal = 0
            For Each LineParse As String In ArrFileContents
                Count += 1
                Dim ArrFields As New ArrayList(LineParse.Split(".".ToCharArray))
                Dim companyCode As String = ArrFields.Item(0).ToString
                Dim companySuffix As String = ArrFields.Item(1).ToString
                Dim nextexch As Exchange = GlobalValues.CurrentEntity.ExchangeCollection.GetBySuffix("." & companySuffix)
                ' The bar moves only on every 100th line, which limits form updates; lines past
                ' the last full hundred add nothing, so 5050 lines reach about 69.3.
                If Count = PercentComp Then
                    PercentComp += 100
                    CountIncrementer += FilePercent
                    ' When the exchange is unknown the value still advances but no message is
                    ' sent, so the next shown update jumps further.
                    If Not nextexch Is Nothing Then
                        FrmPrg.UpdateSetMessageValue("Refreshing " & nextexch.Name & " - " & companyCode, Convert.ToInt32(Decimal.Truncate(CountIncrementer)))
                    End If
                End If
                If Not nextexch Is Nothing Then
                    nextexch.KnownCodes.Add(companyCode)
                End If
            Next

        End If

        Dim ListOfFiles As New ArrayList()
        ListOfFiles.Add(ManageInvestRegistry.FilesPath & "\codesNYSE.txt")
        ListOfFiles.Add(ManageInvestRegistry.FilesPath & "\codesNASDAQ.txt")
        ListOfFiles.Add(ManageInvestRegistry.FilesPath & "\codesAMEX.txt")

        ' CountIncrementer is passed by reference so each text-file pass continues from, and
        ' updates, the progress reached by the CSV pass.
        ManuallyAddStockCodesWithProgressBar(ListOfFiles.Item(0).ToString(), "New York Stock Exchange", FrmPrg, CountIncrementer)
        ManuallyAddStockCodesWithProgressBar(ListOfFiles.Item(1).ToString(), "NASDAQ Stock Exchange", FrmPrg, CountIncrementer)
        ManuallyAddStockCodesWithProgressBar(ListOfFiles.Item(2).ToString(), "American Stock Exchange", FrmPrg, CountIncrementer)

    End Sub


    Private Shared Sub ManuallyAddStockCodes(ByVal argFileName As String, ByVal argExchangeName As String)
        Dim companyCode As String
        If File.Exists(argFileName) Then
            Dim ArrFileContents As ArrayList = CSVLoader.LoadCSVFile(argFileName, "#")
            ' Each whole line is taken as one code, with no suffix split; a missing file or an
            ' unmatched exchange name adds nothing.
            For Each companyCode In ArrFileContents
                Dim nextexch As Exchange = GlobalValues.CurrentEntity.ExchangeCollection.GetByName(argExchangeName)
                If Not nextexch Is Nothing Then
                    nextexch.KnownCodes.Add(companyCode)
                End If
            Next
        End If
    End Sub

    Private Shared Sub ManuallyAddStockCodesWithProgressBar(ByVal argFileName As String, ByVal argExchangeName As String, ByRef FrmPrg As FrmReportProgress, ByRef DecValue As Decimal)
        Dim companyCode As String
        If File.Exists(argFileName) Then
            Dim ArrFileContents As ArrayList = CSVLoader.LoadCSVFile(argFileName, "#")
            ' Each file contributes about 10 points, at 1000/count per 100 lines: 2000 lines give
            ' 0.5 twenty times.
            Dim FilePercent As Decimal = CType(1000, Decimal) / CType(ArrFileContents.Count, Decimal)
            Dim PercentComp As Decimal = CType(100, Decimal)

            Dim Count As Decimal = 0
            For Each companyCode In ArrFileContents
                Count += 1
                Dim nextexch As Exchange = GlobalValues.CurrentEntity.ExchangeCollection.GetByName(argExchangeName)

                If Not nextexch Is Nothing Then
                    nextexch.KnownCodes.Add(companyCode)
                End If
                If Count = PercentComp Then
                    PercentComp += 100
                    ' Updating the ByRef DecValue hands the advanced total back to the caller for
                    ' the next exchange's pass.
                    DecValue += FilePercent
                    FrmPrg.UpdateSetMessageValue("Refreshing " & argExchangeName & " - " & companyCode, Convert.ToInt32(Decimal.Truncate(DecValue)))
                End If
            Next
        End If
    End Sub

End Class
