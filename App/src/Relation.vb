''' <summary>
''' Links a source file type name to a destination file type name through a table of integer index
''' pairs.
''' </summary>
<Serializable()> _
Public Class Relation
    'The string containing the source file name
    Private StrSourceName As String
    'The string containing the destination file name
    Private StrDestinationName As String
    'This hash table will contain a key value pair
    'consisting of source-dest indexes for the relation:

    'makes the first value equal the second value
    Private HshRelationTable As Hashtable

    'The constructor is for the relation class takes all the values and maps them to the local values.
    'The Hash table is not initialized except with a default constructor
    Public Sub New(ByVal ArgSourceName As String, _
                    ByVal ArgDestinationName As String)
        'Set the values as indicated
        StrSourceName = ArgSourceName
        StrDestinationName = ArgDestinationName
        'Insert the hash table value for the relation table
        HshRelationTable = New Hashtable
    End Sub

    'This function just adds the key value pair given the elements
    Public Sub AddKeyValue(ByVal ArgKey As Integer, ByVal ArgValue As Integer)
        ' Hashtable.Add throws ArgumentException if the key is already present.
        HshRelationTable.Add(ArgKey, ArgValue)
    End Sub

    ReadOnly Property SourceName() As String
        Get
            Return StrSourceName
        End Get
    End Property

    ReadOnly Property DestinationName() As String
        Get
            Return StrDestinationName
        End Get
    End Property

    ''' <summary>
    ''' Returns Nothing for a key that is not present. Keys are boxed Integers, so a key passed as a
    ''' Long or Decimal of the same number is not found.
    ''' </summary>
    ReadOnly Property Value(ByVal ArgKey) As Object
        Get
            'Return the object corresponding to the given key in the hash table
            Return HshRelationTable.Item(ArgKey)
        End Get
    End Property

    'Makes a collection from the key of the hash table
    ReadOnly Property Keys() As ICollection
        Get
            ' This is the table's live key collection. Adding a pair while it is being enumerated
            ' makes the enumeration throw.
            Return HshRelationTable.Keys
        End Get
    End Property

End Class
