Option Explicit On

Imports System.ComponentModel
Imports System.Text.RegularExpressions

''' <summary>
''' TextBox that checks what is typed into it. In ValidationMode Numbers only digits (and the
''' characters in ValidChars) are kept; in mode None a non-empty ValidChars lists the only characters
''' kept. Other characters are dropped as they are typed or pasted. On leaving the box the text is
''' checked against Required, the pattern (RegExPattern Custom uses MaskEdit as a regular expression
''' for the whole text) and the text of the ValidText box it must match; the result is shown on the
''' ErrorProvider when ShowErrorIcon is set.
''' </summary>
Public Class ValidText
    Inherits System.Windows.Forms.TextBox

    Public Enum ValidationModes
        None
        Numbers
    End Enum

    Public Enum RegularExpressionModes
        Custom
    End Enum

    Private enuValidationMode As ValidationModes = ValidationModes.None
    Private enuRegExPattern As RegularExpressionModes = RegularExpressionModes.Custom
    Private strValidChars As String = ""
    Private strMaskEdit As String = ""
    Private blnRequired As Boolean
    Private blnShowErrorIcon As Boolean
    Private objErrorProvider As System.Windows.Forms.ErrorProvider
    Private objFieldReference As Control
    Private objMatchText As Global.ValidText

    Public Property ValidationMode() As ValidationModes
        Get
            Return enuValidationMode
        End Get
        Set(ByVal Value As ValidationModes)
            enuValidationMode = Value
        End Set
    End Property

    Public Property RegExPattern() As RegularExpressionModes
        Get
            Return enuRegExPattern
        End Get
        Set(ByVal Value As RegularExpressionModes)
            enuRegExPattern = Value
        End Set
    End Property

    ''' <summary>
    ''' Characters allowed besides digits in mode Numbers, or the only characters allowed in mode
    ''' None. Empty means no limit in mode None.
    ''' </summary>
    Public Property ValidChars() As String
        Get
            Return strValidChars
        End Get
        Set(ByVal Value As String)
            If Value Is Nothing Then Value = ""
            strValidChars = Value
        End Set
    End Property

    ''' <summary>
    ''' The regular expression the whole text must match when RegExPattern is Custom. Empty means
    ''' no pattern.
    ''' </summary>
    Public Property MaskEdit() As String
        Get
            Return strMaskEdit
        End Get
        Set(ByVal Value As String)
            If Value Is Nothing Then Value = ""
            strMaskEdit = Value
        End Set
    End Property

    Public Property Required() As Boolean
        Get
            Return blnRequired
        End Get
        Set(ByVal Value As Boolean)
            blnRequired = Value
        End Set
    End Property

    Public Property ShowErrorIcon() As Boolean
        Get
            Return blnShowErrorIcon
        End Get
        Set(ByVal Value As Boolean)
            blnShowErrorIcon = Value
        End Set
    End Property

    Public Property ErrorProvider() As System.Windows.Forms.ErrorProvider
        Get
            Return objErrorProvider
        End Get
        Set(ByVal Value As System.Windows.Forms.ErrorProvider)
            objErrorProvider = Value
        End Set
    End Property

    ''' <summary>
    ''' The control (usually the label) whose text names this field in error messages.
    ''' </summary>
    Public Property FieldReference() As Control
        Get
            Return objFieldReference
        End Get
        Set(ByVal Value As Control)
            objFieldReference = Value
        End Set
    End Property

    ''' <summary>
    ''' Another box whose text this one must equal, such as a password and its confirmation.
    ''' </summary>
    Public Property ValidText() As Global.ValidText
        Get
            Return objMatchText
        End Get
        Set(ByVal Value As Global.ValidText)
            objMatchText = Value
        End Set
    End Property

    ''' <summary>
    ''' True when the text passes Required, the pattern and the match with ValidText.
    ''' </summary>
    Public ReadOnly Property IsValid() As Boolean
        Get
            Return ValidationMessage().Length = 0
        End Get
    End Property

    Private Function ValidationMessage() As String
        Dim strField As String = Me.Name
        If objFieldReference IsNot Nothing Then strField = objFieldReference.Text.TrimEnd(":"c, "*"c, " "c)
        If blnRequired AndAlso Me.Text.Trim.Length = 0 Then
            Return strField & " is required."
        End If
        If enuRegExPattern = RegularExpressionModes.Custom AndAlso strMaskEdit.Length > 0 AndAlso Me.Text.Length > 0 _
            AndAlso Not Regex.IsMatch(Me.Text, "^(?:" & strMaskEdit & ")$") Then
            Return strField & " is not in the expected form."
        End If
        If objMatchText IsNot Nothing AndAlso Not Me.Text.Equals(objMatchText.Text) Then
            Return strField & " does not match."
        End If
        Return ""
    End Function

    Private Function IsValidChar(ByVal ArgChar As Char) As Boolean
        If Char.IsControl(ArgChar) Then Return True
        Select Case enuValidationMode
            Case ValidationModes.Numbers
                Return Char.IsDigit(ArgChar) OrElse strValidChars.IndexOf(ArgChar) <> -1
            Case Else
                Return strValidChars.Length = 0 OrElse strValidChars.IndexOf(ArgChar) <> -1
        End Select
    End Function

    ''' <summary>
    ''' Drops the characters the mode does not allow. The assignment raises TextChanged again with
    ''' the clean text, so handlers never see the rejected characters.
    ''' </summary>
    Protected Overrides Sub OnTextChanged(ByVal e As System.EventArgs)
        Dim sbKept As New System.Text.StringBuilder
        For Each chrTyped As Char In Me.Text
            If IsValidChar(chrTyped) Then sbKept.Append(chrTyped)
        Next
        If sbKept.Length <> Me.Text.Length Then
            Dim intCaret As Integer = Math.Max(0, Me.SelectionStart - (Me.Text.Length - sbKept.Length))
            Me.Text = sbKept.ToString
            Me.SelectionStart = Math.Min(intCaret, Me.Text.Length)
            Exit Sub
        End If
        MyBase.OnTextChanged(e)
    End Sub

    Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)
        MyBase.OnValidating(e)
        If objErrorProvider IsNot Nothing AndAlso blnShowErrorIcon Then
            objErrorProvider.SetError(Me, ValidationMessage())
        End If
    End Sub

End Class
