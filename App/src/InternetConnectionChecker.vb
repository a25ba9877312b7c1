' Tests whether a URL answers a web request, either directly or through the Begin/End pair. That
' pair runs the same check via a delegate's BeginInvoke. The End call gets the delegate back from
' the AsyncResult, so it must receive the IAsyncResult returned by the Begin call.
Imports System.Net
Public Class InternetConnectionChecker

    Public Shared Function BeginIsInternetConnected(ByVal ArgsUrl As String, ByVal ArgsAC As AsyncCallback, ByVal ArgsState As Object) As IAsyncResult
        Dim ObjInternetConnectivity As New EventHandlerInternetConnectivity(AddressOf InternetConnectionChecker.IsInternetConnected)
        Return ObjInternetConnectivity.BeginInvoke(ArgsUrl, ArgsAC, ArgsState)
    End Function

    Public Shared Function EndIsInternetConnected(ByVal argsResult As IAsyncResult) As Boolean
        Dim ObjHandler As EventHandlerInternetConnectivity = DirectCast(DirectCast(argsResult, System.Runtime.Remoting.Messaging.AsyncResult).AsyncDelegate, EventHandlerInternetConnectivity)
        Return ObjHandler.EndInvoke(argsResult)
    End Function

    Public Shared Function IsInternetConnected(ByVal ArgsUrl As String) As Boolean
        Try
            Dim objuri As Uri
            Dim objHttpWebRequest As WebRequest
            Dim objHttpResponse As WebResponse

            ' A malformed URL throws here and the outer handler swallows it, so the function
            ' returns the Boolean default False.
            objuri = New Uri(ArgsUrl)
            objHttpWebRequest = WebRequest.Create(objuri)
            Try
                ' A response that doesn't arrive within 15 seconds, or any exception from
                ' GetResponse, counts as not connected.
                objHttpWebRequest.Timeout = 15000
                objHttpResponse = objHttpWebRequest.GetResponse
                objHttpResponse.Close()

                objHttpWebRequest = Nothing
                Return True
            Catch ex As Exception
                objHttpResponse = Nothing
                objHttpWebRequest = Nothing
                Return False
            End Try
        Catch ex As Exception
        End Try
    End Function

End Class
