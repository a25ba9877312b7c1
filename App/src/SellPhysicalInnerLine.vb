''' <summary>
''' Carries one asset line for a physical asset sale: name, acquisition date, cost, accumulated
''' depreciation, written-down value and its share of the sale price. Each property only reads and
''' writes its own field; nothing here derives one figure from another.
''' </summary>
<Serializable()> Public Class SellPhysicalInnerLine


#Region "      Properties  "
    Private ObjTransactionLock As New Object

    Private strName As String
    Property Name() As String
        Get
            Return strName
        End Get
        Set(ByVal Value As String)
            strName = Value
        End Set
    End Property

    Private dteAquisition As Date
    Property DateOfAquisition() As Date
        Get
            Return dteAquisition
        End Get
        Set(ByVal Value As Date)
            dteAquisition = Value
        End Set
    End Property

    Private decCost As Decimal
    Property Cost() As Decimal
        Get
            Return decCost
        End Get
        Set(ByVal Value As Decimal)
            decCost = Value
        End Set
    End Property


    Private decDepreciation As Decimal
    Property AccumulatedDepreciation() As Decimal
        Get
            Return decDepreciation
        End Get
        Set(ByVal Value As Decimal)
            decDepreciation = Value
        End Set
    End Property


    Private decWDV As Decimal
    ''' <summary>
    ''' Stored as given, not computed from Cost less AccumulatedDepreciation here.
    ''' </summary>
    Property WrittenDownValue() As Decimal
        Get
            Return decWDV
        End Get
        Set(ByVal Value As Decimal)
            decWDV = Value
        End Set
    End Property

    Private decAllocation As Decimal
    ''' <summary>
    ''' Set by whatever splits the sale price between lines; no check here that the shares sum to
    ''' the total.
    ''' </summary>
    Property SalePriceAllocation() As Decimal
        Get
            Return decAllocation
        End Get
        Set(ByVal Value As Decimal)
            decAllocation = Value
        End Set
    End Property


#End Region


End Class
