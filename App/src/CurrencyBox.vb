''' <summary>
''' A TextBox subclass for entering a currency amount, formatted by Utilities.FormatAsLocalCurrency
''' with symbols and separators taken from GlobalValues.CurrentEntity's culture, or from the
''' thread's current culture when no entity is set. KeyPress filters each keystroke, adds a missing
''' currency symbol, keeps the caret inside the numeric part and toggles the sign. It detaches the
''' TextChanged handler while it rewrites the text and reattaches it before returning. TextChanged
''' puts the symbol back when the box is emptied and reformats a zero value once. Leave reformats to
''' DecimalPlaces, and DecimalValue parses the text through several fallbacks.
''' </summary>
Public Class CurrencyBox
    Inherits TextBox

#Region "Declarations"

    ''' <summary>
    ''' Number of decimal places used when formatting; it is 0 until DecimalPlaces is set.
    ''' </summary>
    Private intDecimalPlaces As Integer
    ''' <summary>
    ''' When False, Leave keeps extra significant fraction digits instead of rounding to
    ''' DecimalPlaces.
    ''' </summary>
    Private blnEnforceDecimalPlaces As Boolean
    ''' <summary>
    ''' Only TextChanged sets this to True, so the zero reformat there runs once per instance.
    ''' </summary>
    Private blnUpdated As Boolean

#End Region

#Region "Construction"

    Public Sub New()
        MyBase.New()

        Try
            ' DecimalPlaces is still 0 here, so the initial zero is formatted without decimals; 2
            ' places is the fallback if formatting throws.
            Me.Text = Utilities.FormatAsLocalCurrency(0, DecimalPlaces)
        Catch ex As Exception
            Me.Text = Utilities.FormatAsLocalCurrency(0, 2)
        End Try

        blnEnforceDecimalPlaces = False 'Default this to False
        Me.TextAlign = HorizontalAlignment.Right
        blnUpdated = False

    End Sub

#End Region

#Region "Properties"

    Public ReadOnly Property ActualDecimalPlaces() As Short
        Get
            ' Counts every character after the first decimal separator, so a trailing symbol is
            ' counted too. For example, "$ 12.345" gives 8 - 4 - 1 = 3.
            Return Me.Text.Length - Me.Text.IndexOf(Me.DecimalSeparator) - 1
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

    ''' <summary>
    ''' Pads the symbol with a space on the side facing the number, so callers trim it before
    ''' searching the text.
    ''' </summary>
    Private ReadOnly Property CurrencySymbol() As String
        Get
            If Me.LeadingSymbol Then
                If GlobalValues.CurrentEntity IsNot Nothing Then
                    Return GlobalValues.CurrentEntity.CultureInfo.NumberFormat.CurrencySymbol & " "
                Else
                    Return System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencySymbol & " "
                End If
            Else
                If GlobalValues.CurrentEntity IsNot Nothing Then
                    Return " " & GlobalValues.CurrentEntity.CultureInfo.NumberFormat.CurrencySymbol
                Else
                    Return " " & System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencySymbol
                End If
            End If
        End Get
    End Property

    Private ReadOnly Property DecimalSeparator() As String
        Get
            If GlobalValues.CurrentEntity IsNot Nothing Then
                Return GlobalValues.CurrentEntity.CultureInfo.NumberFormat.CurrencyDecimalSeparator
            Else
                Return System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator
            End If
        End Get
    End Property

    Private ReadOnly Property GroupSeparator() As String
        Get
            If GlobalValues.CurrentEntity IsNot Nothing Then
                Return GlobalValues.CurrentEntity.CultureInfo.NumberFormat.CurrencyGroupSeparator
            Else
                Return System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator
            End If
        End Get
    End Property

    Private ReadOnly Property NegativeSign() As String
        Get
            If GlobalValues.CurrentEntity IsNot Nothing Then
                Return GlobalValues.CurrentEntity.CultureInfo.NumberFormat.NegativeSign
            Else
                Return System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NegativeSign
            End If
        End Get
    End Property

    Private ReadOnly Property PositiveSign() As String
        Get
            If GlobalValues.CurrentEntity IsNot Nothing Then
                Return GlobalValues.CurrentEntity.CultureInfo.NumberFormat.PositiveSign
            Else
                Return System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.PositiveSign
            End If
        End Get
    End Property

    Private ReadOnly Property LeadingSymbol() As Boolean
        Get
            ' Formats a zero amount and checks its first character: a non-digit means the culture
            ' puts the symbol before the number.
            Return Not Char.IsDigit(CChar(Utilities.FormatAsLocalCurrency(0, 2)(0)))
        End Get
    End Property

    Public Property DecimalPlaces() As Integer
        Get
            Return intDecimalPlaces
        End Get
        Set(ByVal Value As Integer)
            intDecimalPlaces = Value
        End Set
    End Property
#End Region

#Region "Methods"
    Private Sub CurrencyBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' Ctrl+F opens a new foreign-exchange form linked to this box on every press.
        If e.Control AndAlso e.KeyCode = Keys.F Then 'Foreign Exchange
            Dim objForeignExchange As New FrmForeignExchange()
            objForeignExchange.SetLinkedBox(Me)
            objForeignExchange.Show()
        End If

    End Sub

    Private Sub CurrencyTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        Dim shtCaretLocation As Short
        'Remove the TextChanged event since we'll change the text
        RemoveHandler Me.TextChanged, AddressOf Me.CurrencyBox_TextChanged

        ' A negative sign anywhere after the first position, for example from a paste, is moved to
        ' the front: "12-5" becomes "-125".
        If Me.Text.IndexOf(Me.NegativeSign) > 0 Then
            'Symbols that hit because of copy/paste operations
            Me.Text = Me.NegativeSign & Me.Text.Replace(Me.NegativeSign, "")
        End If


        Dim blnNumeric As Boolean
        Dim blnPositiveSign As Boolean
        Dim blnNegativeSign As Boolean
        Dim blnDecimalSeparator As Boolean
        Dim blnGroupSeparator As Boolean
        Dim blnNonNumeric As Boolean

        'Get the caret location
        shtCaretLocation = Me.SelectionStart

        ' The symbol is trimmed for the search because the padded form may not match the text
        ' exactly.
        If Me.Text.IndexOf(Me.CurrencySymbol.Trim) = -1 Then ' Currency symbol hasn't been added yet
            'Add the currency symbol
            If Me.LeadingSymbol Then
                Me.Text = Me.CurrencySymbol & Me.Text
                ' Shifting the caret by the inserted length keeps it on the same character the
                ' user was at.
                shtCaretLocation = shtCaretLocation + CShort(Me.CurrencySymbol.Length)
            Else
                Me.Text = Me.Text & Me.CurrencySymbol
            End If
        End If

        'Set the caret to the correct location
        Me.SelectionStart = shtCaretLocation

        'Determine the value
        With e
            blnNumeric = Char.IsDigit(.KeyChar)
            blnNegativeSign = .KeyChar.ToString.Equals(Me.NegativeSign)
            blnPositiveSign = .KeyChar.ToString.Equals(Me.PositiveSign)
            blnDecimalSeparator = .KeyChar.ToString.Equals(Me.DecimalSeparator)
            blnGroupSeparator = .KeyChar.ToString.Equals(Me.GroupSeparator)
            ' Letters, and punctuation or separators other than the negative, decimal and group
            ' characters, are rejected. '+' is a math symbol, not punctuation, so it passes this
            ' test.
            blnNonNumeric = (Char.IsLetter(e.KeyChar) OrElse ((Char.IsPunctuation(e.KeyChar) OrElse Char.IsSeparator(e.KeyChar)) AndAlso Not (blnNegativeSign OrElse blnDecimalSeparator OrElse blnGroupSeparator)))
        End With

        'Reject letters and extra spacing
        If blnNonNumeric Then
            ' This branch reaches End Sub, so the handler must be reattached here.
            e.Handled = True
            AddHandler Me.TextChanged, AddressOf Me.CurrencyBox_TextChanged
        Else
            ' After the decimal separator, only digits, control keys such as Backspace and the
            ' negative sign get through.
            If Me.Text.IndexOf(Me.DecimalSeparator) <> -1 Then ' Some amount already exists
                If Me.SelectionStart > Me.Text.IndexOf(Me.DecimalSeparator) Then ' Caret is after the decimal point 
                    If Not blnNumeric AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not blnNegativeSign Then ' Non numeric character typed
                        e.Handled = True
                        AddHandler Me.TextChanged, AddressOf Me.CurrencyBox_TextChanged
                        Exit Sub
                    End If
                End If
            End If
            If blnNumeric Then
                If Me.LeadingSymbol Then
                    ' For example, with "$ " (length 2), a caret at 0 moves to 2, so the digit
                    ' lands after the symbol.
                    If Me.SelectionStart <= 0 + Me.CurrencySymbol.Length AndAlso Me.Text.IndexOf(Me.NegativeSign) = -1 Then ' Caret is before the start of the actual number
                        Me.SelectionStart = 0 + Me.CurrencySymbol.Length
                    End If
                    If Me.SelectionStart <= Me.NegativeSign.Length + Me.CurrencySymbol.Length AndAlso Me.Text.IndexOf(Me.NegativeSign) <> -1 Then ' Caret is before the start of the actual number
                        Me.SelectionStart = Me.NegativeSign.Length + Me.CurrencySymbol.Length
                    End If
                Else
                    ' The padded trailing symbol starts with its space, so IndexOf puts the caret
                    ' just before that space.
                    If Me.SelectionStart >= Me.Text.Length - Me.CurrencySymbol.Length Then ' Caret is after the end of the actual number
                        Me.SelectionStart = Me.Text.IndexOf(Me.CurrencySymbol)
                    End If
                    ' With no negative sign, IndexOf returns -1, so the lower bound becomes
                    ' position 0.
                    If Me.SelectionStart <= Me.Text.IndexOf(Me.NegativeSign) + 1 Then ' Caret is before the start of the actual number
                        Me.SelectionStart = Me.Text.IndexOf(Me.NegativeSign) + 1
                    End If
                End If
            Else ' Something other than a number has been typed
                shtCaretLocation = CShort(Me.SelectionStart)
                ' The sign toggles the whole amount instead of being inserted. Selecting all means
                ' the next digit replaces the text.
                If blnNegativeSign Then
                    If Me.Text.IndexOf(Me.NegativeSign) = -1 Then 'This field does not contain a negative sign
                        'Immediately put the number in negative form
                        Me.Text = Me.NegativeSign & Me.Text
                    Else
                        'Immediately put the number in positive form
                        Me.Text = Me.Text.Replace(Me.NegativeSign, "")
                    End If
                    Me.SelectAll()
                    e.Handled = True
                End If
                ' '+' only removes an existing negative sign and is never inserted itself.
                If blnPositiveSign Then
                    If Me.Text.IndexOf(Me.NegativeSign) <> -1 Then 'This field contains a negative sign
                        'Immediately put the number in positive form
                        Me.Text = Me.Text.Replace(Me.NegativeSign, "")
                    End If
                    Me.SelectAll()
                    e.Handled = True
                End If
                ' Only a second decimal separator is swallowed; the first one is inserted
                ' normally.
                If blnDecimalSeparator Then
                    If Me.Text.IndexOf(Me.DecimalSeparator) <> -1 Then 'This field already contains a decimal point
                        e.Handled = True
                    End If
                End If

            End If


            'Add the TextChanged event back
            AddHandler Me.TextChanged, AddressOf Me.CurrencyBox_TextChanged

        End If
    End Sub

    Private Sub CurrencyBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
        If Me.Text.IndexOf(Me.DecimalSeparator) <> -1 Then
            ' Takes the text from the separator onward, drops the symbol and trailing zeros, and
            ' keeps the separator, so length minus 1 is the count of significant fraction digits.
            Dim strNumberpart As String = Me.Text.Substring(Me.Text.IndexOf(Me.DecimalSeparator)).Replace(Me.CurrencySymbol, "").Trim()
            strNumberpart = strNumberpart.TrimEnd("0".ToCharArray)
            ' For example, with DecimalPlaces 2, "$ 1.2340" leaves ".234", which is 3 digits, so
            ' it is reformatted with 3 places and the rounding below is skipped.
            If Not EnforceDecimalPlaces AndAlso Me.DecimalPlaces < strNumberpart.Length - 1 Then
                If Me.Text.Trim.Length > 0 Then
                    Me.Text = Utilities.FormatAsLocalCurrency(Me.DecimalValue, strNumberpart.Length - 1)
                Else
                    Me.Text = Utilities.FormatAsLocalCurrency(0, strNumberpart.Length - 1)
                End If
                Exit Sub
            End If
        End If

        ' InvalidCastException and OverflowException fall back to zero. Other conversion errors
        ' propagate.
        Try
            If Me.Text.Trim.Length > 0 Then
                ' CDec parses with the thread's current culture after the symbol and all spaces
                ' are removed, then the value is reformatted to DecimalPlaces.
                Me.Text = Utilities.FormatAsLocalCurrency(CDec(Me.Text.Replace(Me.CurrencySymbol, "").Replace(" ", "")), Me.DecimalPlaces)
            Else
                Me.Text = Utilities.FormatAsLocalCurrency(0, Me.DecimalPlaces)
            End If
        Catch ex As InvalidCastException

            Me.Text = Utilities.FormatAsLocalCurrency(0, Me.DecimalPlaces)
        Catch ex As OverflowException
            Me.Text = Utilities.FormatAsLocalCurrency(0, Me.DecimalPlaces)
        End Try
    End Sub

    Private Sub CurrencyBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.TextChanged
        ' Clearing the box leaves just the symbol, with the caret placed where digits go. Setting
        ' Text here raises TextChanged again.
        If Me.Text.Trim.Length = 0 Then
            Me.Text = Me.CurrencySymbol
            If LeadingSymbol Then
                Me.SelectionStart = Me.CurrencySymbol.Length
            Else
                Me.SelectionStart = 0
            End If
            Exit Sub

        ElseIf Me.DecimalValue = 0 AndAlso Not blnUpdated Then
            RemoveHandler Me.TextChanged, AddressOf Me.CurrencyBox_TextChanged
            Me.Text = Utilities.FormatAsLocalCurrency(0, DecimalPlaces)
            blnUpdated = True
            AddHandler Me.TextChanged, AddressOf Me.CurrencyBox_TextChanged
        End If

    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Reading this property parses the displayed text. Setting it replaces the text and so raises
    ''' TextChanged.
    ''' </summary>
    Public Property DecimalValue() As Decimal
        Get
            Try
                ' First tries the whole text as is, symbol included.
                Return CDec(Me.Text)
            Catch ex As Exception
                'Since we don't know why it couldn't cast, we'll sort through what we have and return the numeric value
                Dim strResult As New System.Text.StringBuilder
                For Each c As Char In Me.Text.ToCharArray
                    ' Currency signs are Unicode symbols, so they are stripped along with letters
                    ' and spaces. Digits, separators and '-' remain.
                    If Not (Char.IsLetter(c) OrElse Char.IsSymbol(c) OrElse Char.IsWhiteSpace(c)) Then
                        strResult.Append(c.ToString)
                    End If
                Next
                Try
                    Return CDec(strResult.ToString.Trim)
                Catch ex2 As Exception
                    If strResult.ToString.Trim.Length <> 0 Then
                        Try
                            ' The last attempt swaps '.' for ',' and rounds to
                            ' ActualDecimalPlaces; any further failure yields 0.
                            Return Decimal.Round(CDec(strResult.ToString.Replace(".", ",").Trim), Me.ActualDecimalPlaces)
                        Catch ex3 As Exception
                            Return 0
                        End Try
                    Else
                        Return 0
                    End If
                End Try
            End Try
        End Get
        Set(ByVal Value As Decimal)
            ' Formats with DecimalPlaces, so extra digits in Value are subject to that formatter's
            ' rounding.
            Me.Text = Utilities.FormatAsLocalCurrency(Value, DecimalPlaces)
        End Set
    End Property

#End Region

    Private Sub CurrencyBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        ' Selecting all on click lets the next keystroke replace the whole amount.
        Me.SelectAll()
    End Sub

End Class
