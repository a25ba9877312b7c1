''' <summary>
''' Describes one text file layout: its name, field separator, number of fields and file extension.
''' </summary>
<Serializable()> _
Public Class FileTypeDescription
    'The string containing the source file name
    Private StrName As String
    'The separator for the current string
    Private StrSeparator As String
    'The number of sections according to the separator
    Private IntNumberOfSections As Integer
    'The extension exhibited by the files of this type
    Private StrExtension As String

    ''' <summary>
    ''' Leaves the strings as Nothing and the count as 0 until the properties are set.
    ''' </summary>
    Public Sub New()
        'The required default constructor for all serialized classes in the system.

    End Sub


    'The constructor that takes all the arguments and initializez the instance
    Public Sub New(ByVal ArgName As String, _
                    ByVal ArgSep As String, _
                    ByVal ArgNrOfSections As Integer, _
                    ByVal ArgExtension As String)
        'Set the name
        StrName = ArgName
        StrSeparator = ArgSep
        IntNumberOfSections = ArgNrOfSections
        StrExtension = ArgExtension
    End Sub

    Public Property Name() As String
        Get
            Return StrName
        End Get
        Set(ByVal Value As String)
            StrName = Value
        End Set
    End Property

    Public Property Separator() As String
        Get
            Return StrSeparator
        End Get
        Set(ByVal Value As String)
            StrSeparator = Value
        End Set
    End Property

    Public Property NumberOfSections() As Integer
        Get
            Return IntNumberOfSections
        End Get
        Set(ByVal Value As Integer)
            IntNumberOfSections = Value
        End Set
    End Property

    Public Property Extension() As String
        Get
            Return StrExtension
        End Get
        Set(ByVal Value As String)
            StrExtension = Value
        End Set
    End Property

    ''' <summary>
    ''' Joins the fields with "+". For example, CSV with "," and 5 fields gives "CSV+,+5+csv". A
    ''' name or separator that contains "+" cannot be split back apart reliably.
    ''' </summary>
    ReadOnly Property ToString() As String
        Get
            Return Name & "+" & Separator & "+" & NumberOfSections & "+" & Extension
        End Get
    End Property

End Class
