''' <summary>
''' WatchListItem holds one watched share: its code and exchange, the user's high and low alert
''' levels, and the latest quote values. WatchListDataController.GetSharePricesForWatchList builds
''' its quote URL from Code plus CodeExchange.Suffix, then writes last price, change, open, high,
''' low and volume back into the same item. PriceDate is not set on that path. Binary serialization
''' keeps only the code, exchange and alerts.
''' </summary>
<Serializable()> _
Public Class WatchListItem
    Private StrCode As String
    Public Property Code() As String
        Get
            Return StrCode
        End Get
        Set(ByVal Value As String)
            StrCode = Value
        End Set
    End Property

    ''' <summary>
    ''' This field is serialized with the item, so saving an item whose exchange is not Nothing
    ''' needs Exchange to be serializable as well.
    ''' </summary>
    Private ObjExchange As Exchange
    Public Property CodeExchange() As Exchange
        Get
            Return ObjExchange
        End Get
        Set(ByVal Value As Exchange)
            ObjExchange = Value
        End Set
    End Property

    ''' <summary>
    ''' The alert levels are saved with the item and are part of the match used by
    ''' WatchList.RemoveWatchListItem.
    ''' </summary>
    Private DecHighAlert As Decimal
    ''' <summary>
    ''' No check ties this to LowAlert, so any pair of alert values is stored as given.
    ''' </summary>
    Public Property HightAlert() As Decimal
        Get
            Return DecHighAlert
        End Get
        Set(ByVal Value As Decimal)
            DecHighAlert = Value
        End Set
    End Property

    Private DecLowAlert As Decimal
    Public Property LowAlert() As Decimal
        Get
            Return DecLowAlert
        End Get
        Set(ByVal Value As Decimal)
            DecLowAlert = Value
        End Set
    End Property

    ''' <summary>
    ''' Quote fields are not persisted. After binary deserialization they hold type defaults (0 and
    ''' Date.MinValue), because the constructor does not run.
    ''' </summary>
    <NonSerialized()> _
    Private DecLastTradePrice As Decimal
    Public Property LastTradePrice() As Decimal
        Get
            Return DecLastTradePrice
        End Get
        Set(ByVal Value As Decimal)
            DecLastTradePrice = Value
        End Set
    End Property

    ''' <summary>
    ''' The price fetch never assigns this, so after a fetch it still holds Date.MinValue from the
    ''' constructor unless other code sets it.
    ''' </summary>
    <NonSerialized()> _
    Private DecDate As DateTime
    Public Property PriceDate() As DateTime
        Get
            Return DecDate
        End Get
        Set(ByVal Value As DateTime)
            DecDate = Value
        End Set
    End Property

    <NonSerialized()> _
    Private DecDollarChange As Decimal
    Public Property DollarChange() As Decimal
        Get
            Return DecDollarChange
        End Get
        Set(ByVal Value As Decimal)
            DecDollarChange = Value
        End Set
    End Property
    <NonSerialized()> _
    Private DecOpeningPrice As Decimal
    Public Property OpeningPrice() As Decimal
        Get
            Return DecOpeningPrice
        End Get
        Set(ByVal Value As Decimal)
            DecOpeningPrice = Value
        End Set
    End Property
    <NonSerialized()> _
    Private DecLowRange As Decimal
    Public Property LowRange() As Decimal
        Get
            Return DecLowRange
        End Get
        Set(ByVal Value As Decimal)
            DecLowRange = Value
        End Set
    End Property
    <NonSerialized()> _
    Private DecHighRange As Decimal
    Public Property HighRange() As Decimal
        Get
            Return DecHighRange
        End Get
        Set(ByVal Value As Decimal)
            DecHighRange = Value
        End Set
    End Property
    <NonSerialized()> _
    Private DecVolume As Decimal
    ''' <summary>
    ''' Volume is a Decimal because the fetch converts the eighth field with CType, just as it does
    ''' for the prices.
    ''' </summary>
    Public Property Volume() As Decimal
        Get
            Return DecVolume
        End Get
        Set(ByVal Value As Decimal)
            DecVolume = Value
        End Set
    End Property

    ''' <summary>
    ''' Alerts start at 0 and every quote field starts at 0, with PriceDate at Date.MinValue, until
    ''' a price fetch fills them in.
    ''' </summary>
    Public Sub New(ByVal ArgCode As String, ByVal ArgExchange As Exchange)
        ' Neither argument is checked here. The price fetch reads CodeExchange.Suffix, so an item
        ' built with a Nothing exchange cannot have its URL built.
        Me.Code = ArgCode
        Me.CodeExchange = ArgExchange
        Me.HightAlert = 0D
        Me.LowAlert = 0D
        Me.LastTradePrice = 0D
        Me.DollarChange = 0D
        Me.HighRange = 0D
        Me.LowRange = 0D
        Me.PriceDate = Date.MinValue
        Me.Volume = 0D
    End Sub

End Class
