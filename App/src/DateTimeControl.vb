' Combines a date from DcControl with hours, minutes and seconds typed into three text controls
' into one DateTime value. Each time-field TextChanged handler checks its two-digit range and
' moves focus to the next field. DcControl_DateChanged moves focus to the hours field. All of
' these handlers then call CheckForValidDateTime, which raises DateTimeChanged only when all four
' parts form a valid DateTime. DateTimeValue and OptionalDateTime read the same four controls; the
' Readonly setter pushes one flag to all of them.
Option Explicit On
Option Strict On

Public Class DateTimeControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Raised only from CheckForValidDateTime, so listeners never receive an incomplete or invalid
    ''' value.
    ''' </summary>
    Public Event DateTimeChanged(ByVal ArgsDateTimeValue As DateTime)

    Private blnReadonly As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The getter reads the tooltip set on the user control itself; the setter applies the trimmed
    ''' text to each direct child control and to the control itself, so hovering any part shows it.
    ''' </summary>
    Public Property ToolTipText() As String
        Get
            Return ttlDateControl.GetToolTip(Me)
        End Get

        Set(ByVal Value As String)
            Dim ctlControl As Control

            For Each ctlControl In Controls
                ttlDateControl.SetToolTip(ctlControl, Value.Trim)
            Next
            ttlDateControl.SetToolTip(Me, Value.Trim)
        End Set
    End Property

    Public Property DateTimeValue() As DateTime
        Get
            Try
                ' A blank or non-numeric field makes CInt throw, and so does an out-of-range part
                ' such as hour 24, so any incomplete entry reads as DateTime.MinValue.
                Return New DateTime(DcControl.DateValue.Year, DcControl.DateValue.Month, DcControl.DateValue.Day, CInt(VtxHoursControl.Text), CInt(VtxMinutesControl.Text), CInt(VtxSecondsControl.Text))

            Catch ex As Exception
                Return DateTime.MinValue

            End Try
        End Get

        Set(ByVal Value As DateTime)
            ' DateTime.MinValue acts as the "no value" marker: it clears all three time fields
            ' rather than showing 0:0:0.
            If Value <> DateTime.MinValue Then
                DcControl.DateValue = Value.Date
                ' CStr gives no zero padding, so 7 o'clock is written as "7".
                VtxHoursControl.Text = CStr(Value.Hour)
                VtxMinutesControl.Text = CStr(Value.Minute)
                VtxSecondsControl.Text = CStr(Value.Second)
            Else
                DcControl.DateValue = DateTime.MinValue
                VtxHoursControl.Text = ""
                VtxMinutesControl.Text = ""
                VtxSecondsControl.Text = ""
            End If
        End Set
    End Property
    ''' <summary>
    ''' Unlike DateTimeValue, blank time fields count as zero, so a date with empty time fields
    ''' gives midnight; only a non-numeric field or an invalid date gives MinValue.
    ''' </summary>
    Public ReadOnly Property OptionalDateTime() As DateTime
        Get
            Dim intHours As Integer
            Dim intMinutes As Integer
            Dim intSeconds As Integer
            Try
                If VtxHoursControl.Text.Trim.Length = 0 Then
                    intHours = 0
                Else
                    intHours = CInt(VtxHoursControl.Text.Trim)
                End If
                If VtxMinutesControl.Text.Trim.Length = 0 Then
                    intMinutes = 0
                Else
                    intMinutes = CInt(VtxMinutesControl.Text.Trim)
                End If
                If VtxSecondsControl.Text.Trim.Length = 0 Then
                    intSeconds = 0
                Else
                    intSeconds = CInt(VtxSecondsControl.Text.Trim)
                End If
                Return New DateTime(DcControl.DateValue.Year, DcControl.DateValue.Month, DcControl.DateValue.Day, intHours, intMinutes, intSeconds)

            Catch ex As Exception
                Return DateTime.MinValue

            End Try
        End Get
    End Property

    Public Property [Readonly]() As Boolean
        Get
            Return blnReadonly
        End Get
        Set(ByVal Value As Boolean)
            blnReadonly = Value
            DcControl.ReadOnly = Value
            VtxHoursControl.ReadOnly = Value
            VtxMinutesControl.ReadOnly = Value
            VtxSecondsControl.ReadOnly = Value
        End Set
    End Property

    ''' <summary>
    ''' Range checks run only once two trimmed characters are present. For example, "2" is left
    ''' alone, "24" exceeds 23 and is cleared, and "13" passes and sends focus to the minutes field.
    ''' </summary>
    Private Sub VtxHoursControl_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VtxHoursControl.TextChanged
        If VtxHoursControl.Text.Trim.Length = 2 Then
            Try
                If CInt(VtxHoursControl.Text) > 23 Then
                    VtxHoursControl.Text = ""
                    ' Exiting here skips the event check because the cleared field cannot form a
                    ' valid value.
                    Exit Sub
                End If
            Catch ex As Exception
                VtxHoursControl.Text = ""
                Exit Sub
            End Try
            VtxMinutesControl.Focus()
        End If
        CheckForValidDateTime()
    End Sub

    ''' <summary>
    ''' Same pattern as the hours field with a limit of 59, so "60" is cleared and "45" moves focus
    ''' to seconds.
    ''' </summary>
    Private Sub VtxMinutesControl_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VtxMinutesControl.TextChanged
        If VtxMinutesControl.Text.Trim.Length = 2 Then
            Try
                If CInt(VtxMinutesControl.Text) > 59 Then
                    VtxMinutesControl.Text = ""
                    Exit Sub
                End If
            Catch ex As Exception
                VtxMinutesControl.Text = ""
                Exit Sub
            End Try
            VtxSecondsControl.Focus()
        End If
        CheckForValidDateTime()
    End Sub

    Private Sub VtxSecondsControl_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VtxSecondsControl.TextChanged
        ' Last field in the chain, so a valid two-digit entry only triggers the event check and
        ' moves focus nowhere.
        If VtxSecondsControl.Text.Trim.Length = 2 Then
            Try
                If CInt(VtxSecondsControl.Text) > 59 Then
                    VtxSecondsControl.Text = ""
                    Exit Sub
                End If
            Catch ex As Exception
                VtxSecondsControl.Text = ""
                Exit Sub
            End Try
        End If
        CheckForValidDateTime()
    End Sub

    ''' <summary>
    ''' Any construction failure (an empty field for CInt, or an invalid date or time part) is
    ''' swallowed, so the event simply does not fire until the entry is complete.
    ''' </summary>
    Private Sub CheckForValidDateTime()
        Try
            RaiseEvent DateTimeChanged(New DateTime(DcControl.DateValue.Year, DcControl.DateValue.Month, DcControl.DateValue.Day, CInt(VtxHoursControl.Text), CInt(VtxMinutesControl.Text), CInt(VtxSecondsControl.Text)))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub VtxHoursControl_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles VtxHoursControl.GotFocus
        VtxHoursControl.SelectAll()
    End Sub

    Private Sub VtxMinutesControl_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles VtxMinutesControl.GotFocus
        VtxMinutesControl.SelectAll()
    End Sub

    Private Sub VtxSecondsControl_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles VtxSecondsControl.GotFocus
        VtxSecondsControl.SelectAll()
    End Sub

    ''' <summary>
    ''' A MinValue date, the same marker the DateTimeValue setter uses for "no value", moves no
    ''' focus and raises no event.
    ''' </summary>
    Private Sub DcControl_DateChanged(ByVal dteDateValue As System.DateTime) Handles DcControl.DateChanged
        If dteDateValue <> DateTime.MinValue Then
            VtxHoursControl.Focus()
            CheckForValidDateTime()
        End If
    End Sub

End Class
