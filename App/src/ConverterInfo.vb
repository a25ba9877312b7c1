''' <summary>
''' Process-wide holder for converter settings: two lists in shared fields, so every caller reads
''' and replaces the same ones, and both start as Nothing until assigned. It also gives the paths of
''' the setup and definition files.
''' </summary>
<Serializable()> _
Public Class ConverterInfo
    'Contains the FileTypeDescription instances according to the setup file
    Private Shared ColTypes As ArrayList
    'Contains the relations
    Private Shared ColRelations As ArrayList

    Public Shared Property FileTypes() As ArrayList
        Get
            Return ColTypes
        End Get
        Set(ByVal Value As ArrayList)
            ColTypes = Value
        End Set
    End Property

    Public Shared Property Relations() As ArrayList
        Get
            Return ColRelations
        End Get
        Set(ByVal Value As ArrayList)
            ColRelations = Value
        End Set
    End Property

    Shared ReadOnly Property SetupFileName() As String
        Get
            ' Rebuilt on each read, so it follows any later change to
            ' ManageInvestRegistry.FilesPath.
            Return ManageInvestRegistry.FilesPath & "\setup.dat"
        End Get
    End Property

    Shared ReadOnly Property DefinitionFileName() As String
        Get
            Return ManageInvestRegistry.FilesPath & "\definition.dat"
        End Get
    End Property


End Class
