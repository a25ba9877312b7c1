''' <summary>
''' Keeps attachment records, each linking an object id to a list of file names, and lets callers
''' add, remove, test and fetch files by that object id. The base collection numbers records with
''' prefix ATT and an id width of 4. Every lookup walks Items comparing ObjectId. AddAttachment and
''' RemoveFile act on every record with that id, while ContainsRef and GetFiles stop at the first
''' match.
''' </summary>
<Serializable()> Public Class AttachmentCollection
    Inherits ManageInvestCollectionBase
    Private ObjTransactionLock As New Object

    Public Sub New()
        MyBase.New("ATT", 4)
    End Sub
    ''' <summary>
    ''' Only extends records that already exist; when no record has StrId, nothing is added and no
    ''' record is created.
    ''' </summary>
    Public Sub AddAttachment(ByVal StrId As String, ByVal StrFile As String)
        For Each ItemAtta As Attachments In Items
            If ItemAtta.ObjectId.Equals(StrId) Then
                ItemAtta.Files.Add(StrFile)
            End If
        Next
    End Sub
    Public Sub RemoveFile(ByVal StrId As String, ByVal StrFile As String)
        For Each ObjItem As Attachments In Items
            If ObjItem.ObjectId.Equals(StrId) Then
                If ObjItem.Files.Contains(StrFile) Then
                    ' ArrayList.Remove drops only the first occurrence of StrFile.
                    ObjItem.Files.Remove(StrFile)
                End If
            End If
        Next
    End Sub
    Public Function ContainsRef(ByVal StrId As String) As Boolean
        Dim ItemAt As Attachments
        For Each ItemAt In Items
            If ItemAt.ObjectId.Equals(StrId) Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Returns the record's own list, so the caller's changes alter the record. Returns Nothing
    ''' when no record matches.
    ''' </summary>
    Public Function GetFiles(ByVal StrId As String) As ArrayList
        For Each ObjItem As Attachments In Items
            If ObjItem.ObjectId.Equals(StrId) Then
                Return ObjItem.Files
            End If
        Next
        Return Nothing
    End Function

End Class
<Serializable()> Public Class Attachments
    Inherits ManageInvestObjectBase
    Private StrObjectId, StrName, StrType As String
    Private ArrFiles As New ArrayList
    Private ObjTransactionLock As New Object
    Public Sub New()
        MyBase.new("ATT")
    End Sub
    Public Sub New(ByVal Id As String, ByVal Name As String, ByVal Type As String, ByVal Files As ArrayList)
        MyBase.New("ATT")
        StrObjectId = Id
        ' Keeps the reference to the caller's list instead of building a new one.
        ArrFiles = Files
        StrName = Name
        StrType = Type
    End Sub
    Public Property ObjectId() As String
        Get
            Return StrObjectId
        End Get
        Set(ByVal Value As String)
            StrObjectId = Value
        End Set
    End Property
    Public Property Name() As String
        Get
            Return StrName
        End Get
        Set(ByVal Value As String)
            StrName = Value
        End Set
    End Property
    Public Property Type() As String
        Get
            Return StrType
        End Get
        Set(ByVal Value As String)
            StrType = Value
        End Set
    End Property
    Public Property Files() As ArrayList
        Get
            Return ArrFiles
        End Get
        Set(ByVal Value As ArrayList)
            ArrFiles = Value
        End Set
    End Property
End Class
