' Keeps a TextBox holding a signed decimal number in the separator of the current entity's
' culture, or of the thread UI culture when there is none. Each text change is checked against the
' last accepted text in strBeforeText, which is restored when the new text is not numeric. On
' losing focus, and on every assignment through the overridden Text property, the value is
' rewritten by Utilities.FormatNumber with FormattingLength decimals. FormattingLength keeps extra
' significant decimals unless EnforceDecimalPlaces is set.
Option Strict On
Option Explicit On

Public Class DecimalTextBox
    Inherits System.Windows.Forms.TextBox


    Private intDecimalPlaces As Int16 = 2
    ''' <summary>
    ''' Last text accepted as numeric; restored whenever an edit produces non-numeric text.
    ''' </summary>
    Private strBeforeText As String
    Private blnEnforceDecimalPlaces As Boolean

    Public Property DecimalPlaces() As Int16
        Get
            Return intDecimalPlaces
        End Get
        Set(ByVal Value As Int16)
            intDecimalPlaces = Value
        End Set
    End Property

    ''' <summary>
    ''' Counts characters after the first separator. For example, "12.345" gives 6 - 2 - 1 = 3, and
    ''' "12." gives 0.
    ''' </summary>
    Public ReadOnly Property ActualDecimalPlaces() As Int16
        Get
            If Me.Text.IndexOf(DecimalSeparator) = -1 Then
                Return 0
            End If
            Return CType(Me.Text.Length - Me.Text.IndexOf(DecimalSeparator) - 1, Int16)
        End Get

    End Property


    Public Property EnforceDecimalPlaces() As Boolean
        Get
            Return blnEnforceDecimalPlaces
        End Get
        Set(ByVal Value As Boolean)
            blnEnforceDecimalPlaces = Value
        End Set
    End Property

    Private ReadOnly Property DecimalSeparator() As String
        Get
            If GlobalValues.CurrentEntity Is Nothing Then
                Return System.Threading.Thread.CurrentThread.CurrentUICulture.NumberFormat.NumberDecimalSeparator
            Else
                Return GlobalValues.CurrentEntity.CultureInfo.NumberFormat.NumberDecimalSeparator
            End If
        End Get
    End Property

    ''' <summary>
    ''' Never returns fewer than DecimalPlaces unless enforcing, and then exactly DecimalPlaces.
    ''' With DecimalPlaces 2, "1.23400" trims to ".234", giving 4 - 1 = 3. "1.50" trims to ".5",
    ''' giving 1, so 2 is returned.
    ''' </summary>
    Private ReadOnly Property FormattingLength() As Decimal
        Get
            Dim strText As String
            If EnforceDecimalPlaces = True Then
                Return DecimalPlaces
            ElseIf Me.Text.IndexOf(DecimalSeparator) <> -1 Then
                strText = Me.Text.Substring(Me.Text.IndexOf(DecimalSeparator)).Trim
                strText = strText.TrimEnd("0".ToCharArray)


                If strText.Length - 1 > DecimalPlaces Then
                    Return strText.Length - 1
                Else
                    Return DecimalPlaces
                End If
            Else
                Return DecimalPlaces
            End If
        End Get
    End Property


    Public Sub New()
        MyBase.New()
        ' Assigning Text goes through the overridden setter, so this already-formatted zero is
        ' parsed and formatted again.
        Me.Text = Utilities.FormatNumber(0, 2, True)
        Me.TextAlign = HorizontalAlignment.Right
        Me.DecimalPlaces = 2
        Me.EnforceDecimalPlaces = False
    End Sub

    Public Sub New(ByVal IntDecimalPlaces As Int16)
        MyBase.New()
        ' DecimalPlaces is set before Text here so the setter's FormattingLength uses the
        ' requested count.
        Me.DecimalPlaces = IntDecimalPlaces
        Me.Text = Utilities.FormatNumber(0, IntDecimalPlaces, True)
        Me.TextAlign = HorizontalAlignment.Right
        Me.EnforceDecimalPlaces = False
    End Sub

    Private Sub Checktext(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.TextChanged
        Dim intCaret As Integer = Me.SelectionStart
        ' A minus typed anywhere but the front is moved there. For example, "12-" becomes "12" and
        ' then "-12".
        If Me.Text.IndexOf(Char.Parse("-")) <> -1 Then
            If Not Me.Text.StartsWith("-") Then
                ' The handler is detached so the two intermediate assignments do not re-enter this
                ' check and compare against strBeforeText mid-edit.
                RemoveHandler Me.TextChanged, AddressOf Checktext
                Me.Text = Me.Text.Replace(Char.Parse("-"), "")
                Me.Text = CType("-", Char).ToString & Me.Text
                AddHandler Me.TextChanged, AddressOf Checktext
            ElseIf Me.Text.Length = 1 Then
                strBeforeText = Utilities.FormatNumber(0, CShort(FormattingLength), True)
                Exit Sub
            End If
        End If
        ' MyBase.Text is used because the overridden getter turns non-numeric text into "0" and
        ' would hide the bad input.
        If Not Validation.IsNumeric(MyBase.Text) Then
            Me.Text = strBeforeText
            If Not Me.Text.Length = 0 Then
                Me.SelectionStart = Me.Text.Length
            End If
            Me.SelectAll()
        ElseIf Me.Text = "" Then
            Me.Text = Utilities.FormatNumber(0, CShort(FormattingLength), True)
            Me.SelectAll()
        Else
            strBeforeText = Me.Text
        End If
    End Sub

    ''' <summary>
    ''' Same validation as Checktext without the minus handling, run before reformatting on
    ''' LostFocus.
    ''' </summary>
    Private Sub CheckAfter()
        Dim intCaret As Integer = Me.SelectionStart

        If Not Validation.IsNumeric(Me.Text) Then
            Me.Text = strBeforeText
            If Not Me.Text.Length = 0 Then
                Me.SelectionStart = Me.Text.Length
            End If
            Me.SelectAll()
        ElseIf Me.Text = "" Then
            Me.Text = Utilities.FormatNumber(0, CShort(FormattingLength), True)
            Me.SelectAll()
        Else
            strBeforeText = Me.Text
        End If
    End Sub

    Private Sub FormatText(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LostFocus
        CheckAfter()
        Try
            If Me.Text.Trim = "" Then
                ' This "0" passes through the Text setter, so it still ends up formatted with
                ' FormattingLength decimals.
                Me.Text = "0"
            ElseIf CDec(Me.Text) = 0 Then
                Me.Text = "0"
            Else
                ' CDec parses with the current culture, while the separator comes from
                ' DecimalSeparator.
                Me.Text = Utilities.FormatNumber(CDec(Me.Text), CShort(FormattingLength), True)
            End If
        Catch
            Me.Text = "0"
        End Try
    End Sub

    Private Sub SelectTxt(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click, MyBase.Enter
        CType(sender, System.Windows.Forms.TextBox).SelectAll()
    End Sub

    ''' <summary>
    ''' The getter never returns non-numeric text: a lone "." or anything VB IsNumeric rejects reads
    ''' as "0".
    ''' </summary>
    Public Overrides Property Text() As String
        Get
            If MyBase.Text.Trim = "." Then
                Return "0"
            ElseIf Not IsNumeric(MyBase.Text.Trim) Then
                Return "0"
            Else
                Return MyBase.Text.Trim
            End If
        End Get
        Set(ByVal Value As String)
            Try
                ' FormattingLength reads the text being replaced, not Value. With DecimalPlaces 2
                ' and the box showing "1.234", assigning "5" formats 5 with 3 decimals.
                ' Unparseable values become a formatted zero.
                MyBase.Text = Utilities.FormatNumber(CDec(Value), CShort(FormattingLength), True)
            Catch
                MyBase.Text = Utilities.FormatNumber(0, CShort(FormattingLength), True)
            End Try
        End Set
    End Property

    Private Sub DecimalTextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        ' On the keypad decimal key, the caret goes just past the first decimal separator or to the
        ' end if there is none.
        If e.KeyCode = Keys.Decimal Then
            If Me.Text.IndexOf(DecimalSeparator) = -1 Then
                Me.SelectionStart = Me.Text.Length
            Else
                Me.SelectionStart = Me.Text.IndexOf(DecimalSeparator) + 1
            End If
        ElseIf e.KeyCode = Keys.Delete Then
            ' Delete resets the whole value to a formatted zero and selects it, instead of
            ' removing one character.
            Me.Text = Utilities.FormatNumber(0, CShort(FormattingLength), True)
            Me.SelectAll()
        End If
    End Sub

End Class
