Public Class NewsFeedData

    ''' <summary>
    ''' Builds one entry per distinct code plus exchange suffix, covering every non-cash financial
    ''' asset.
    ''' </summary>
    Private Shared Function GetCodesArrayList() As ArrayList

        'get array of unique codes
        Dim alCodes As New ArrayList

        'load a temp hash table which temporarily caches the exchange objects used
        Dim htExchanges As New Hashtable

        'get the code and append the exchange suffix + remove duplicates
        For Each a As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
            If TypeOf a Is FinancialStandard AndAlso Not TypeOf a Is Cash Then
                Dim fs As FinancialStandard = CType(a, FinancialStandard)

                'get exchange object - refer to temp hash table or load from RE if not present
                Dim e As Exchange

                ' A lookup that returns Nothing is cached as well, so each ExchangeID is fetched
                ' at most once.
                If htExchanges.ContainsKey(fs.ExchangeID) = False Then
                    e = CType(GlobalValues.CurrentEntity.ExchangeCollection.GetObjectById(fs.ExchangeID), Exchange)
                    htExchanges.Add(fs.ExchangeID, e)
                Else
                    e = CType(htExchanges(fs.ExchangeID), Exchange)
                End If

                ' Assets whose exchange cannot be found are left out of the feed.
                If e Is Nothing = False Then
                    Dim strExchanged As String = fs.Code & e.Suffix
                    If alCodes.Contains(strExchanged) = False Then alCodes.Add(strExchanged)
                End If
            End If
        Next

        Return alCodes

    End Function

    Public Shared Function GetRssNewsFeedDataSet() As DataTable
        Dim al As ArrayList = NewsFeedData.GetCodesArrayList
        al.Sort()

        Try
            Dim rss As RssFeed.RssNewsFeed = New RssFeed.RssNewsFeed()
            Dim ds As DataSet = rss.GetRssNewsFeedDataSet(al.ToArray)
            Return ds.Tables(0)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

End Class
