' Reads a delimited text file into a DataTable. Every line is loaded into memory first, with
' double quotes optionally removed. The first line then supplies either the column names or just a
' column count. Wider rows add extra columns, leading lines are dropped, and each remaining line
' becomes a row of trimmed fields. All settings come from the constructor, so an instance always
' imports one file the same way.
Imports System.IO

Public Class ImportCSV
    Private StrFileName As String
    Private BlnFirstLineHeader As Boolean
    Private StrDelimiter As String
    Private BlnRemoveDoubleQuotes As Boolean
    Private IntIgnoreLines As Integer
    Private BlnRemoveLeadingStop As Boolean
    Public Sub New(ByVal ArgFileName As String, ByVal ArgDelimiter As String, ByVal ArgFirstLineHeaders As Boolean, ByVal ArgRemoveDoubleQuotes As Boolean, ByVal ArgIgnoreLines As Integer, Optional ByVal argRemoveLeadingStop As Boolean = False)

        StrFileName = ArgFileName
        BlnFirstLineHeader = ArgFirstLineHeaders
        StrDelimiter = ArgDelimiter
        BlnRemoveDoubleQuotes = ArgRemoveDoubleQuotes
        IntIgnoreLines = ArgIgnoreLines
        BlnRemoveLeadingStop = argRemoveLeadingStop
    End Sub
    Public Function ReadFileToDataTable() As DataTable

        Dim OrgFileStream As StreamReader = File.OpenText(StrFileName)

        Dim objArrayList As New ArrayList
        Dim strLine As String = OrgFileStream.ReadLine
        Do Until strLine Is Nothing
            ' Quotes are removed from the whole line before it is split, so a delimiter inside a
            ' quoted field still starts a new field.
            If BlnRemoveDoubleQuotes = True Then
                strLine = strLine.Replace(Chr(34), "")
            End If
            objArrayList.Add(strLine)
            strLine = OrgFileStream.ReadLine
        Loop
        OrgFileStream.Close()

        Dim objDTable As New DataTable
        Dim strHeadings, myhead, mydat, strDatas As String
        Dim intMaxColumns As Decimal
        Dim arrHeaders() As String
        Dim c, intColCount As Integer
        Dim arrDatas() As String
        Dim sColData As String
        ' An empty file has no item 0, so either branch throws on the first index.
        If BlnFirstLineHeader = True Then
            strHeadings = CStr(objArrayList(0))
            ' Split treats each character of the delimiter string as a separator, so a delimiter
            ' of ",;" splits on either a comma or a semicolon.
            arrHeaders = strHeadings.Split(StrDelimiter.ToCharArray)
            'Column Headings has to be unique 
            For Each myhead In arrHeaders
                objDTable.Columns.Add(myhead)
            Next
            objArrayList.RemoveAt(0)
        Else
            ' Without headers, only the field count of the first line is used, and the DataTable
            ' gives the columns default names.
            strDatas = CStr(objArrayList(0))
            arrDatas = strDatas.Split(StrDelimiter.ToCharArray)
            For Each mydat In arrDatas
                objDTable.Columns.Add()
            Next
        End If

        'Now check if there are any rows that have more columns than the first row! If so then need to amend
        intMaxColumns = objDTable.Columns.Count
        For Each strDatas In objArrayList
            intColCount = strDatas.Split(StrDelimiter.ToCharArray).Length
            ' If the first line has 3 fields and a later line "a,b,c,d,e" has 5, two columns are
            ' added and the maximum becomes 5.
            If intColCount > intMaxColumns Then
                For c = 1 To Convert.ToInt32(intColCount - intMaxColumns)
                    objDTable.Columns.Add()
                Next
                intMaxColumns = intColCount
            End If
        Next

        'now have to remove any unwanted lines from the begining.
        If IntIgnoreLines > 0 Then
            ' Ignored lines are counted after the header line has been removed and after the
            ' widening pass, so they can still add columns.
            For c = 1 To IntIgnoreLines
                objArrayList.RemoveAt(0)
            Next
        End If

        'Now loop around the array list and populate the datatable
        For Each strLine In objArrayList

            Dim tmpArrayLost As New ArrayList(strLine.Split(StrDelimiter.ToCharArray))
            Dim sRowData As New ArrayList
            For Each sColData In tmpArrayLost
                sColData = sColData.Trim
                If BlnRemoveLeadingStop = True Then
                    If sColData IsNot Nothing AndAlso sColData.Trim.Length > 0 Then
                        ' Only one leading full stop is removed, so ".5" becomes "5" but "..5"
                        ' becomes ".5".
                        If sColData.StartsWith(".") Then
                            sColData = sColData.Remove(0, 1)
                        End If
                    End If
                End If
                sRowData.Add(sColData)
            Next

            ' A row with fewer fields than there are columns leaves the remaining columns at their
            ' default values.
            objDTable.Rows.Add(sRowData.ToArray)
        Next
        Return objDTable

    End Function
End Class
