' Stores meeting minutes as dated entries, each with a topic, a description and a list of attendee
' names. Minute orders itself by MDate through IComparable. MinuteComparer gives the same date
' order wherever an IComparer is needed. MinuteCollection relies on that ordering to return its
' items oldest-first or newest-first.
#Region "Minutes Classes"
<Serializable()> Public Class Minute : Inherits ManageInvestObjectBase : Implements IComparable

#Region "Local Variables"

    Private MinTopic As String 'Heading
    Private MinDate As Date
    ''' <summary>
    ''' Created together with the object, so AddPerson and RemovePerson work right after
    ''' construction.
    ''' </summary>
    Private MinPersons As New ArrayList
    Private MinTextDescr As String
#End Region

#Region "Properties"
    Public Property Description() As String
        Get
            Return MinTextDescr
        End Get
        Set(ByVal Value As String)
            MinTextDescr = Value
        End Set
    End Property
    Public Property Topic() As String
        Get
            Return MinTopic
        End Get
        Set(ByVal Value As String)
            MinTopic = Value
        End Set
    End Property
    Public Property MDate() As Date
        Get
            Return MinDate
        End Get
        Set(ByVal Value As Date)
            MinDate = Value
        End Set
    End Property

    Public Property Persons() As ArrayList
        Get
            Return MinPersons
        End Get
        Set(ByVal Value As ArrayList)
            MinPersons = Value
        End Set
    End Property
#End Region

    Sub New()
        MyBase.New("MIN")
    End Sub

#Region "Methods"

    ''' <summary>
    ''' Names are matched with exact, case-sensitive string equality. A name already listed is not
    ''' added again, yet the result is still True. False comes back only if the list operation
    ''' throws.
    ''' </summary>
    Public Function AddPerson(ByVal PersonName As String) As Boolean
        Try
            If Not Me.MinPersons.Contains(PersonName) Then
                Me.MinPersons.Add(PersonName)
            End If
            Return True
        Catch ex As Exception

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns True whether or not the name was present. Only an exception gives False.
    ''' </summary>
    Public Function RemovePerson(ByVal PersonName As String) As Boolean
        Try
            If Me.MinPersons.Contains(PersonName) Then
                Me.MinPersons.Remove(PersonName)
                Return True
            Else
                Return True
            End If
        Catch ex As Exception

            Return False
        End Try
    End Function
#End Region

#Region "Transaction Lock Attributes"

    Private ObjTransactionLock As New Object

#End Region

#Region "Supporting Stuff"


    Public Overrides Function ToString() As String

        ' Shows the date in the short date pattern of the current entity's culture, followed by a
        ' space and the topic.
        Return Me.MDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & " " & Me.Topic
    End Function

    ''' <summary>
    ''' Casts without a type check, so comparing against an object that is not a Minute throws
    ''' InvalidCastException.
    ''' </summary>
    Public Function CompareTo(ByVal Obj As Object) As Integer Implements IComparable.CompareTo
        Dim ObjTask As Minute
        ObjTask = CType(Obj, Minute)
        Return Me.MDate.CompareTo(ObjTask.MDate)
    End Function

#End Region

End Class

<Serializable()> Public Class MinuteCollection : Inherits ManageInvestCollectionBase

    Sub New()
        MyBase.New("MIN", 5)
    End Sub

#Region "Methods"

    ''' <summary>
    ''' With ArgsSort True, the list from Items is sorted by date and returned oldest-first. With
    ''' the default False, it is sorted the same way, then copied backwards into a new list, so the
    ''' result is newest-first. On any error a message box shows the exception and Nothing is
    ''' returned.
    ''' </summary>
    Public Function GetAllMinutesByAscendingOrder(Optional ByVal ArgsSort As Boolean = False) As ArrayList
        Try
            Dim ColAll As ArrayList = Me.Items
            Dim ColSorted As New ArrayList
            Dim i As Integer
            If ArgsSort = True Then
                ColAll.Sort()
                Return ColAll
            Else
                ' Reverse the Order
                ColAll.Sort()
                For i = ColAll.Count - 1 To 0 Step -1
                    ColSorted.Add(CType(ColAll.Item(i), Minute))
                Next
                Return ColSorted
            End If

        Catch ex As Exception
            MessageBox.Show(ex.ToString & " " & ex.StackTrace)
            Return Nothing
        End Try
    End Function
#End Region

#Region "Transaction Lock Attributes"

    Private ObjTransactionLock As New Object

#End Region

End Class

<Serializable()> Public Class MinuteComparer : Implements IComparer

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim a, b As Minute
        a = CType(x, Minute)
        b = CType(y, Minute)
        Return a.MDate.CompareTo(b.MDate)
    End Function

End Class
#End Region
