Option Strict On
Option Explicit On

Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Symmetric encryption of strings and files with AES (Rijndael, 128-bit blocks, CBC). The 256-bit
''' key is the SHA-256 hash of the key string passed to each call; every cipher text starts with
''' its own random 16-byte IV. Activator stores its registry values through it.
''' </summary>
Public Class Crypto
    Implements IDisposable

    Private objAlgorithm As RijndaelManaged

    Public Sub New()
        objAlgorithm = New RijndaelManaged()
        objAlgorithm.BlockSize = 128
        objAlgorithm.Mode = CipherMode.CBC
        objAlgorithm.Padding = PaddingMode.PKCS7
    End Sub

    Private Shared Function KeyFrom(ByVal ArgsKey As String) As Byte()
        Using objHash As New SHA256Managed()
            Return objHash.ComputeHash(Encoding.UTF8.GetBytes(ArgsKey))
        End Using
    End Function

    ''' <summary>
    ''' Writes a new IV followed by the encrypted input to the output stream.
    ''' </summary>
    Private Sub Encrypt(ByVal ArgsInput As Stream, ByVal ArgsOutput As Stream, ByVal ArgsKey As String)
        objAlgorithm.Key = KeyFrom(ArgsKey)
        objAlgorithm.GenerateIV()
        ArgsOutput.Write(objAlgorithm.IV, 0, objAlgorithm.IV.Length)
        Using objEncryptor As ICryptoTransform = objAlgorithm.CreateEncryptor()
            Dim objCryptoStream As New CryptoStream(ArgsOutput, objEncryptor, CryptoStreamMode.Write)
            ArgsInput.CopyTo(objCryptoStream)
            objCryptoStream.FlushFinalBlock()
        End Using
    End Sub

    ''' <summary>
    ''' Reads the IV from the start of the input and writes the decrypted rest to the output. A wrong
    ''' key or damaged input throws CryptographicException.
    ''' </summary>
    Private Sub Decrypt(ByVal ArgsInput As Stream, ByVal ArgsOutput As Stream, ByVal ArgsKey As String)
        Dim bytIV(15) As Byte
        If ArgsInput.Read(bytIV, 0, bytIV.Length) <> bytIV.Length Then
            Throw New CryptographicException("The encrypted data is too short.")
        End If
        objAlgorithm.Key = KeyFrom(ArgsKey)
        objAlgorithm.IV = bytIV
        Using objDecryptor As ICryptoTransform = objAlgorithm.CreateDecryptor()
            Dim objCryptoStream As New CryptoStream(ArgsInput, objDecryptor, CryptoStreamMode.Read)
            objCryptoStream.CopyTo(ArgsOutput)
        End Using
    End Sub

    Public Function EncryptStringToBase64String(ByVal ArgsPlainText As String, ByVal ArgsKey As String) As String
        Using objInput As New MemoryStream(Encoding.UTF8.GetBytes(ArgsPlainText)), objOutput As New MemoryStream()
            Encrypt(objInput, objOutput, ArgsKey)
            Return Convert.ToBase64String(objOutput.ToArray())
        End Using
    End Function

    Public Function DecryptStringFromBase64String(ByVal ArgsCipherText As String, ByVal ArgsKey As String) As String
        Using objInput As New MemoryStream(Convert.FromBase64String(ArgsCipherText)), objOutput As New MemoryStream()
            Decrypt(objInput, objOutput, ArgsKey)
            Return Encoding.UTF8.GetString(objOutput.ToArray())
        End Using
    End Function

    Public Sub EncryptFile(ByVal ArgsSourceFile As String, ByVal ArgsDestinationFile As String, ByVal ArgsKey As String)
        Using objInput As New FileStream(ArgsSourceFile, FileMode.Open, FileAccess.Read), objOutput As New FileStream(ArgsDestinationFile, FileMode.Create, FileAccess.Write)
            Encrypt(objInput, objOutput, ArgsKey)
        End Using
    End Sub

    Public Sub DecryptFile(ByVal ArgsSourceFile As String, ByVal ArgsDestinationFile As String, ByVal ArgsKey As String)
        Using objInput As New FileStream(ArgsSourceFile, FileMode.Open, FileAccess.Read), objOutput As New FileStream(ArgsDestinationFile, FileMode.Create, FileAccess.Write)
            Decrypt(objInput, objOutput, ArgsKey)
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If objAlgorithm IsNot Nothing Then
            objAlgorithm.Clear()
            objAlgorithm = Nothing
        End If
    End Sub

End Class
