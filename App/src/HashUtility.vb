Option Explicit On 

Imports System
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

' Though this class can be called as iterative functions, it was intentionaly created
' so that these functions can be called individually giving the flexibility and the 
'power to the end user .

Public NotInheritable Class HashUtility
    ''' <summary>
    ''' This function accepts a file name with full path
    ''' and reads the file and converts it into a byte 
    ''' array to be processed further
    ''' </summary>
    ''' <param name="ArgsFilePath">Full path of the 
    ''' file in string format </param>
    ''' <returns>Entire file contents as a 
    ''' byte array</returns>
    ''' <remarks>This funciton makes calls to System.IO.File contents of 
    ''' the System.IO namespace.</remarks>
    Public Shared Function ConvertFileToByteArray( _
       ByVal ArgsFilePath As String) As Byte()

        ' Null or empty paths are rejected here. A whitespace-only path passes this check and then
        ' fails the existence check below.
        If ArgsFilePath Is Nothing OrElse ArgsFilePath.Equals(String.Empty) Then
            Throw New Exception("File name not specified.")
        End If

        If Not File.Exists(ArgsFilePath) Then
            ' The FileNotFoundException is only the inner exception, so callers catching
            ' FileNotFoundException directly will not see this error.
            Throw New Exception("File Does not exist.", New FileNotFoundException)
        End If

        ' The whole file is loaded into memory in one read.
        Return File.ReadAllBytes(ArgsFilePath)

    End Function

    ''' <summary>
    ''' This function accepts a byte array to be processed and 
    ''' the HashType as an enum and returns the hashvalue as 
    ''' a byte array.
    ''' </summary>
    ''' <param name="ArgsByteArrayToHash">Array to be Hashed</param>
    ''' <param name="ArgsHashType">The type of algorithm to 
    ''' be used for hashing </param>
    ''' <returns>byte array containing the hash value</returns>
    Public Shared Function GetHashValueFromByteArray( _
        ByVal ArgsByteArrayToHash() As Byte, _
            ByVal ArgsHashType As HashType) As Byte()
        Dim LobjHash() As Byte
        ' Digest sizes are MD5 16 bytes, SHA1 20, SHA256 32, SHA384 48 and SHA512 64. Any other
        ' enum value throws.
        Select Case ArgsHashType
            Case HashType.MD5
                LobjHash = (New MD5CryptoServiceProvider). _
                   ComputeHash(ArgsByteArrayToHash)
            Case HashType.SHA1
                LobjHash = New SHA1CryptoServiceProvider(). _
                       ComputeHash(ArgsByteArrayToHash)
            Case HashType.SHA256
                LobjHash = New SHA256Managed().ComputeHash( _
                       ArgsByteArrayToHash)
            Case HashType.SHA384
                LobjHash = New SHA384Managed().ComputeHash( _
                                          ArgsByteArrayToHash)
            Case HashType.SHA512
                LobjHash = New SHA512Managed().ComputeHash( _
                                      ArgsByteArrayToHash)
            Case Else
                Throw New Exception( _
                             "No or unappropriate hash algorithm " & "specified")
        End Select


        Return LobjHash

    End Function
    ''' <summary>
    ''' ASCII decoding keeps only bytes 0 to 127. Any higher byte comes back as "?", so arbitrary
    ''' binary data does not round-trip.
    ''' </summary>
    Public Shared Function ConvertBytesToString(ByVal argsByteArray As Byte()) As String
        Dim LobjEncoding As New ASCIIEncoding

        Return LobjEncoding.GetString(argsByteArray)

    End Function
    ''' <summary>
    ''' One byte per character. Characters outside ASCII become "?" (0x3F).
    ''' </summary>
    Public Shared Function StrToByteArray(ByVal str As String) As Byte()
        Dim encoding As New ASCIIEncoding
        Return encoding.GetBytes(str)
    End Function


End Class
