' Converts between host names and IP addresses with System.Net.Dns, turning lookup failures into
' an empty string or Nothing instead of exceptions. Both local-address properties resolve
' LocalHostName and take the first address returned. On a machine with several addresses,
' including IPv6, which one is picked depends on the resolver's ordering.
Imports System.Net
Public Class NetworkingMethods
    Public Shared ReadOnly Property GetLocalHostIPAddressAsString() As String
        Get
            Dim ipAddress As String = ""
            Dim ipAdd As IPAddress

            Try
                ipAdd = Dns.GetHostAddresses(LocalHostName)(0)
                ipAddress = ipAdd.ToString
            Catch ex As Exception
                Debug.WriteLine(ex.Message)
                ipAddress = ""
            End Try


            Return ipAddress
        End Get
    End Property
    Public Shared ReadOnly Property GetLocalHostIPAddress() As IPAddress
        Get
            Dim ipAdd As IPAddress = Nothing

            Try
                ' On failure the property returns Nothing, so callers must check the result before
                ' using it.
                ipAdd = Dns.GetHostAddresses(LocalHostName)(0)

            Catch ex As Exception
                Debug.WriteLine(ex.Message)
            End Try


            Return ipAdd
        End Get
    End Property
    Public Shared ReadOnly Property LocalHostName() As String
        Get
            Return System.Net.Dns.GetHostName
        End Get
    End Property
    Public Shared Function IPToHostName(ByVal IPAddress As String) As String
        Dim strHostName As String
        Try
            ' Given an IP string, this performs a reverse lookup; if the lookup fails, the caller
            ' gets an empty string.
            Dim HostEntry As IPHostEntry = Net.Dns.GetHostEntry(IPAddress)
            strHostName = HostEntry.HostName
            Return strHostName
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ' Convert hostname to ip address
    Public Shared Function HostNameToIP(ByVal Host As String) As String
        Dim strIPAddress As String
        Dim objIPAddress As IPAddress
        Try
            objIPAddress = Dns.GetHostAddresses(Host)(0)
            strIPAddress = objIPAddress.ToString


            Return strIPAddress
        Catch
            Return ""
        End Try
    End Function
End Class
