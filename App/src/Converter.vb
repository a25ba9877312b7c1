Imports System.IO
Imports System.Configuration

Imports System.Text

''' <summary>
''' ANY CONVERTER
'''
''' This class is the converter between structured text files.  For example to convert from:
''' 
''' CSV to TXT
''' CSV to Fixed Lenght
''' TAB to CSV
''' 
''' </summary>
''' <remarks></remarks>
''' 

<Serializable()> _
Public Class Converter
    'This hash table contains the pairs in the form:
    '
    'DestinationIndex - SourceIndex
    '
    'This setting indicates that the value of the src
    'at index 'SourceIndex' will be written to the dest
    'at index ' DestinationIndex'
    Private HshPairs As Hashtable
    'The source file that is opened
    Private StrSourceFile As String
    'The destination directory for the new file - this might change from user to user
    Private StrDestinationDirectory As String
    'The date at which the file was actually modified
    Private DteFileDate As Date
    'The name of the destination file
    Private StrDestinationFileName As String
    'Source separator for the current source file - unlimited here to extend it beyond char and string
    Private StrSourceSeparator As String
    'Destination separator for the current destination file
    Private StrDestinationSeparator As String
    'The source number of tokens
    Private IntSourceNumberOfTokens As Integer
    'The destination number of tokens
    Private IntDestinationNumberOfTokens As Integer

    'Constructor of the current converter class. The key input here is the source file which is then
    'analyzed by the system where the customer wants to save it. Just need to change the UI here
    Public Sub New(ByVal ArgSourceFile As String, _
                    ByVal ArgDestinationDirectory As String, _
                    ByVal ArgSourceSeparator As String, _
                    ByVal ArgDestinationSeparator As String, _
                    ByVal ArgSourceNumberOfTokens As Integer, _
                    ByVal ArgDestinationNumberOfTokens As Integer, _
                    ByVal ArgDestinationFileName As String)
        'Save the passed values to the local ones for the class
        StrSourceFile = ArgSourceFile
        ' Nothing is checked here. Convert writes to the directory joined to the file name with a
        ' backslash.
        StrDestinationDirectory = ArgDestinationDirectory
        StrSourceSeparator = ArgSourceSeparator
        StrDestinationSeparator = ArgDestinationSeparator
        StrDestinationFileName = ArgDestinationFileName
        ' ConstructLine splits each line into however many fields it has. A mapped source index
        ' past the last field throws IndexOutOfRangeException.
        IntSourceNumberOfTokens = ArgSourceNumberOfTokens
        ' Only destination indexes 0 to this count minus 1 are filled. Pairs keyed outside that
        ' range are ignored, and AddKeyValue throws on a repeated destination index.
        IntDestinationNumberOfTokens = ArgDestinationNumberOfTokens
        'Set the hash table key value pairs
        HshPairs = New Hashtable
    End Sub

    'This is the call for the adding of new key-value pairs
    Public Sub AddKeyValue(ByVal ArgDestinationIndex As Integer, ByVal ArgSourceIndex As Integer)
        'Add the given values to the hash table
        HshPairs.Add(ArgDestinationIndex, ArgSourceIndex)
    End Sub

    'Converts the file from one format to another
    Public Sub Convert()
        'Create the stream reader to list the file
        Dim SrReader As New StreamReader(StrSourceFile)
        'Create the stream writer - to write the new file in the new format
        Dim SrWriter As StreamWriter
        'This string will hold the current line
        Dim StrCurrentLine As String
        'The current structured string made from the input line
        Dim StrStructuredString As String
        'The string builder that makes the final string to be written to the destination file
        Dim SbFinalString As New StringBuilder
        ' All output is held in memory and written only after the whole source has been read.
        ' Every line, including the last, ends with CRLF. An empty source still gives an empty
        ' file and the completion message.
        Try
        Do
            'Read the line from the file
            StrCurrentLine = SrReader.ReadLine
            'Check the values
            If Not StrCurrentLine Is Nothing Then
                'Make the line a structured output line according to the key value pairs
                StrStructuredString = ConstructLine(StrCurrentLine)
                'Add the structured string to the string builder
                SbFinalString.Append(StrStructuredString & vbCrLf)
            End If
        Loop Until StrCurrentLine Is Nothing

        Finally
        'Close the source reader
        SrReader.Close()
        End Try

        'Open a new file for saving the current stream
        SrWriter = New StreamWriter(StrDestinationDirectory & "\" & StrDestinationFileName)
        'Write the created string to file
        SrWriter.Write(SbFinalString.ToString)
        'Close the destination writer
        SrWriter.Close()

        'Tell the user that the file has been created
        MessageBox.Show("The new file has been saved as: " & StrDestinationFileName, _
                "Conversion Complete", _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Information)

    End Sub

    'This method makes up a line based on the source line and the nr of destination tokens.
    'Then it uses the hash table to see if the value at index i in the given
    Public Function ConstructLine(ByVal ArgSourceLine As String) As String
        'The token array that holds the source line information
        Dim SrcArray() As String = ArgSourceLine.Split(StrSourceSeparator)
        'The token array that holds the destination information
        Dim DestArray(IntDestinationNumberOfTokens) As String
        'This integer that will hold the source file index of the data
        Dim IntSourceIndex As Integer
        'This loop here just has to run through all the possible keys in the hash table and
        'copy the respective values in the given index pairs.
        For i As Integer = 0 To IntDestinationNumberOfTokens - 1
            'check to see if we have a coincidence
            If HshPairs.ContainsKey(i) Then
                'Get the source index to be copied
                IntSourceIndex = HshPairs(i)
                'Copy this out from the source array to the
                ' destination array
                DestArray(i) = SrcArray(IntSourceIndex)
            End If
        Next
        'Make a string output for this
        Dim SbTemp As New StringBuilder
        ' DestArray is declared with upper bound IntDestinationNumberOfTokens, so it has one more
        ' slot than the count, and that slot is never filled. Each slot adds a separator, so
        ' dropping the last two characters removes the spare slot and the trailing separator. With
        ' count 3 and ",", the builder holds "a,b,c,," and the result is "a,b,c". This trim fits a
        ' one-character separator only.
        Dim StrTempToken As String
        For j As Integer = 0 To DestArray.Length - 1
            ' An unmapped slot still adds a separator, so every later field keeps its column
            ' position.
            If Not DestArray(j) Is Nothing Then
                'Get the token
                StrTempToken = DestArray(j)
                'Clean the string which means remove all illegal characters - mostly the "-char
                StrTempToken = Clean(StrTempToken)
                'Append the string to the builder as a destination token
                SbTemp.Append(StrTempToken & StrDestinationSeparator)
            Else  'I have a null value in the destination array so I just write the separator to
                'hold the space

                SbTemp.Append(StrDestinationSeparator)

            End If

        Next
        'Return the string without the last separator - it has to be substringed because otherwise at the end
        'there will be an extra separator.
        Return SbTemp.ToString.Substring(0, SbTemp.ToString.Length - 2)
    End Function

    'This method cleans the string from redundant character
    Private Function Clean(ByVal ArgToken As String) As String
        'The string builder that will contain the cleaned string
        Dim SbResult As New StringBuilder
        'Cycle through the string
        For i As Integer = 0 To ArgToken.Length - 1
            'Check the current character in the string
            If Not (ArgToken.Substring(i, 1).Equals("") Or ArgToken.Substring(i, 1).Equals("""".ToString)) Then 'If the given character is not a special char then append it
                ' Only double-quote characters are removed. Splitting runs before cleaning, so a
                ' separator inside a quoted field has already split that field.
                SbResult.Append(ArgToken.Substring(i, 1))
            End If
        Next

        Return SbResult.ToString
    End Function
End Class
