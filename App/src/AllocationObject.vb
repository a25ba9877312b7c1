' A serializable record that pairs a name with a planned and an actual decimal amount. The
' constructor routes its arguments through the public properties, and there is no parameterless
' constructor.
Option Strict On
Option Explicit On
Imports System

<Serializable()> Public Class AllocationObject

#Region "Members"

    Private strName As String
    Private decPlanned As Decimal
    Private decActual As Decimal

#End Region

#Region "Public Properties"

    Public Property Name() As String
        Get
            Return strName
        End Get
        Set(ByVal value As String)
            strName = value
        End Set
    End Property

    Public Property Planned() As Decimal
        Get
            Return decPlanned
        End Get
        Set(ByVal Value As Decimal)
            decPlanned = Value
        End Set
    End Property

    Public Property Actual() As Decimal
        Get
            Return decActual
        End Get
        Set(ByVal Value As Decimal)
            decActual = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Planned and Actual are independent: nothing here derives one from the other or checks their
    ''' sign.
    ''' </summary>
    Public Sub New(ByVal argName As String, ByVal argPlanned As Decimal, ByVal argActual As Decimal)
        Name = argName
        Planned = argPlanned
        Actual = argActual
    End Sub

End Class
