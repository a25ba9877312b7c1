''' <summary>
''' Holds one holding's unit count and cost base before and after a split or consolidation, keyed by
''' an asset identifier. Values come in through the constructor and stay as given. Nothing is
''' derived from the parent record's ratio.
''' </summary>
<Serializable()> _
Public Class SplitConsolidationRecordInnerLine

#Region " Private Member Variables "

    Private strAssetID As String
    Private decUnitsBefore As Decimal
    Private decCostBaseBefore As Decimal
    Private decUnitsAfter As Decimal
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

    Public Property NumberOfUnitsBefore() As Decimal
        Get
            Return decUnitsBefore
        End Get
        Set(ByVal Value As Decimal)
            decUnitsBefore = Value
        End Set
    End Property

    Public Property CostBaseBefore() As Decimal
        Get
            Return decCostBaseBefore
        End Get
        Set(ByVal Value As Decimal)
            decCostBaseBefore = Value
        End Set
    End Property

    Public Property NumberOfUnitsAfter() As Decimal
        Get
            Return decUnitsAfter
        End Get
        Set(ByVal Value As Decimal)
            decUnitsAfter = Value
        End Set
    End Property

    Public Property CostBaseAfter() As Decimal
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
    ''' Arguments alternate units and cost base, before then after, and all four amounts are
    ''' Decimal, so swapping two still compiles. For example, 1000 units costing 5000, passed with
    ''' 2000 units after and 5000 cost after, are kept exactly as given.
    ''' </summary>
    Public Sub New(ByVal argAssetID As String, ByVal argUnitsBefore As Decimal, ByVal argCostBaseBefore As Decimal, ByVal argUnitsAfter As Decimal, ByVal argCostBaseAfter As Decimal)
        AssetID = argAssetID
        NumberOfUnitsBefore = argUnitsBefore
        CostBaseBefore = argCostBaseBefore
        NumberOfUnitsAfter = argUnitsAfter
        CostBaseAfter = argCostBaseAfter
    End Sub

#End Region

End Class
