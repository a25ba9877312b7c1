''' <summary>
''' Holds user-defined label and text pairs with a display flag, plus a collection of them.
''' AddUserDefined appends an entry and then re-sorts the whole list so displayed entries come first
''' and labels ascend within each group. Add only appends, so the order holds only until a plain Add
''' is used. Remove matches labels ignoring case and surrounding spaces. Count, CopyTo and
''' enumeration pass straight through to the one inner ArrayList.
''' </summary>
<Serializable()> Public Class UserDefined

#Region "Properties"
    Private ObjTransactionLock As New Object

    Private UDLabel As String
    Private UDText As String
    Private UDIsDisplayed As Boolean


    Property Label() As String
        Get
            Return UDLabel
        End Get
        Set(ByVal Value As String)
            UDLabel = Value
        End Set
    End Property
    Property Text() As String
        Get
            Return UDText
        End Get
        Set(ByVal Value As String)
            UDText = Value
        End Set
    End Property
    Property Displayed() As Boolean
        Get
            Return UDIsDisplayed
        End Get
        Set(ByVal Value As Boolean)
            UDIsDisplayed = Value
        End Set
    End Property

#End Region

#Region "   CLASS CONSTRUCTOR  "

    Public Sub New(ByVal Label As String, ByVal Text As String, ByVal Displayed As Boolean)
        UDLabel = Label
        UDText = Text
        UDIsDisplayed = Displayed
    End Sub

    ''' <summary>
    ''' Leaves Label as Nothing; sorting such an entry with UserDefSorter throws when it calls
    ''' Label.Equals.
    ''' </summary>
    Public Sub New()
        'nothing
    End Sub
#End Region

End Class


#Region "Collections"
'-------------------------------------------------------


'Begin "Collection" Class Below


<Serializable()> Public Class UserDefinedCollection
    Implements ICollection

#Region "       Class Constructor   "
    Private ObjTransactionLock As New Object
    Public Sub New()
        Coll = New ArrayList
    End Sub

#End Region

#Region "       Sort Behaviour      "

    ''' <summary>
    ''' Booleans convert to numbers with True as -1 and False as 0, so a displayed x against a
    ''' hidden y gives -1 - 0 = -1 and displayed entries sort first.
    ''' </summary>
    Public Class UserDefSorter
        Implements System.Collections.IComparer

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare

            Dim ud1 As UserDefined = CType(x, UserDefined)
            Dim ud2 As UserDefined = CType(y, UserDefined)
            If ud1.Displayed <> ud2.Displayed Then
                Return ud1.Displayed - ud2.Displayed
            Else
                ' Labels are compared with culture-sensitive CompareTo; equal labels with the same
                ' flag give 0, so their relative order after Sort is not fixed.
                If Not ud1.Label.Equals(ud2.Label) Then
                    Return ud1.Label.CompareTo(ud2.Label)
                Else
                    Return 0
                End If
            End If

        End Function
    End Class

    ''' <summary>
    ''' Re-sorts the whole list on every add, which keeps the order but costs a full sort each time.
    ''' </summary>
    Public Sub AddUserDefined(ByVal Obj As UserDefined)
        Coll.Add(Obj)
        Coll.Sort(New UserDefSorter())
    End Sub

#End Region

#Region "      Properties            "
    Private Coll As ArrayList
#End Region

#Region "        Methods             "
    Function GetAll() As ArrayList
        Return Coll
    End Function

    ''' <summary>
    ''' Matches after trimming and upper-casing both sides, so " notes" removes "Notes"; only the
    ''' first match is removed.
    ''' </summary>
    Sub Remove(ByVal strPrompt As String)
        Dim obj As UserDefined
        For Each obj In Coll
            If obj.Label.Trim.ToUpper.Equals(strPrompt.Trim.ToUpper) Then
                Coll.Remove(obj)
                ' Leaving the loop right after removing is required, because moving on in a For
                ' Each over an ArrayList that has just changed throws.
                Exit For
            End If
        Next
    End Sub
    Default Public ReadOnly Property Item(ByVal index As Integer) As UserDefined
        Get
            ' Copies the whole list into an array on each access, so indexed loops cost a copy per
            ' item; an index out of range throws.
            Return CType(Coll.ToArray()(index), UserDefined)
        End Get

    End Property
#End Region

#Region "            Enumerable          "
    Sub CopyTo(ByVal a As System.Array, ByVal index As Integer) Implements System.Collections.ICollection.CopyTo
        Coll.CopyTo(a, index)
    End Sub

    ReadOnly Property Count() As Integer Implements System.Collections.ICollection.Count
        Get
            Return Coll.Count
        End Get
    End Property

    ''' <summary>
    ''' Returns the collection itself, and IsSynchronized is False, so callers that need locking
    ''' must do it themselves.
    ''' </summary>
    ReadOnly Property SyncRoot() As Object Implements System.Collections.ICollection.SyncRoot
        Get
            Return Me
        End Get
    End Property

    ReadOnly Property IsSynchronized() As Boolean Implements System.Collections.ICollection.IsSynchronized
        Get
            Return False
        End Get
    End Property


    Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.ICollection.GetEnumerator
        Return Coll.GetEnumerator
    End Function

    ''' <summary>
    ''' Appends without sorting and returns the new count, not the index of the added item.
    ''' </summary>
    Public Function Add(ByVal Var As UserDefined) As Integer
        Coll.Add(Var)
        Return Coll.Count
    End Function
#End Region

End Class

'End of "Collection" Class


'------------------------------------------------------
#End Region
