''' <summary>
''' The totals are stored as given; nothing here sums them from InnerLines or checks that change
''' equals end minus start.
''' </summary>
<Serializable()> Public Class MarkToMarketAssetLine

    ''' <summary>
    ''' Nothing until set; no constructor or setter here gives it a value or checks it.
    ''' </summary>
    Private strAssetName As String
    Private strAssetClassNumber As String
    Private decTotalStartValue As Decimal
    Private decTotalEndValue As Decimal
    Private decTotalChangeValue As Decimal
    Private colInnerLines As ArrayList
    Private objTransactionLock As New Object

    Public Property AssetName() As String
        Get
            Return strAssetName
        End Get
        Set(ByVal Value As String)
            strAssetName = Value
        End Set
    End Property

    ''' <summary>
    ''' Kept as text rather than a number, so a value such as "007" keeps its leading zeros.
    ''' </summary>
    Public Property AssetClassNumber() As String
        Get
            Return strAssetClassNumber
        End Get
        Set(ByVal Value As String)
            strAssetClassNumber = Value
        End Set
    End Property
    ''' <summary>
    ''' A Decimal starts at 0, so a line whose totals were never set reports 0 rather than an
    ''' unknown value.
    ''' </summary>
    Public Property TotalStartValue() As Decimal
        Get
            Return decTotalStartValue
        End Get
        Set(ByVal Value As Decimal)
            decTotalStartValue = Value
        End Set
    End Property

    Public Property TotalEndValue() As Decimal
        Get
            Return decTotalEndValue
        End Get
        Set(ByVal Value As Decimal)
            decTotalEndValue = Value
        End Set
    End Property
    Public Property TotalChangeValue() As Decimal
        Get
            Return decTotalChangeValue
        End Get
        Set(ByVal Value As Decimal)
            decTotalChangeValue = Value
        End Set
    End Property
    ''' <summary>
    ''' The getter hands back the list itself, so items added through it change this line. The
    ''' setter can replace the list or set it to Nothing, which undoes the empty list made in the
    ''' constructor.
    ''' </summary>
    Public Property InnerLines() As ArrayList
        Get
            Return colInnerLines
        End Get
        Set(ByVal Value As ArrayList)
            colInnerLines = Value
        End Set
    End Property

    ''' <summary>
    ''' InnerLines starts as an empty list, not Nothing.
    ''' </summary>
    Public Sub New()
        Me.InnerLines = New ArrayList
    End Sub

End Class
