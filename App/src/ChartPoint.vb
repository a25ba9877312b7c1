''' <summary>
''' Holds one price record for a code on a given date: high, low, open, close and volume, all as
''' Decimal, and is marked Serializable so instances can go through the .NET serializers. Every
''' field is reached through a plain get/set property with no checks, so nothing keeps Lo at or
''' below Hi. Both constructors fill every field, and the parameterless one starts from an empty
''' code, today's date and zeros.
''' </summary>
<Serializable()> Public Class ChartPoint

#Region "Declarations"
    Private strCode As String
    Private dteDate As Date
    Private decHi As Decimal
    Private decLo As Decimal
    Private decOpen As Decimal
    Private decClose As Decimal
    Private decVolume As Decimal
#End Region

#Region "Properties"
    Public Property Code() As String
        Get
            Return Me.strCode
        End Get
        Set(ByVal Value As String)
            Me.strCode = Value
        End Set
    End Property

    ''' <summary>
    ''' Date is a Visual Basic keyword, so the property name needs brackets here, yet inside the
    ''' class it is still reached as Me.Date.
    ''' </summary>
    Public Property [Date]() As Date
        Get
            Return Me.dteDate
        End Get
        Set(ByVal Value As Date)
            Me.dteDate = Value
        End Set
    End Property

    Public Property Hi() As Decimal
        Get
            Return Me.decHi
        End Get
        Set(ByVal Value As Decimal)
            Me.decHi = Value
        End Set
    End Property

    Public Property Lo() As Decimal
        Get
            Return Me.decLo
        End Get
        Set(ByVal Value As Decimal)
            Me.decLo = Value
        End Set
    End Property

    Public Property Open() As Decimal
        Get
            Return Me.decOpen
        End Get
        Set(ByVal Value As Decimal)
            Me.decOpen = Value
        End Set
    End Property

    Public Property Close() As Decimal
        Get
            Return Me.decClose
        End Get
        Set(ByVal Value As Decimal)
            Me.decClose = Value
        End Set
    End Property

    Public Property Volume() As Decimal
        Get
            Return Me.decVolume
        End Get
        Set(ByVal Value As Decimal)
            Me.decVolume = Value
        End Set
    End Property
#End Region

#Region "Constructors"
    ''' <summary>
    ''' The arguments run code, date, high, low, open, close, volume, so callers must pass high and
    ''' low before open and close.
    ''' </summary>
    Sub New(ByVal argCode As String, ByVal argDate As Date, ByVal argHi As Decimal, ByVal argLo As Decimal, ByVal argOpen As Decimal, ByVal argClose As Decimal, ByVal argVolume As Decimal)
        MyBase.New()

        Me.Code = argCode
        Me.Date = argDate
        Me.Hi = argHi
        Me.Lo = argLo
        Me.Open = argOpen
        Me.Close = argClose
        Me.Volume = argVolume

    End Sub

    Sub New()
        MyBase.New()

        Me.Code = ""
        ' Today gives the current date with the time part at midnight.
        Me.Date = Today
        Me.Hi = 0
        Me.Lo = 0
        Me.Open = 0
        Me.Close = 0
        Me.Volume = 0
    End Sub
#End Region
    
End Class
