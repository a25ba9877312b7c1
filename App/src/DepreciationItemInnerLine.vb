''' <summary>
''' Carries one line of depreciation figures for display or hand-off: a name, the date depreciation
''' runs to, cost, accumulated depreciation, written-down value and a share of a sale price. Every
''' property reads and writes its own field, and nothing here computes or checks one value from
''' another.
''' </summary>
<Serializable()> Public Class DepreciationItemInnerLine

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

    Private dteDepreciated As Date
    Property DepreciatedThroughTo() As Date
        Get
            Return dteDepreciated
        End Get
        Set(ByVal Value As Date)
            dteDepreciated = Value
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
    ''' Stored as given, not derived from Cost and AccumulatedDepreciation here, so callers must
    ''' keep it consistent themselves.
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
    ''' Filled in by whoever splits a sale price over several lines; this class does not check that
    ''' the shares add up to any total.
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
