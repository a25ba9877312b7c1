Option Explicit On

Imports System.Globalization
Imports System.IO

''' <summary>
''' Puts back control values saved with ControlNamesSettingGatherer.
''' </summary>
Public NotInheritable Class ReinstateControlSettings

    ''' <summary>
    ''' Reads the settings file and sets each named control of the panel (and, with ArgsRecurse, of
    ''' its inner containers) to its saved value. Names with no matching control are skipped.
    ''' </summary>
    Public Shared Sub Reinstate(ByVal ArgsPanel As Control, ByVal ArgsRecordSeparator As String, ByVal ArgsFieldSeparator As String, ByVal ArgsFileName As String, ByVal ArgsRecurse As Boolean)
        Dim strSettings As String = File.ReadAllText(ArgsFileName).Trim
        For Each strRecord As String In strSettings.Split(New String() {ArgsRecordSeparator}, StringSplitOptions.RemoveEmptyEntries)
            Dim intField As Integer = strRecord.IndexOf(ArgsFieldSeparator)
            If intField > 0 Then
                Dim objControl As Control = FindControl(ArgsPanel, strRecord.Substring(0, intField).Trim, ArgsRecurse)
                If objControl IsNot Nothing Then
                    SetValue(objControl, Uri.UnescapeDataString(strRecord.Substring(intField + ArgsFieldSeparator.Length)))
                End If
            End If
        Next
    End Sub

    Private Shared Function FindControl(ByVal ArgsPanel As Control, ByVal ArgsName As String, ByVal ArgsRecurse As Boolean) As Control
        For Each objControl As Control In ArgsPanel.Controls
            If objControl.Name.Equals(ArgsName) Then Return objControl
            If ArgsRecurse AndAlso objControl.HasChildren AndAlso ControlNamesSettingGatherer.ValueOf(objControl) Is Nothing Then
                Dim objFound As Control = FindControl(objControl, ArgsName, ArgsRecurse)
                If objFound IsNot Nothing Then Return objFound
            End If
        Next
        Return Nothing
    End Function

    Private Shared Sub SetValue(ByVal ArgsControl As Control, ByVal ArgsValue As String)
        If TypeOf ArgsControl Is DateControl Then
            If ArgsValue.Length = 0 Then
                CType(ArgsControl, DateControl).DateValue = Date.MinValue
            Else
                CType(ArgsControl, DateControl).DateValue = Date.ParseExact(ArgsValue, "yyyy-MM-dd", CultureInfo.InvariantCulture)
            End If
        ElseIf TypeOf ArgsControl Is CheckBox Then
            CType(ArgsControl, CheckBox).Checked = Boolean.Parse(ArgsValue)
        ElseIf TypeOf ArgsControl Is RadioButton Then
            CType(ArgsControl, RadioButton).Checked = Boolean.Parse(ArgsValue)
        ElseIf TypeOf ArgsControl Is ComboBox Then
            Dim intIndex As Integer = Integer.Parse(ArgsValue, CultureInfo.InvariantCulture)
            If intIndex < CType(ArgsControl, ComboBox).Items.Count Then CType(ArgsControl, ComboBox).SelectedIndex = intIndex
        ElseIf TypeOf ArgsControl Is NumericUpDown Then
            CType(ArgsControl, NumericUpDown).Value = Decimal.Parse(ArgsValue, CultureInfo.InvariantCulture)
        ElseIf TypeOf ArgsControl Is TextBoxBase Then
            ArgsControl.Text = ArgsValue
        End If
    End Sub

End Class
