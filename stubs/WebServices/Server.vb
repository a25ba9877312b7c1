' Stand-in for the web servers the program reaches (share prices, exchange rates, news feed,
' error log, activation, and the pages and ticker lists at its fixed http://...example/
' addresses): one HTTP server on 127.0.0.1. It answers SOAP calls (Services.vb) and, as the
' program's proxy (App.config <defaultProxy>), plain GET requests for any address.
' Usage: mono WebServices.exe [--port 8765] [--data <folder>] [--log <file>]
' (defaults: data beside the exe; the error log in the temp folder, webservices-<port>-errorlog.txt)
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Public Module WebServicesServer

    Public Sub Main(ByVal args() As String)
        Dim intPort As Integer = 8765
        Dim strData As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data")
        Dim strLog As String = Nothing
        For i As Integer = 0 To args.Length - 2 Step 2
            Select Case args(i)
                Case "--port" : intPort = Integer.Parse(args(i + 1), CultureInfo.InvariantCulture)
                Case "--data" : strData = args(i + 1)
                Case "--log" : strLog = args(i + 1)
            End Select
        Next
        If strLog Is Nothing Then strLog = Path.Combine(Path.GetTempPath(), "webservices-" & intPort & "-errorlog.txt")

        Dim objServices As New Services(strData, strLog)
        Dim objListener As New TcpListener(IPAddress.Loopback, intPort)
        Try
            objListener.Start()
        Catch ex As SocketException
            Console.Error.WriteLine("Port " & intPort & " on 127.0.0.1 is taken: " & ex.Message)
            Environment.Exit(2)
        End Try
        Console.WriteLine("Listening on http://127.0.0.1:" & intPort & "/ (data: " & strData & ", error log: " & strLog & ")")
        Do
            Dim objClient As TcpClient = objListener.AcceptTcpClient()
            ThreadPool.QueueUserWorkItem(Sub() Serve(objClient, objServices))
        Loop
    End Sub

    ''' <summary>Reads one request, answers it and closes the connection.</summary>
    Private Sub Serve(ByVal argClient As TcpClient, ByVal argServices As Services)
        Using argClient
            Try
                argClient.ReceiveTimeout = 30000
                Dim objStream As NetworkStream = argClient.GetStream()
                Dim strHead As String = ReadHead(objStream)
                If strHead Is Nothing Then Return
                Dim arrLines() As String = strHead.Split(New String() {vbCrLf}, StringSplitOptions.None)
                Dim arrRequest() As String = arrLines(0).Split(" "c)
                If arrRequest.Length < 3 Then Return
                Dim colHeaders As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                For Each strLine As String In arrLines.Skip(1)
                    Dim intColon As Integer = strLine.IndexOf(":"c)
                    If intColon > 0 Then colHeaders(strLine.Substring(0, intColon).Trim()) = strLine.Substring(intColon + 1).Trim()
                Next
                If colHeaders.ContainsKey("Expect") AndAlso colHeaders("Expect").ToLowerInvariant().Contains("100-continue") Then
                    Dim bytContinue() As Byte = Encoding.ASCII.GetBytes("HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
                    objStream.Write(bytContinue, 0, bytContinue.Length)
                End If
                Dim bytBody() As Byte = ReadBody(objStream, colHeaders)

                ' A proxy request names the whole address; a direct one only the path.
                Dim strTarget As String = arrRequest(1)
                Dim strHost As String = If(colHeaders.ContainsKey("Host"), colHeaders("Host"), "127.0.0.1")
                Dim objUri As Uri = Nothing
                If Not Uri.TryCreate(If(strTarget.StartsWith("/"), "http://" & strHost & strTarget, strTarget), UriKind.Absolute, objUri) Then
                    WriteResponse(objStream, New Reply(400, "text/plain", "Bad request"))
                    Return
                End If
                Dim objReply As Reply = argServices.Answer(arrRequest(0).ToUpperInvariant(), objUri, colHeaders, bytBody, strHost)
                WriteResponse(objStream, objReply)
                Console.WriteLine(DateTime.Now.ToString("HH:mm:ss", CultureInfo.InvariantCulture) & " " & arrRequest(0) & " " & objUri.ToString() & " -> " & objReply.Status)
            Catch ex As Exception
                Console.Error.WriteLine("Request failed: " & ex.Message)
            End Try
        End Using
    End Sub

    Private Function ReadHead(ByVal argStream As Stream) As String
        Dim objHead As New MemoryStream()
        Dim intMatched As Integer = 0
        Dim arrEnd() As Byte = {13, 10, 13, 10}
        While intMatched < 4
            Dim intByte As Integer = argStream.ReadByte()
            If intByte < 0 Then Return Nothing
            objHead.WriteByte(CByte(intByte))
            intMatched = If(intByte = arrEnd(intMatched), intMatched + 1, If(intByte = 13, 1, 0))
            If objHead.Length > 65536 Then Return Nothing
        End While
        Return Encoding.ASCII.GetString(objHead.ToArray(), 0, CInt(objHead.Length) - 4)
    End Function

    Private Function ReadBody(ByVal argStream As Stream, ByVal argHeaders As Dictionary(Of String, String)) As Byte()
        Dim objBody As New MemoryStream()
        If argHeaders.ContainsKey("Content-Length") Then
            CopyBytes(argStream, objBody, Long.Parse(argHeaders("Content-Length"), CultureInfo.InvariantCulture))
        ElseIf argHeaders.ContainsKey("Transfer-Encoding") AndAlso argHeaders("Transfer-Encoding").ToLowerInvariant().Contains("chunked") Then
            Do
                Dim strSize As String = ReadLine(argStream).Split(";"c)(0).Trim()
                Dim lngSize As Long = Long.Parse(strSize, NumberStyles.HexNumber, CultureInfo.InvariantCulture)
                If lngSize = 0 Then
                    While ReadLine(argStream).Length > 0
                    End While
                    Exit Do
                End If
                CopyBytes(argStream, objBody, lngSize)
                ReadLine(argStream)
            Loop
        End If
        Return objBody.ToArray()
    End Function

    Private Function ReadLine(ByVal argStream As Stream) As String
        Dim objLine As New StringBuilder()
        Do
            Dim intByte As Integer = argStream.ReadByte()
            If intByte < 0 OrElse intByte = 10 Then Exit Do
            If intByte <> 13 Then objLine.Append(ChrW(intByte))
        Loop
        Return objLine.ToString()
    End Function

    Private Sub CopyBytes(ByVal argFrom As Stream, ByVal argTo As Stream, ByVal argCount As Long)
        Dim bytBuffer(8191) As Byte
        While argCount > 0
            Dim intRead As Integer = argFrom.Read(bytBuffer, 0, CInt(Math.Min(bytBuffer.Length, argCount)))
            If intRead <= 0 Then Throw New IOException("The request ended early.")
            argTo.Write(bytBuffer, 0, intRead)
            argCount -= intRead
        End While
    End Sub

    Private Sub WriteResponse(ByVal argStream As Stream, ByVal argReply As Reply)
        Dim strReason As String = If(argReply.Status = 200, "OK", If(argReply.Status = 404, "Not Found", If(argReply.Status = 500, "Internal Server Error", "Error")))
        Dim strHead As String = "HTTP/1.1 " & argReply.Status & " " & strReason & vbCrLf & _
            "Content-Type: " & argReply.ContentType & vbCrLf & _
            "Content-Length: " & argReply.Body.Length & vbCrLf & _
            "Connection: close" & vbCrLf & vbCrLf
        Dim bytHead() As Byte = Encoding.ASCII.GetBytes(strHead)
        argStream.Write(bytHead, 0, bytHead.Length)
        argStream.Write(argReply.Body, 0, argReply.Body.Length)
        argStream.Flush()
    End Sub

End Module

''' <summary>An HTTP answer.</summary>
Public Class Reply
    Public ReadOnly Status As Integer
    Public ReadOnly ContentType As String
    Public ReadOnly Body As Byte()

    Public Sub New(ByVal argStatus As Integer, ByVal argContentType As String, ByVal argBody As String)
        Me.New(argStatus, argContentType, Encoding.UTF8.GetBytes(argBody))
    End Sub

    Public Sub New(ByVal argStatus As Integer, ByVal argContentType As String, ByVal argBody As Byte())
        Me.Status = argStatus
        Me.ContentType = argContentType
        Me.Body = argBody
    End Sub
End Class
