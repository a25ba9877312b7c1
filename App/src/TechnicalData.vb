''' <summary>
''' One day's price record. The constructor stores every value as given, with no checks such as High
''' being at least Low.
''' </summary>
Public Class TechnicalData

    ''' <summary>
    ''' Backing fields for the properties below. Each setter stores its value unchanged and each
    ''' getter returns it, so a value reads back exactly as it was set.
    ''' </summary>
    Private dteDate As Date
    Private decOpen As Decimal
    Private decHigh As Decimal
    Private decLow As Decimal
    Private decClose As Decimal
    Private decVolume As Decimal
    Private decAdjustedClose As Decimal

    ''' <summary>
    ''' Square brackets let the property use the Date keyword as its name.
    ''' </summary>
    Public Property [Date]() As Date
        Get
            Return Me.dteDate
        End Get
        Set(ByVal Value As Date)
            Me.dteDate = Value
        End Set
    End Property


    Public Property [Open]() As Decimal
        Get
            Return Me.decOpen
        End Get
        Set(ByVal Value As Decimal)
            Me.decOpen = Value
        End Set
    End Property


    Public Property High() As Decimal
        Get
            Return Me.decHigh
        End Get
        Set(ByVal Value As Decimal)
            Me.decHigh = Value
        End Set
    End Property


    Public Property Low() As Decimal
        Get
            Return Me.decLow
        End Get
        Set(ByVal Value As Decimal)
            Me.decLow = Value
        End Set
    End Property

    Public Property [Close]() As Decimal
        Get
            Return Me.decClose
        End Get
        Set(ByVal Value As Decimal)
            Me.decClose = Value
        End Set
    End Property


    ''' <summary>
    ''' Volume is held as a Decimal, the same type as the prices.
    ''' </summary>
    Public Property Volume() As Decimal
        Get
            Return Me.decVolume
        End Get
        Set(ByVal Value As Decimal)
            Me.decVolume = Value
        End Set
    End Property


    ''' <summary>
    ''' AdjustedClose is stored separately from Close, and nothing here derives one from the other,
    ''' so callers must supply both.
    ''' </summary>
    Public Property AdjustedClose() As Decimal
        Get
            Return Me.decAdjustedClose
        End Get
        Set(ByVal Value As Decimal)
            Me.decAdjustedClose = Value
        End Set
    End Property

    ''' <summary>
    ''' The arguments map in order onto the seven properties. Six of them are Decimal, so passing
    ''' them in the wrong order silently swaps values rather than failing to compile.
    ''' </summary>
    Public Sub New(ByVal argDate As Date, ByVal argOpen As Decimal, ByVal argHigh As Decimal, ByVal argLow As Decimal, ByVal argClose As Decimal, ByVal argVolume As Decimal, ByVal argAdjustedClose As Decimal)
        ' Assignments go through the property setters, not the fields, so any logic later added to
        ' a setter also runs here. After Me., Date needs no square brackets.
        Me.Date = argDate
        Me.Open = argOpen
        Me.High = argHigh
        Me.Low = argLow
        Me.Close = argClose
        Me.Volume = argVolume
        Me.AdjustedClose = argAdjustedClose
    End Sub

End Class
