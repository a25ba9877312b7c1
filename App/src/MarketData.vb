''' <summary>
''' Holds one price record for a code: its date, open, high, low and close prices, and volume. An
''' instance is built either from explicit values or from one delimited text line that is split and
''' converted field by field. The properties only store values. Neither constructor checks that High
''' is at least Low, or that Open and Close lie between them.
''' </summary>
<Serializable()> Public Class MarketData
    Private strCode As String
    Private dteDate As Date
    Private decOpen As Decimal
    Private decHi As Decimal
    Private decLo As Decimal
    Private decClose As Decimal
    Private decVolume As Decimal
    Private ObjTransactionLock As New Object


    Public Property Code() As String
        Get
            Return strCode
        End Get
        Set(ByVal Value As String)
            strCode = Value
        End Set
    End Property
    ''' <summary>
    ''' Brackets let the keyword Date serve as a property name; Me.Date needs no brackets.
    ''' </summary>
    Public Property [Date]() As Date
        Get
            Return dteDate
        End Get
        Set(ByVal Value As Date)
            dteDate = Value
        End Set
    End Property
    Public Property [Open]() As Decimal
        Get
            Return decOpen
        End Get
        Set(ByVal Value As Decimal)
            decOpen = Value
        End Set
    End Property
    Public Property High() As Decimal
        Get
            Return decHi
        End Get
        Set(ByVal Value As Decimal)
            decHi = Value
        End Set
    End Property
    Public Property Low() As Decimal
        Get
            Return decLo
        End Get
        Set(ByVal Value As Decimal)
            decLo = Value
        End Set
    End Property
    Public Property [Close]() As Decimal
        Get
            Return decClose
        End Get
        Set(ByVal Value As Decimal)
            decClose = Value
        End Set
    End Property
    Public Property Volume() As Decimal
        Get
            Return decVolume
        End Get
        Set(ByVal Value As Decimal)
            decVolume = Value
        End Set
    End Property

    ''' <summary>
    ''' Each argument goes through its property setter unchanged, with no range or order checks.
    ''' </summary>
    Public Sub New(ByVal argCode As String, ByVal argDate As Date, ByVal argOpen As Decimal, ByVal argHi As Decimal, ByVal argLo As Decimal, ByVal argClose As Decimal, ByVal argVolume As Decimal)
        Me.Code = argCode
        Me.Date = argDate
        Me.Open = argOpen
        Me.High = argHi
        Me.Low = argLo
        Me.Close = argClose
        Me.Volume = argVolume
    End Sub

    ''' <summary>
    ''' Parses one delimited record: code, date as yyyyMMdd, open, high, low, close, volume. Every
    ''' character of argDelimiter acts as a separator.
    ''' </summary>
    Public Sub New(ByVal argData As String, ByVal argDelimiter As String)
        ' A record with fewer than seven fields throws IndexOutOfRangeException at the first
        ' missing index. Two delimiters in a row leave an empty field, which shifts no positions.
        Dim StrData() As String = argData.Split(argDelimiter.ToCharArray())
        Me.Code = StrData(0)
        Try
            ' Characters 0 to 3 give the year, 4 to 5 the month and 6 to 7 the day. A date field
            ' shorter than eight characters, containing non-digits or giving month 13 throws here
            ' and is caught below.
            Me.Date = New Date(CInt(StrData(1).Substring(0, 4)), CInt(StrData(1).Substring(4, 2)), CInt(StrData(1).Substring(6, 2)))
        Catch ex As Exception
            ' A bad date shows the raw parts, leaves Date at its default, and parsing continues.
            MessageBox.Show("String: " & argData & vbCrLf & ex.Message)

        End Try


        ' CDec uses the current culture, so the decimal separator must match it.
        Me.Open = CDec(StrData(2))
        ' Unlike the date, these conversions have no Try. A non-numeric or empty field throws out
        ' of the constructor after the earlier fields have been set.
        Me.High = CDec(StrData(3))
        Me.Low = CDec(StrData(4))
        Me.Close = CDec(StrData(5))
        Me.Volume = CDec(StrData(6))
    End Sub
End Class
