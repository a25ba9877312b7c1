''' <summary>
''' Holds one asset's figures for a bonus-unit event: the unit count and cost base before the bonus,
''' the bonus units added, and the count and cost base after. Every value is stored exactly as
''' passed to the constructor and can be replaced later through its property. Nothing here derives
''' one figure from another, so keeping them consistent rests with whoever fills the object in.
''' </summary>
<Serializable()> _
Public Class BonusUnitsRecordInnerLine

#Region " Private Member Variables "

    Private strAssetID As String
    Private decNumberOfUnitsBefore As Decimal
    Private decNumberOfBonusUnitsAdded As Decimal
    Private decNumberOfUnitsAfter As Decimal
    Private decCostBaseBefore As Decimal
    Private decCostBaseAfter As Decimal

    'Transaction Lock object
    Private ObjTransactionLock As New Object

#End Region

#Region " Public Properties "

    Public Property AssetID() As String
        Get
            Return strAssetID
        End Get
        Set(ByVal Value As String)
            strAssetID = Value
        End Set
    End Property

    Public Property NumberOfUnitsBeforeBonus() As Decimal
        Get
            Return decNumberOfUnitsBefore
        End Get
        Set(ByVal Value As Decimal)
            decNumberOfUnitsBefore = Value
        End Set
    End Property

    Public Property NumberOfUnitsAfterBonus() As Decimal
        Get
            Return decNumberOfUnitsAfter
        End Get
        Set(ByVal Value As Decimal)
            decNumberOfUnitsAfter = Value
        End Set
    End Property

    Public Property NumberOfBonusUnitsAdded() As Decimal
        Get
            Return decNumberOfBonusUnitsAdded
        End Get
        Set(ByVal Value As Decimal)
            decNumberOfBonusUnitsAdded = Value
        End Set
    End Property

    Public Property CostBaseBeforeBonus() As Decimal
        Get
            Return decCostBaseBefore
        End Get
        Set(ByVal Value As Decimal)
            decCostBaseBefore = Value
        End Set
    End Property

    Public Property CostBaseAfterBonus() As Decimal
        Get
            Return decCostBaseAfter
        End Get
        Set(ByVal Value As Decimal)
            decCostBaseAfter = Value
        End Set
    End Property

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Arguments run units-before, cost-before, bonus-added, units-after, cost-after, which is not
    ''' the order the properties are declared in, so positional callers must follow this signature.
    ''' No check links the counts: 100 before, 10 added and 105 after is stored as is.
    ''' </summary>
    Public Sub New(ByVal argAssetID As String, ByVal argNumberOfUnitsBeforeBonus As Decimal, ByVal argCostBaseBeforeBonus As Decimal, ByVal argNumberOfBonusUnitsAdded As Decimal, ByVal argNumberOfUnitsAfterBonus As Decimal, ByVal argCostBaseAfterBonus As Decimal)
        AssetID = argAssetID
        NumberOfUnitsBeforeBonus = argNumberOfUnitsBeforeBonus
        CostBaseBeforeBonus = argCostBaseBeforeBonus
        NumberOfBonusUnitsAdded = argNumberOfBonusUnitsAdded
        NumberOfUnitsAfterBonus = argNumberOfUnitsAfterBonus
        CostBaseAfterBonus = argCostBaseAfterBonus
    End Sub

#End Region

End Class
