' Keeps numbered rich-text notes, grouped into named versions. A Note carries a number, a short
' name, text and an attachment list. NoteVersion holds an ArrayList of notes and sorts it with
' NoteComparer each time Notes is read, so every listing and lookup sees numeric order first.
' NotesCollection only sets its base prefix and size argument.
#Region "Note Classes"

<Serializable()> Public Class Note : Inherits ManageInvestObjectBase

#Region "Local Variables"
    ' Basics
    Private StrNumber As String
    Private StrShortname As String
    Private StrTextRTF As String
    ''' <summary>
    ''' No constructor creates this list, so it is Nothing until a caller assigns one.
    ''' </summary>
    Private arrAttachments As ArrayList
#End Region

    Sub New()
        MyBase.New("NOT")
    End Sub

#Region "Properties"

    Public Property Number() As String
        Get
            Return Me.StrNumber
        End Get
        Set(ByVal Value As String)
            Me.StrNumber = Value
        End Set
    End Property

    Public Property ShortName() As String
        Get
            Return Me.StrShortname
        End Get
        Set(ByVal Value As String)
            Me.StrShortname = Value
        End Set
    End Property

    ''' <summary>
    ''' The field is named for rich text, but this class neither parses nor checks the string.
    ''' </summary>
    Public Property Text() As String
        Get
            Return StrTextRTF
        End Get
        Set(ByVal Value As String)
            StrTextRTF = Value
        End Set
    End Property

    Public Property Attachments() As ArrayList
        Get
            Return arrAttachments
        End Get
        Set(ByVal Value As ArrayList)
            arrAttachments = Value
        End Set
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' Always returns an empty string.
    ''' </summary>
    Public Function ReportText() As String

        Return ""
    End Function


#End Region

#Region "Transaction Lock Attributes"
    Private ObjTransactionLock As New Object
#End Region

#Region "Supporting Stuff"

    Public Overrides Function ToString() As String

        ' Example: Number "3" with ShortName "Accounts" gives "3 Accounts".
        Return Me.Number & " " & Me.ShortName
    End Function
#End Region

End Class
''' <summary>
''' When both numbers convert to integers they compare as numbers, so "2" sorts before "10".
''' A number sorts before a non-number, and two non-numbers compare as strings.
''' </summary>
<Serializable()> Public Class NoteComparer : Implements IComparer

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim a, b As Note
        a = CType(x, Note)
        b = CType(y, Note)
        Dim ia, ib As Integer
        Dim aNum, bNum As Boolean
        ' A number that CInt cannot convert throws. The empty Catch then leaves the flag False, so
        ' the note falls through to the non-number rules.
        Try
            ia = CInt(a.Number)
            aNum = True
        Catch ex As Exception
        End Try
        Try
            ib = CInt(b.Number)
            bNum = True
        Catch ex As Exception
        End Try
        If aNum AndAlso bNum Then
            Return ia.CompareTo(ib)
        ElseIf aNum Then
            Return -1
        ElseIf bNum Then
            Return 1
        End If

        ' Reached only when neither number converted. String.CompareTo is culture-sensitive.
        Return a.Number.CompareTo(b.Number)
    End Function

End Class

<Serializable()> Public Class NotesCollection : Inherits ManageInvestCollectionBase

#Region "Init"

    Sub New()
        MyBase.New("NOT", 5)
    End Sub

#End Region

End Class

<Serializable()> Public Class NoteVersion

#Region "Local Variables"
    Private StrName As String
    Private BlnInUse As Boolean
    Private ArrNotes As ArrayList

#End Region

#Region "Properties"
    Public Property Name() As String
        Get
            Return Me.StrName
        End Get
        Set(ByVal Value As String)
            Me.StrName = Value
        End Set
    End Property
    Public Property InUse() As Boolean
        Get
            Return Me.BlnInUse
        End Get
        Set(ByVal Value As Boolean)
            Me.BlnInUse = Value
        End Set
    End Property
    Public Property Notes() As ArrayList
        Get
            ' Sorts the stored list in place on every read, so the caller gets the same list
            ' object, now reordered.
            ArrNotes.Sort(New NoteComparer)
            Return ArrNotes
        End Get
        Set(ByVal Value As ArrayList)
            ArrNotes = Value
        End Set
    End Property


#End Region

#Region "Methods"
    ''' <summary>
    ''' Goes through the Notes property, so the list is sorted first. The match is exact and
    ''' case-sensitive, and Nothing comes back when no number matches.
    ''' </summary>
    Public Function GetNoteByNo(ByVal Number As String) As Note
        For Each n As Note In Notes
            If n.Number = Number Then
                Return n
            End If
        Next
        Return Nothing
    End Function
#End Region

#Region "Init"

    Sub New()
        Me.Name = ""
        Me.InUse = False
        ' Goes through the property, so the version starts with an empty list rather than Nothing.
        Me.Notes = New ArrayList
    End Sub

    Sub New(ByVal aName As String, ByVal aInUse As Boolean, ByVal anArr As ArrayList)
        Me.Name = aName
        Me.InUse = aInUse
        ' Stores the caller's list itself, which the Notes getter later sorts in place.
        Me.Notes = anArr
    End Sub

#End Region

#Region "Transaction Lock attributes"

    Private ObjTransactionLock As New Object
#End Region

#Region "Support Method"

    Public Overrides Function ToString() As String
        Return Me.Name

    End Function
#End Region


End Class

#End Region
