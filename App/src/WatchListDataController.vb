' Fetches a quote for one watch-list item over HTTP and writes the price fields onto that item.
' The URL template is requested once from the share-price service and cached in a shared field.
' Each call puts the item's code plus exchange suffix in place of the "<<<@@@>>>" marker. The
' reply is read as text and split into lines, and the first line with nine or more comma-separated
' fields is parsed into decimals. The result is True when such a line is applied and False
' otherwise.
Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports System.Collections
Imports System.Web

Public Class WatchListDataController

    ''' <summary>
    ''' Shared by every call. It stays Nothing until the service returns a URL, so a failed lookup
    ''' is tried again on the next call.
    ''' </summary>
    Private Shared StrWatchListUrl As String

    Public Shared Function GetSharePricesForWatchList(ByVal ArgWatchList As WatchListItem) As Boolean

        Dim SP As New SharePriceService.SharePrice
        Dim StrUrl As String = String.Empty
        If StrWatchListUrl IsNot Nothing AndAlso StrWatchListUrl.Length Then
            StrUrl = StrWatchListUrl.Replace("<<<@@@>>>", ArgWatchList.Code + ArgWatchList.CodeExchange.Suffix)
        Else
            Dim Params As New List(Of Object)
            Params.Add("SERVICE_USER_PLACEHOLDER")
            Params.Add("SERVICE_PASSWORD_PLACEHOLDER")

            ' If this returns Nothing, StrUrl stays empty, WebRequest.Create throws inside the
            ' Try, and the function returns False.
            Dim ResultUrl As Object = SP.GetWatchListSharePriceURL(Params.ToArray())
            If (ResultUrl IsNot Nothing) Then
                StrWatchListUrl = CType(ResultUrl, String)
                StrUrl = StrWatchListUrl.Replace("<<<@@@>>>", ArgWatchList.Code + ArgWatchList.CodeExchange.Suffix)
            End If
        End If

        Try
            Dim request As System.Net.HttpWebRequest = _
                      CType(System.Net.WebRequest.Create(StrUrl),  _
                            System.Net.HttpWebRequest)

            Dim response As String
            Using webResponse As System.Net.WebResponse = request.GetResponse()
                Using responseReader As New System.IO.StreamReader( _
                                webResponse.GetResponseStream())
                    response = responseReader.ReadToEnd()
                End Using
            End Using

            Dim SharePriceHastable As New Hashtable
            Dim StrArray() As String = response.Split(Chr(10))
            Dim strSp As String
            Dim objReturnValues As String()
            Dim decLastTradePrice As Decimal
            Dim decDollarChange As Decimal
            Dim decHighRange As Decimal
            Dim decLowRange As Decimal
            Dim decOpeningPrice As Decimal
            Dim decVolume As Decimal
            For Each strSp In StrArray
                ' More than eight fields means indexes 0 to 8 exist; fields 0, 2 and 3 are not
                ' read. For "X,10.5,a,b,0.2,10.3,10.6,10.1,5000" this gives last price 10.5,
                ' change 0.2, open 10.3, high 10.6, low 10.1 and volume 5000.
                If strSp.Split(",".ToCharArray()).Length > 8 Then
                    objReturnValues = strSp.Split(",".ToCharArray())
                    ' Text that is not a number throws here, and the Catch then returns False.
                    decLastTradePrice = CType(objReturnValues(1), Decimal)
                    decDollarChange = CType(objReturnValues(4), Decimal)
                    decOpeningPrice = CType(objReturnValues(5), Decimal)
                    decHighRange = CType(objReturnValues(6), Decimal)
                    decLowRange = CType(objReturnValues(7), Decimal)
                    decVolume = CType(objReturnValues(8), Decimal)

                    ' The item is written only after all six values have parsed, so a line that
                    ' fails part way leaves the item unchanged.
                    With ArgWatchList
                        .LastTradePrice = decLastTradePrice
                        .DollarChange = decDollarChange
                        .OpeningPrice = decOpeningPrice
                        .HighRange = decHighRange
                        .LowRange = decLowRange
                        .Volume = decVolume
                    End With
                    ' Only the first line with more than eight fields is applied. If no line
                    ' qualifies, the function ends with its default result of False.
                    Return True
                End If
            Next

        Catch ex As Exception
            ' Network, parse and conversion failures all end here with the same False result.
            Return False
        End Try
    End Function
End Class
