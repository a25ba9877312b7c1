' Holds serializable records for comparing figures by category. PercentageValue pairs a category
' with a percentage and an amount, all set through its constructor. TargetHelper carries a planned
' value, a tolerance, an actual value and an amount. Neither class computes anything, so whoever
' fills a TargetHelper must also set its public flag, because the Yes/No text it reports is read
' straight from that flag.
Imports System.Xml.Serialization

<Serializable()> _
Public Class PercentageValue
    Private StrCategory As String
    Private DecPercentage As Decimal
    Private DecAmountvalue As Decimal

    Public Property Category() As String
        Get
            Return StrCategory
        End Get
        Set(ByVal Value As String)
            StrCategory = Value
        End Set
    End Property

    Public Property Percentage() As Decimal
        Get
            Return DecPercentage
        End Get
        Set(ByVal Value As Decimal)
            DecPercentage = Value
        End Set
    End Property

    Public Property AmountValue() As Decimal
        Get
            Return DecAmountvalue
        End Get
        Set(ByVal Value As Decimal)
            DecAmountvalue = Value
        End Set
    End Property

    ''' <summary>
    ''' Assigns through the properties rather than the fields, and those setters store each value
    ''' exactly as passed, with no checks or rounding.
    ''' </summary>
    Public Sub New(ByVal ArgCategory As String, ByVal ArgPercentage As Decimal, ByVal ArgAmountValue As Decimal)
        Me.Category = ArgCategory
        Me.Percentage = ArgPercentage
        Me.AmountValue = ArgAmountValue
    End Sub
End Class

<Serializable()> _
Public Class TargetHelper
    Private StrCategory As String
    Private DecPlanned As Decimal
    Private DecTolerance As Decimal
    Private DecActual As Decimal
    ''' <summary>
    ''' Public field rather than a property. It is the only input to WithinTolerance and defaults to
    ''' False, so an instance whose flag was never set reports No.
    ''' </summary>
    Public BlnWithinTolerance As Boolean
    Private StrWithinTolerance As String
    Private DecAmount As Decimal

    Public Property Category() As String
        Get
            Return StrCategory
        End Get
        Set(ByVal Value As String)
            StrCategory = Value
        End Set
    End Property

    Public Property PlannedValue() As Decimal
        Get
            Return DecPlanned
        End Get
        Set(ByVal Value As Decimal)
            DecPlanned = Value
        End Set
    End Property

    Public Property Tolerance() As Decimal
        Get
            Return DecTolerance
        End Get
        Set(ByVal Value As Decimal)
            DecTolerance = Value
        End Set
    End Property

    Public Property ActualValue() As Decimal
        Get
            Return DecActual
        End Get
        Set(ByVal Value As Decimal)
            DecActual = Value
        End Set
    End Property

    ''' <summary>
    ''' Read-only display text that changes only when BlnWithinTolerance is set. For example,
    ''' setting the flag to True makes this return Yes.
    ''' </summary>
    Public ReadOnly Property WithinTolerance() As String
        Get
            If BlnWithinTolerance = True Then
                Return "Yes"
            Else
                Return "No"
            End If
        End Get
    End Property

    Public Property Amount() As Decimal
        Get
            Return DecAmount
        End Get
        Set(ByVal Value As Decimal)
            DecAmount = Value
        End Set
    End Property

    ''' <summary>
    ''' Lets an instance be created blank and filled property by property. Its decimals start at
    ''' zero and Category starts as Nothing.
    ''' </summary>
    Public Sub New()

    End Sub

End Class
