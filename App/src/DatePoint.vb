''' <summary>
''' A date and a decimal value held in two plain read/write properties with no checks; an unset
''' point has DateTime.MinValue and zero.
''' </summary>
<Serializable()> Public Class DatePoint

    Dim dteDate As DateTime
    Public Property [Date]() As DateTime
        Get
            Return dteDate
        End Get
        Set(ByVal value As DateTime)
            dteDate = value
        End Set
    End Property


    Dim decValue As Decimal
    Public Property Value() As Decimal
        Get
            Return decValue
        End Get
        Set(ByVal value As Decimal)
            decValue = value
        End Set
    End Property

End Class
