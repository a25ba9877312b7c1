''' <summary>
''' Base for the keyed collections. It stores objects in a Hashtable under their ID and gives each
''' added object a prefix and a sequential id number from a counter. Add stamps the item, stores it,
''' and advances the counter only when the store succeeds. Update swaps in a new object under an
''' existing ID, and Items returns a sorted snapshot. NextAvailableId reports the prefix and
''' formatted counter that the next successful Add will use.
''' </summary>
<Serializable()> Public Class ManageInvestCollectionBase
    Private hshManageInvestCollection As Hashtable
    Private intIdCounter As Integer = 1
    Private strPrefix As String = String.Empty
    Private intIdFormat As Integer
    Private ObjTransactionLock As New Object
    Public Sub New(ByVal argPrefix As String)
        MyBase.New()
        strPrefix = argPrefix.ToUpper
        intIdFormat = 5 ' 5 is default
        hshManageInvestCollection = New Hashtable
    End Sub
    Public Sub New(ByVal argPrefix As String, ByVal argIdFormat As Integer)
        strPrefix = argPrefix.ToUpper
        intIdFormat = argIdFormat
        hshManageInvestCollection = New Hashtable
    End Sub

    ''' <summary>
    ''' Builds a new ArrayList on each read. It is sorted by the items' IComparable only when it
    ''' holds 1000 items or fewer, so larger collections come back in Hashtable order. If the
    ''' Hashtable is missing, it is recreated and an empty list is returned.
    ''' </summary>
    Public Overridable ReadOnly Property Items() As ArrayList
        Get
            Dim ArrTmp As ArrayList
            If hshManageInvestCollection Is Nothing Then
                hshManageInvestCollection = New Hashtable
                ArrTmp = New ArrayList
            Else
                ArrTmp = New ArrayList
                ArrTmp.AddRange(hshManageInvestCollection.Values)
                If ArrTmp.Count < 1001 Then ArrTmp.Sort()
            End If
            Return ArrTmp
        End Get 'readonly prop members
    End Property
    ''' <summary>
    ''' Returns the live Hashtable, as Table does, so entries added through it get no id from the
    ''' counter.
    ''' </summary>
    Public Overridable ReadOnly Property ItemsAsTable() As Hashtable
        Get
            Return (hshManageInvestCollection)
        End Get
    End Property 'readonly prop members
    Public Property Prefix() As String
        Get
            Return strPrefix 'returns prefix
        End Get
        Set(ByVal Value As String)
            ' The setter keeps the case it is given, but Add and NextAvailableId upper-case the
            ' prefix when they use it.
            strPrefix = Value
        End Set
    End Property
    ''' <summary>
    ''' IdNo and Prefix are overwritten even when the item is then rejected. A rejected item, or a
    ''' Hashtable.Add that throws because its ID key already exists, returns Nothing and leaves the
    ''' counter unchanged, so the same number is offered again.
    ''' </summary>
    Public Overridable Function Add(ByVal argItem As ManageInvestObjectBase) As ManageInvestObjectBase
        Try
            argItem.IdNo = Utilities.FormatId(intIdCounter, intIdFormat)
            argItem.Prefix = strPrefix.ToUpper()

            If Not hshManageInvestCollection.ContainsValue(argItem) Then
                hshManageInvestCollection.Add(argItem.ID, argItem)
                intIdCounter += 1
                Return argItem
            Else
                Return Nothing
            End If
        Catch
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Hashtable.Remove ignores an absent key, so this returns True whether or not the item was
    ''' stored. False comes only from an exception, such as one raised by a Nothing item or ID.
    ''' </summary>
    Public Overridable Function Remove(ByVal argItem As ManageInvestObjectBase) As Boolean
        Try
            hshManageInvestCollection.Remove(argItem.ID)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function GetObjectById(ByVal argID As String) As ManageInvestObjectBase
        If argID Is Nothing Then
            Return Nothing
        Else
            Return CType(hshManageInvestCollection(argID), ManageInvestObjectBase)
        End If
    End Function
    ''' <summary>
    ''' Replaces the object stored under argItem.ID with argItem itself. Returns False when that ID
    ''' is not stored.
    ''' </summary>
    Public Overridable Function Update(ByVal argItem As ManageInvestObjectBase) As Boolean
        Try
            If hshManageInvestCollection.ContainsKey(argItem.ID) Then
                hshManageInvestCollection.Remove(argItem.ID)
                hshManageInvestCollection.Add(argItem.ID, argItem)
                Return True
            Else
                Return False
            End If
        Catch
            Return False
        End Try
    End Function
    Public Function NextAvailableId() As String
        Return strPrefix.ToUpper() & Utilities.FormatId(intIdCounter, intIdFormat)
    End Function
    Public ReadOnly Property Table() As Hashtable
        Get
            Return hshManageInvestCollection
        End Get
    End Property
End Class
