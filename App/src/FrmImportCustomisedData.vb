''' <summary>
''' Guesses the delimiter of pasted text by splitting each line on comma, tab and space, counting
''' how many lines give each field count, and reporting the most common count for each delimiter.
''' Clicking Next runs GetData, which builds the three tallies and passes each one to GetMaxKey.
''' </summary>
Public Class FrmImportCustomisedData

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub BtnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNext.Click
        GetData()
    End Sub

    Private Sub GetData()
        Dim LInes As String() = Me.RTxtData.Lines
        Dim HshCommaCount As New Hashtable
        Dim HshTabCount As New Hashtable
        Dim HshSpaceCount As New Hashtable
        Dim IntCommaMaxKey, IntTabMaxKey, IntSpaceMaxKey As Integer

        ' For the line "a,b c" the comma split gives 2 fields, the tab split 1 and the space split
        ' 2, and a line without the character still counts as 1 field.
        For Each STr As String In LInes
            Dim ArlTmp As ArrayList
            Dim IntTmpCommaCount, IntTmpTabCount, IntTmpSpaceCount As Integer
            IntTmpCommaCount = 0
            IntTmpTabCount = 0
            IntTmpSpaceCount = 0

            ArlTmp = New ArrayList(STr.Split(",".ToCharArray))
            IntTmpCommaCount = ArlTmp.Count
            ' Keys are field counts and values are the number of lines that produced that count.
            If HshCommaCount.ContainsKey(IntTmpCommaCount) Then
                HshCommaCount.Item(IntTmpCommaCount) = CInt(HshCommaCount.Item(IntTmpCommaCount)) + 1
            Else
                HshCommaCount.Add(IntTmpCommaCount, 1)
            End If
            ArlTmp.Clear()

            ArlTmp = New ArrayList(STr.Split(vbTab.ToCharArray))
            IntTmpTabCount = ArlTmp.Count
            If HshTabCount.ContainsKey(IntTmpTabCount) Then
                HshTabCount.Item(IntTmpTabCount) = CInt(HshTabCount.Item(IntTmpTabCount)) + 1
            Else
                HshTabCount.Add(IntTmpTabCount, 1)
            End If
            ArlTmp.Clear()

            ArlTmp = New ArrayList(STr.Split(" ".ToCharArray))
            IntTmpSpaceCount = ArlTmp.Count
            If HshSpaceCount.ContainsKey(IntTmpSpaceCount) Then
                HshSpaceCount.Item(IntTmpSpaceCount) = CInt(HshSpaceCount.Item(IntTmpSpaceCount)) + 1
            Else
                HshSpaceCount.Add(IntTmpSpaceCount, 1)
            End If
        Next

        IntCommaMaxKey = GetMaxKey(HshCommaCount)
        IntTabMaxKey = GetMaxKey(HshTabCount)
        IntSpaceMaxKey = GetMaxKey(HshSpaceCount)

        ' With no lines every table is empty, GetMaxKey returns 0, and the missing entry converts
        ' to a line count of 0.
        MessageBox.Show("Comma: " + IntCommaMaxKey.ToString + "Lines: " + CInt(HshCommaCount.Item(IntCommaMaxKey)).ToString + vbCrLf + _
        "Tab: " + IntTabMaxKey.ToString + "Lines: " + CInt(HshTabCount.Item(IntTabMaxKey)).ToString + vbCrLf + _
         "Space: " + IntSpaceMaxKey.ToString + "Lines: " + CInt(HshSpaceCount.Item(IntSpaceMaxKey)).ToString)
    End Sub

    Private Function GetMaxKey(ByVal ArgHshTable As Hashtable) As Integer
        Dim IntRetKey, IntKey, IntMaxKeyCount As Integer
        IntRetKey = 0
        IntMaxKeyCount = 0
        ' A key replaces the current best only when its count is strictly larger, so on a tie the
        ' first key met in the Hashtable's unordered enumeration wins, and an empty table returns
        ' 0.
        For Each IntKey In ArgHshTable.Keys
            If CInt(ArgHshTable.Item(IntKey)) > IntMaxKeyCount Then
                IntMaxKeyCount = CInt(ArgHshTable.Item(IntKey))
                IntRetKey = IntKey
            End If
        Next
        Return IntRetKey
    End Function

End Class
