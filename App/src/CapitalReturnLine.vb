''' <summary>
''' Shows one asset's capital return on a line of display controls. Setting a non-null Asset
''' triggers UpdateLine, which reads the asset's units at EffectiveDate and its cost base per unit
''' from the current property values, so EffectiveDate and CapitalReturnPerUnitOnLine should be set
''' before Asset.
''' </summary>
Public Class CapitalReturnLine

#Region "Member Variables"
    Private objAsset As FinancialBase
    Private decCapitalReturnPerUnitOnLine As Decimal
    Private decCapitalReturnTotalOnLine As Decimal
    Private dteEffectiveDate As Date
#End Region

#Region "Properties"
    Public Property Asset() As FinancialBase
        Get
            Return objAsset
        End Get
        Set(ByVal value As FinancialBase)
            objAsset = value
            ' Only this setter refreshes the controls; later changes to the date or per-unit
            ' return are not shown until UpdateLine runs again.
            If objAsset IsNot Nothing Then UpdateLine()
        End Set
    End Property

    Public Property CapitalReturnPerUnitOnLine() As Decimal
        Get
            Return decCapitalReturnPerUnitOnLine
        End Get
        Set(ByVal value As Decimal)
            decCapitalReturnPerUnitOnLine = value
        End Set
    End Property

    Public Property CapitalReturnTotalOnLine() As Decimal
        Get
            Return decCapitalReturnTotalOnLine
        End Get
        Set(ByVal value As Decimal)
            decCapitalReturnTotalOnLine = value
        End Set
    End Property

    Public Property EffectiveDate() As Date
        Get
            Return dteEffectiveDate
        End Get
        Set(ByVal value As Date)
            dteEffectiveDate = value
        End Set
    End Property
#End Region

#Region "Update Lines"
    Public Sub UpdateLine()

        ' Asset must be set before calling this directly, since every line here dereferences it.
        lblAssetID.Text = Asset.ID
        lblAssetDisplay.Text = Asset.ToString
        dtxNumberOfUnitsAtEventDate.Text = CStr(Asset.Item(EffectiveDate))
        cbxCostBasePerUnitBeforeEvent.DecimalValue = Asset.CostBasePerUnit
        cbxCapReturnPerUnit.DecimalValue = CapitalReturnPerUnitOnLine
        ' Example: a cost base of 2.50 and a return of 0.40 per unit show 2.10 after the event.
        cbxCostBasePerUnitAfterEvent.DecimalValue = Asset.CostBasePerUnit - CapitalReturnPerUnitOnLine

    End Sub
#End Region

End Class
