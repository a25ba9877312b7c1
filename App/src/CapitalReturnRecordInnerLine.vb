''' <summary>
''' Holds one asset's figures for a capital return: the units owned on the event date, the per-unit
''' cost base before the return, the return per unit, and the per-unit cost base afterward. It only
''' stores these values and calculates none of them.
''' </summary>
<Serializable()> _
Public Class CapitalReturnRecordInnerLine

#Region " Private Member Variables "

    Private strAssetID As String
    ''' <summary>
    ''' Units are a Decimal, so a fractional holding such as 12.5 units can be stored.
    ''' </summary>
    Private decNumberOfUnitsOwnedOnEventDate As Decimal
    Private decCostBasePerUnitBeforeReturn As Decimal
    Private decCapitalReturnPerUnit As Decimal
    Private decCostBasePerUnitAfterReturn As Decimal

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

    Public Property NumberOfUnitsOwnedOnEventDate() As Decimal
        Get
            Return decNumberOfUnitsOwnedOnEventDate
        End Get
        Set(ByVal Value As Decimal)
            decNumberOfUnitsOwnedOnEventDate = Value
        End Set
    End Property

    Public Property CostBasePerUnitBeforeReturn() As Decimal
        Get
            Return decCostBasePerUnitBeforeReturn
        End Get
        Set(ByVal Value As Decimal)
            decCostBasePerUnitBeforeReturn = Value
        End Set
    End Property

    Public Property CapitalReturnPerUnit() As Decimal
        Get
            Return decCapitalReturnPerUnit
        End Get
        Set(ByVal Value As Decimal)
            decCapitalReturnPerUnit = Value
        End Set
    End Property

    Public Property CostBasePerUnitAfterReturn() As Decimal
        Get
            Return decCostBasePerUnitAfterReturn
        End Get
        Set(ByVal Value As Decimal)
            decCostBasePerUnitAfterReturn = Value
        End Set
    End Property

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Each argument is copied straight into its property. The after-return cost base is taken as
    ''' given rather than worked out: with 2.50 before and 0.30 returned per unit, a caller must
    ''' pass 2.20 itself, and any other value is kept unchanged.
    ''' </summary>
    Public Sub New(ByVal argAssetID As String, ByVal argNumberOfUnitsOwnedOnEventDate As Decimal, ByVal argCostBasePerUnitBeforeReturn As Decimal, ByVal argCapitalReturnPerUnit As Decimal, ByVal argCostBasePerUnitAfterReturn As Decimal)

        'Constructor to create a new instance
        AssetID = argAssetID
        NumberOfUnitsOwnedOnEventDate = argNumberOfUnitsOwnedOnEventDate
        CostBasePerUnitBeforeReturn = argCostBasePerUnitBeforeReturn
        CapitalReturnPerUnit = argCapitalReturnPerUnit
        CostBasePerUnitAfterReturn = argCostBasePerUnitAfterReturn

    End Sub

#End Region

End Class
