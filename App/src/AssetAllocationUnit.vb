''' <summary>
''' Describes one allocation label: an actual Percentage, a planned percentage with a tolerance, a
''' description and a display color, all held as plain stored values. Units sort and display by
''' Name, and AssetAllocationTable uses that Name as the unit's key.
''' </summary>
<Serializable()> Public Class AssetAllocationUnit
    Implements IComparable
    Private strName As String
    Private decPercentage As Decimal
    Private decPlanPerc As Decimal
    Private decPlanTolerance As Decimal
    Private strDesc As String
    ''' <summary>
    ''' Color.Empty marks a unit for which no color has been chosen.
    ''' </summary>
    Private strColor As Color = Color.Empty
    Private ObjTransactionLock As New Object

    Public Property PlannedPercentage() As Decimal
        Get
            Return decPlanPerc
        End Get
        Set(ByVal Value As Decimal)
            decPlanPerc = Value
        End Set
    End Property
    Public Property DisplayColor() As Color
        Get
            Return strColor
        End Get
        Set(ByVal Value As Color)
            strColor = Value
        End Set
    End Property

    Public Property PlannedTolerance() As Decimal
        Get
            Return decPlanTolerance
        End Get
        Set(ByVal Value As Decimal)
            decPlanTolerance = Value
        End Set
    End Property
    Public Property Description() As String
        Get
            Return strDesc
        End Get
        Set(ByVal Value As String)
            strDesc = Value
        End Set
    End Property
    Public Property Name() As String
        Get
            Return strName
        End Get
        Set(ByVal Value As String)
            strName = Value
        End Set
    End Property
    Public Property Percentage() As Decimal
        Get
            Return decPercentage
        End Get
        Set(ByVal Value As Decimal)
            decPercentage = Value
        End Set
    End Property
    Public Overloads Overrides Function ToString() As String
        Return Name
    End Function
    Public Sub New()
        MyBase.new()
        ' A unit created without arguments is named Undefined and has 0 percent.
        Name = "Undefined"
        Percentage = 0
    End Sub
    Public Sub New(ByVal argName As String, ByVal argPercentage As Decimal)
        MyBase.new()
        Name = argName
        Percentage = argPercentage
    End Sub
    ''' <summary>
    ''' Orders units by Name with String.CompareTo, which is culture-sensitive. Obj must be an
    ''' AssetAllocationUnit, otherwise the cast throws.
    ''' </summary>
    Public Function CompareTo(ByVal Obj As Object) As Integer Implements IComparable.CompareTo
        Return Name.CompareTo(CType(Obj, AssetAllocationUnit).Name)
    End Function
End Class
