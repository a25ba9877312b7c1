' A serializable postal address that stores street, suburb, state, country and postcode as plain
' strings behind read/write properties, with no validation or formatting.
Option Strict On
Option Explicit On 
Imports System

<Serializable()> Public Class Address

#Region " Members "

    Private AddrStreet As String
    Private AddrSuburb As String
    Private AddrState As String
    Private AddrCountry As String
    Private AddrPostcode As String

#End Region

    ''' <summary>
    ''' With this constructor every part stays Nothing until a property is set.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Only the street is required. Omitted parts become empty strings rather than Nothing, so code
    ''' checking for a blank part must handle both forms, depending on which constructor built the
    ''' object.
    ''' </summary>
    Public Sub New(ByVal Street As String, Optional ByVal Suburb As String = "", Optional ByVal State As String = "", Optional ByVal Country As String = "", Optional ByVal Postcode As String = "")

        AddrStreet = Street
        AddrSuburb = Suburb
        AddrState = State
        AddrCountry = Country
        AddrPostcode = Postcode

    End Sub

    Public Property Street() As String
        Get
            Return AddrStreet
        End Get
        Set(ByVal Value As String)
            AddrStreet = Value
        End Set
    End Property

    Public Property Suburb() As String
        Get
            Return AddrSuburb
        End Get
        Set(ByVal Value As String)
            AddrSuburb = Value
        End Set
    End Property

    Public Property State() As String
        Get
            Return AddrState
        End Get
        Set(ByVal Value As String)
            AddrState = Value
        End Set
    End Property

    Public Property Country() As String
        Get
            Return AddrCountry
        End Get
        Set(ByVal Value As String)
            AddrCountry = Value
        End Set
    End Property

    Public Property Postcode() As String
        Get
            Return AddrPostcode
        End Get
        Set(ByVal Value As String)
            AddrPostcode = Value
        End Set
    End Property

End Class
