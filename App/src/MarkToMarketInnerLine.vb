''' <summary>
''' Stored values only: ChangeValue is not derived here, so start 100 and end 120 give 20 only if
''' the caller sets it.
''' </summary>
<Serializable()> Public Class MarkToMarketInnerLine
    ''' <summary>
    ''' Nothing until set; nothing in this class ties it to the asset line that holds it.
    ''' </summary>
    Private strAssetName As String
    ''' <summary>
    ''' An unset start reads as 0, which cannot be told apart from a real zero value.
    ''' </summary>
    Private decStartValue As Decimal
    Private decEndValue As Decimal
    Private decChangeValue As Decimal
    Private objTransactionLock As New Object

    Public Property AssetName() As String
        Get
            Return strAssetName
        End Get
        Set(ByVal Value As String)
            strAssetName = Value
        End Set
    End Property
    Public Property StartValue() As Decimal
        Get
            Return decStartValue
        End Get
        Set(ByVal Value As Decimal)
            decStartValue = Value
        End Set
    End Property

    Public Property EndValue() As Decimal
        Get
            Return decEndValue
        End Get
        Set(ByVal Value As Decimal)
            decEndValue = Value
        End Set
    End Property
    ''' <summary>
    ''' Sets and returns only the stored value; changing StartValue or EndValue leaves it unchanged.
    ''' </summary>
    Public Property ChangeValue() As Decimal
        Get
            Return decChangeValue
        End Get
        Set(ByVal Value As Decimal)
            decChangeValue = Value
        End Set
    End Property

End Class
