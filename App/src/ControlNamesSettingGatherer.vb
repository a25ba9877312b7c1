Option Explicit On

Imports System.Globalization

''' <summary>
''' Writes the values of the entry controls inside a panel as text: each control's name and value
''' joined by the field separator, the pairs ended by the record separator, e.g.
''' "ChkViewScreen,True;TxtFileDestination,C%3A%5CReports;". Values are URI-escaped so they cannot
''' hold either separator. ReinstateControlSettings reads the text back.
''' </summary>
Public NotInheritable Class ControlNamesSettingGatherer

    ''' <summary>
    ''' Text boxes, check boxes, radio buttons, combo boxes (selected index), number boxes and date
    ''' controls are written; labels and buttons are not. With ArgsRecurse the controls inside
    ''' other containers of the panel are written too.
    ''' </summary>
    Public Shared Function Gather(ByVal ArgsPanel As Control, ByVal ArgsRecordSeparator As String, ByVal ArgsFieldSeparator As String, ByVal ArgsRecurse As Boolean) As String
        Dim sbSettings As New System.Text.StringBuilder
        GatherInto(sbSettings, ArgsPanel, ArgsRecordSeparator, ArgsFieldSeparator, ArgsRecurse)
        Return sbSettings.ToString
    End Function

    Private Shared Sub GatherInto(ByVal ArgsSettings As System.Text.StringBuilder, ByVal ArgsPanel As Control, ByVal ArgsRecordSeparator As String, ByVal ArgsFieldSeparator As String, ByVal ArgsRecurse As Boolean)
        For Each objControl As Control In ArgsPanel.Controls
            Dim strValue As String = ValueOf(objControl)
            If strValue IsNot Nothing Then
                ArgsSettings.Append(objControl.Name & ArgsFieldSeparator & Uri.EscapeDataString(strValue) & ArgsRecordSeparator)
            ElseIf ArgsRecurse AndAlso objControl.HasChildren Then
                GatherInto(ArgsSettings, objControl, ArgsRecordSeparator, ArgsFieldSeparator, ArgsRecurse)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The value written for a control, or Nothing for a control whose value is not kept.
    ''' </summary>
    Friend Shared Function ValueOf(ByVal ArgsControl As Control) As String
        If TypeOf ArgsControl Is DateControl Then
            Dim dteValue As Date = CType(ArgsControl, DateControl).DateValue
            If dteValue = Date.MinValue Then Return ""
            Return dteValue.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
        ElseIf TypeOf ArgsControl Is CheckBox Then
            Return CType(ArgsControl, CheckBox).Checked.ToString
        ElseIf TypeOf ArgsControl Is RadioButton Then
            Return CType(ArgsControl, RadioButton).Checked.ToString
        ElseIf TypeOf ArgsControl Is ComboBox Then
            Return CType(ArgsControl, ComboBox).SelectedIndex.ToString(CultureInfo.InvariantCulture)
        ElseIf TypeOf ArgsControl Is NumericUpDown Then
            Return CType(ArgsControl, NumericUpDown).Value.ToString(CultureInfo.InvariantCulture)
        ElseIf TypeOf ArgsControl Is TextBoxBase Then
            Return ArgsControl.Text
        End If
        Return Nothing
    End Function

End Class
