''' <summary>
''' A date entry control built from separate day, month and year text boxes, arranged and
''' tab-ordered by the current entity's culture short date pattern. UpdateUI positions the boxes and
''' separator labels from left to right and records the boxes in colControlsInOrder. The TextChanged
''' handlers use that list to move focus to the next box once a field is full. Every text change
''' tries to build a date and raises DateChanged only when it succeeds. DateValue reads and writes
''' the three boxes, with Date.MinValue meaning empty, and the context menu items set it from today
''' or the entity's period bounds.
''' </summary>
Public Class DateControl
    Public Event DateChanged(ByVal dteDateValue As Date)
    ''' <summary>
    ''' Entry boxes in the order their letters first appear in the pattern, rebuilt on each
    ''' UpdateUI; the last item has no successor for automatic focus moves.
    ''' </summary>
    Private colControlsInOrder As ArrayList
    ''' <summary>
    ''' Cached short date pattern; it stays Nothing until a current entity exists, and UpdateUI
    ''' fills it then.
    ''' </summary>
    Private strDatePattern As String

    Sub New()
        InitializeComponent()
        colControlsInOrder = New ArrayList
        ' With no entity the designer layout is kept; the Load handler calls UpdateUI again, which
        ' lays out the boxes if an entity exists by then.
        If Not GlobalValues.CurrentEntity Is Nothing Then
            strDatePattern = GlobalValues.CurrentEntity.CultureInfo.DateTimeFormat.ShortDatePattern
            UpdateUI()
        End If
    End Sub

    Private Sub DateControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cntControl As Control
        ' Every child, labels included, first gets TabIndex 1; UpdateUI then renumbers the three
        ' boxes 1, 2 and 3 so tabbing follows the pattern.
        For Each cntControl In Controls
            cntControl.TabIndex = 1
        Next
        UpdateUI()
    End Sub

    Public Property DateValue() As Date
        Get
            Try
                ' IsNumeric rejects empty or text fields, but impossible dates such as 31/02 still
                ' throw in the Date constructor and are caught below, so any incomplete or invalid
                ' entry reads as Date.MinValue.
                If IsNumeric(vtxYear.Text) AndAlso IsNumeric(vtxMonth.Text) AndAlso IsNumeric(vtxDay.Text) Then
                    Return New Date(CInt(vtxYear.Text), CInt(vtxMonth.Text), CInt(vtxDay.Text))
                Else
                    Return Date.MinValue
                End If
            Catch ex As Exception
                Return Date.MinValue
            End Try
        End Get
        Set(ByVal Value As Date)
            ' Date.MinValue clears all three boxes, matching what the getter returns for an empty
            ' control, so the value round-trips; clearing raises no DateChanged because CInt of an
            ' empty string fails.
            If Not Value = Date.MinValue Then
                ' Each assignment fires that field's TextChanged, so DateChanged can be raised for
                ' intermediate dates. Going from 31/01/2020 to 28/02/2021 raises 28/01/2020, then
                ' 28/02/2020, then 28/02/2021. Focus moves on only from a field the user types in,
                ' so a date set from code takes no focus from the control being typed in.
                vtxDay.Text = CStr(Value.Day)
                vtxMonth.Text = CStr(Value.Month)
                vtxYear.Text = CStr(Value.Year)
            Else
                vtxDay.Text = ""
                vtxMonth.Text = ""
                vtxYear.Text = ""
            End If
        End Set
    End Property

    Public Property SeparatorCharacter() As String
        Get
            ' Only the first label is read, since the setter keeps all three alike; the setter
            ' trims, so " . " becomes ".".
            Return lblSeparatorOne.Text.Trim
        End Get
        Set(ByVal Value As String)
            lblSeparatorOne.Text = Value.Trim
            lblSeparatorTwo.Text = Value.Trim
            lblSeparatorThree.Text = Value.Trim
        End Set
    End Property


    Private Property ControlsInOrder() As ArrayList
        Get
            Return colControlsInOrder
        End Get
        Set(ByVal Value As ArrayList)
            colControlsInOrder = Value

        End Set
    End Property

    Private Sub UpdateUI()
        If GlobalValues.CurrentEntity Is Nothing Then Exit Sub

        ' The separator must be set before the pattern walk, because Case SeparatorCharacter
        ' compares each pattern character against it.
        SeparatorCharacter = GlobalValues.CurrentEntity.CultureInfo.DateTimeFormat.DateSeparator

        If strDatePattern Is Nothing Then strDatePattern = GlobalValues.CurrentEntity.CultureInfo.DateTimeFormat.ShortDatePattern
        Dim strDate As String = strDatePattern
        Dim strLast As String = ""
        Dim dcmLeft As Decimal = 0
        Dim intCount As Int16 = 0
        colControlsInOrder = New ArrayList

        Dim intTabIndex As Int16 = 1
        lblSeparatorThree.Visible = False
        ' Repeated letters are handled only at their first character because strLast then matches,
        ' and the comparison ignores case. Example: "dd/MM/yyyy" places day at 0, label one after
        ' the day width, then month, label two and year, and leaves label three hidden; dcmLeft
        ' accumulates the widths. Characters that are neither D, M, Y nor the separator are
        ' skipped and leave strLast unchanged.
        For intCounter As Int16 = 0 To strDate.Length - 1
            Dim strLetter As String = strDate.Chars(intCounter).ToString
            If Not strLetter.ToUpper.Equals(strLast.ToUpper) Then
                Select Case strLetter.ToUpper
                    Case "D"
                        vtxDay.Location = New System.Drawing.Point(Convert.ToInt32(dcmLeft), vtxDay.Location.Y)
                        dcmLeft += vtxDay.Width
                        strLast = strLetter
                        colControlsInOrder.Add(vtxDay)
                        vtxDay.TabIndex = intTabIndex
                        intTabIndex += 1
                    Case "M"
                        vtxMonth.Location = New System.Drawing.Point(Convert.ToInt32(dcmLeft), vtxMonth.Location.Y)
                        dcmLeft += vtxMonth.Width
                        strLast = strLetter
                        colControlsInOrder.Add(vtxMonth)
                        vtxMonth.TabIndex = intTabIndex
                        intTabIndex += 1
                    Case "Y"
                        vtxYear.Location = New System.Drawing.Point(Convert.ToInt32(dcmLeft), vtxYear.Location.Y)
                        dcmLeft += vtxYear.Width
                        strLast = strLetter
                        colControlsInOrder.Add(vtxYear)
                        vtxYear.TabIndex = intTabIndex
                        intTabIndex += 1
                    ' At most three separators are placed; any further one matches no branch and
                    ' is ignored.
                    Case SeparatorCharacter
                        If intCount = 0 Then
                            lblSeparatorOne.Location = New System.Drawing.Point(Convert.ToInt32(dcmLeft), lblSeparatorOne.Location.Y)
                            dcmLeft += lblSeparatorOne.Width
                            intCount += 1
                            strLast = strLetter
                        ElseIf intCount = 1 Then
                            lblSeparatorTwo.Location = New System.Drawing.Point(Convert.ToInt32(dcmLeft), lblSeparatorTwo.Location.Y)
                            dcmLeft += lblSeparatorTwo.Width
                            intCount += 1
                            strLast = strLetter
                        ElseIf intCount = 2 Then
                            lblSeparatorThree.Location = New System.Drawing.Point(Convert.ToInt32(dcmLeft), lblSeparatorThree.Location.Y)
                            dcmLeft += lblSeparatorThree.Width
                            intCount += 1
                            ' The third label appears only when the pattern holds three
                            ' separators.
                            lblSeparatorThree.Visible = True
                            strLast = strLetter
                        End If
                End Select
            End If
        Next

    End Sub

    Private Sub vtxDay_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vtxDay.TextChanged
        ' Checks run once two characters are entered. A value above 31 or non-numeric text clears
        ' the box; that clearing re-enters this handler with empty text, so Exit Sub only skips a
        ' redundant check.
        If vtxDay.Text.Trim.Length = 2 Then
            Try
                If CInt(vtxDay.Text) > 31 Then
                    vtxDay.Text = ""
                    Exit Sub
                End If
            Catch ex As Exception
                vtxDay.Text = ""
                Exit Sub
            End Try

            Dim intFocusIndex As Integer = ControlsInOrder.IndexOf(vtxDay)
            ' Focus advances only when this box is not last and the user is typing in it.
            If Not intFocusIndex = colControlsInOrder.Count - 1 AndAlso vtxDay.Focused Then
                Dim cntControl As Control = ControlsInOrder.Item(intFocusIndex + 1)
                cntControl.Focus()
            End If
        End If
        CheckForValidDate()
    End Sub

    Private Sub vtxMonth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vtxMonth.TextChanged
        If vtxMonth.Text.Trim.Length = 2 Then
            Try
                ' Only values above 12 are cleared here; "00" passes and is rejected later by the
                ' Date constructor.
                If CInt(vtxMonth.Text) > 12 Then
                    vtxMonth.Text = ""
                    Exit Sub
                End If
            Catch ex As Exception
                vtxMonth.Text = ""
                Exit Sub
            End Try
            Dim intFocusIndex As Integer = ControlsInOrder.IndexOf(vtxMonth)
            If Not intFocusIndex = colControlsInOrder.Count - 1 AndAlso vtxMonth.Focused Then
                Dim cntControl As Control = ControlsInOrder.Item(intFocusIndex + 1)
                cntControl.Focus()
            End If
        End If
        CheckForValidDate()

    End Sub

    Private Sub vtxYear_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vtxYear.TextChanged
        ' The year has no range check; it advances focus at four characters.
        If vtxYear.Text.Trim.Length = 4 Then
            Dim intFocusIndex As Integer = ControlsInOrder.IndexOf(vtxYear)
            If Not intFocusIndex = colControlsInOrder.Count - 1 AndAlso vtxYear.Focused Then
                Dim cntControl As Control = ControlsInOrder.Item(intFocusIndex + 1)
                cntControl.Focus()
            End If
        End If
        CheckForValidDate()
    End Sub

    Private Sub CheckForValidDate()
        Try
            ' Raised on every keystroke that yields a valid date. With day 15 and month 03 filled,
            ' typing 2024 raises 15/03/0002, 15/03/0020, 15/03/0202 and then 15/03/2024. Empty,
            ' non-numeric or impossible parts throw and are silently ignored.
            RaiseEvent DateChanged(New Date(CInt(vtxYear.Text), CInt(vtxMonth.Text), CInt(vtxDay.Text)))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub vtxDay_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles vtxDay.GotFocus
        ' Selecting the whole text on focus lets new typing replace the old value, so the length
        ' checks see fresh input.
        vtxDay.SelectAll()
    End Sub


    Private Sub vtxMonth_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles vtxMonth.GotFocus
        vtxMonth.SelectAll()
    End Sub

    Private Sub vtxYear_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles vtxYear.GotFocus
        vtxYear.SelectAll()
    End Sub

    Public Property ToolTipText() As String
        Get
            ' The getter reads the tip from the control itself; the setter gives every child the
            ' same trimmed text so hovering over any part shows it.
            Return ttlDateControl.GetToolTip(Me)
        End Get
        Set(ByVal Value As String)
            Dim cntControl As Control
            For Each cntControl In Controls
                ttlDateControl.SetToolTip(cntControl, Value.Trim)
            Next
            ttlDateControl.SetToolTip(Me, Value.Trim)

        End Set
    End Property


    Private blnReadonly As Boolean
    Public Property [ReadOnly]() As Boolean
        Get
            Return blnReadonly
        End Get
        Set(ByVal Value As Boolean)
            blnReadonly = Value
            vtxDay.ReadOnly = Value
            vtxMonth.ReadOnly = Value
            vtxYear.ReadOnly = Value
        End Set
    End Property

    Private Sub vtxYear_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles vtxYear.Leave
        ' Years of one to three digits expand when the box is left: below 20 adds 2000, otherwise
        ' 1900. So "7" becomes 2007, "85" becomes 1985 and "123" becomes 2023. The assignment
        ' fires TextChanged, which can raise DateChanged with the expanded year.
        If vtxYear.Text.Trim.Length > 0 And vtxYear.Text.Trim.Length < 4 Then
            If CInt(vtxYear.Text) < 20 Then
                vtxYear.Text = CStr(2000 + CInt(vtxYear.Text))
            Else
                vtxYear.Text = CStr(1900 + CInt(vtxYear.Text))
            End If

        End If
    End Sub

    Private Sub TodayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TodayToolStripMenuItem.Click
        DateValue = Today
    End Sub

    Private Sub StartFinancialToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartFinancialToolStripMenuItem.Click
        ' A current entity must exist here, since its period bounds are read directly.
        DateValue = GlobalValues.CurrentEntity.StartOfPeriod
    End Sub

    Private Sub EndFinancialToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndFinancialToolStripMenuItem.Click
        DateValue = GlobalValues.CurrentEntity.EndOfPeriod
    End Sub

    Private Sub SelectDateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectDateToolStripMenuItem.Click
        Dim frmTemp As New FrmDateSelector(Me)
        frmTemp.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        frmTemp.Dispose()
    End Sub
End Class
