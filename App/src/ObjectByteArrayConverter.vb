' Converts objects to and from BinaryFormatter bytes; both directions return Nothing rather than
' throwing when the formatter fails. Objects have to be marked Serializable, as the log entries
' are.
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO
Imports System.Text.UTF8Encoding
Public Class ObjectByteArrayConverter

    Public Shared Function ObjectToByteArray(ByVal obj) As Byte()

        Dim oFormatter As BinaryFormatter
        Dim MemStream As MemoryStream = New MemoryStream()

        Try
            oFormatter = New BinaryFormatter
            oFormatter.Serialize(MemStream, obj)
            Return MemStream.ToArray()
        Catch ex As Exception
            Return Nothing
        Finally
            MemStream.Close()
        End Try

    End Function

    Public Shared Function ByteArrayToObject(ByVal Buffer() As Byte)
        Dim BinForm = New BinaryFormatter
        ' A Nothing buffer throws here, outside the Try block.
        Dim MemStream As MemoryStream = New MemoryStream(Buffer)

        Try
            Return BinForm.Deserialize(MemStream)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function


End Class
