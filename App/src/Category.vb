' Holds a decimal value paired with a name; the one constructor sets both through their
' properties, and either can be changed freely afterwards.
Imports System.Data.SqlClient

<Serializable()> Public Class Category

#Region "Properties"
    Private decValue As Decimal
    Public Property Value() As Decimal
        Get
            Return decValue
        End Get
        Set(ByVal value As Decimal)
            decValue = value
        End Set
    End Property

    Private strName As String
    Public Property Name() As String
        Get
            Return strName
        End Get
        Set(ByVal value As String)
            strName = value
        End Set
    End Property
#End Region

#Region "New"
    ''' <summary>
    ''' Assigns through the properties rather than the fields, so any logic later added to the
    ''' setters also runs at construction.
    ''' </summary>
    Public Sub New(ByVal argValue As Decimal, ByVal argName As String)
        Value = argValue
        Name = argName
    End Sub
#End Region

End Class
