' Win32 entry points from wininet, kernel32 and advapi32, declared for P/Invoke as shared members
' of a MustInherit class. The ANSI aliases marshal String arguments as single-byte text.
Imports System.Runtime.InteropServices
Public MustInherit Class NativeMethods

    ''' <summary>
    ''' Passed as dwFlags to InternetCheckConnection to request a forced connection attempt.
    ''' </summary>
    Public Const FLAG_ICC_FORCE_CONNECTION As Short = &H1

    Public Declare Function InternetCheckConnection Lib "wininet.dll" Alias "InternetCheckConnectionA" (ByVal lpszUrl As String, ByVal dwFlags As Integer, ByVal dwReserved As Integer) As Integer

    '----------Client Extension----------------------
    Public Declare Function GetCurrentProcessId Lib "kernel32" () As Integer

    ''' <summary>
    ''' lpFileName has to be a String already padded to at least nSize characters, because the API
    ''' writes into it; the return value is the count of characters copied.
    ''' </summary>
    Public Declare Function GetModuleFileName Lib "kernel32" Alias "GetModuleFileNameA" (ByVal hModule As Integer, ByVal lpFileName As String, ByVal nSize As Integer) As Integer

    Public Declare Function GetModuleHandle Lib "kernel32" Alias "GetModuleHandleA" (ByVal lpModuleName As String) As Integer

    ' The LookupAccountSid returns the account name and the domain name in Unicode.
    ' A Unicode string is represented in VBA as an array of bytes.
    Public Declare Unicode Function LookupAccountSid Lib "advapi32.dll" Alias "LookupAccountSidW" (<MarshalAs(UnmanagedType.AsAny)> ByVal lpSystemName As Object, <MarshalAs(UnmanagedType.AsAny)> ByVal Sid As Object, <MarshalAs(UnmanagedType.AsAny)> ByVal Name As Object, ByRef cbName As Int64, <MarshalAs(UnmanagedType.AsAny)> ByVal ReferencedDomainName As Object, ByRef cbReferencedDomainName As Int64, ByRef peUse As Int32) As Int64

    Public Declare Function GetCurrentThreadId Lib "kernel32" () As Int32

    ''' <summary>
    ''' Use this with the frequency to get elapsed time as (end - start) / frequency; for example,
    ''' 3,000,000 ticks at 1,000,000 per second is 3 seconds.
    ''' </summary>
    Public Declare Function QueryPerformanceCounter Lib "kernel32" (ByRef lpPerformanceCount As Int64) As Int32

    Public Declare Function QueryPerformanceFrequency Lib "kernel32" (ByRef lpFrequency As Int64) As Int32

    Public Declare Function GetCurrentProcess Lib "kernel32" () As Int32
End Class
