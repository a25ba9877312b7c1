''' <summary>
''' Properties only store values; the labels change only through UpdateLine or typing in the bonus
''' box.
''' </summary>
Public Class BonusUnitLine
    Inherits System.Windows.Forms.UserControl

#Region "Member Variables"
    'This class contains the fields needed to allocate bonus units for one Asset
    'on one transaction. There is the Asset, the number of units held before
    'the bonus units were issued, the number of bonus units issued on this
    'transaction, the number of units held after the bonus issued, the Cost Base
    'before the bonus issue and the Cost Base After the bonus issue.
    '
    'Essentially this class is a lot of bookkeeping.
    Private objAsset As FinancialStandard
    Private decNumberOfUnitsBefore As Decimal
    Private decCostBasePerUnitBefore As Decimal
    Private decBonusUnitsOnLine As Decimal
    Private decNumberOfUnitsAfter As Decimal
    Private decCostBasePerUnitsAfter As Decimal
#End Region


    Public Property Asset() As FinancialStandard
        Get
            Return objAsset
        End Get
        Set(ByVal Value As FinancialStandard)
            objAsset = Value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before bonus units are typed, since the after count is derived from it.
    ''' </summary>
    Public Property NumberOfUnitsBefore() As Decimal
        Get
            Return decNumberOfUnitsBefore
        End Get
        Set(ByVal Value As Decimal)
            decNumberOfUnitsBefore = Value
        End Set
    End Property

    Public Property CostBasePerUnitBefore() As Decimal
        Get
            Return decCostBasePerUnitBefore
        End Get
        Set(ByVal Value As Decimal)
            decCostBasePerUnitBefore = Value
        End Set
    End Property

    Public Property NumberOfBonusUnitsOnLine() As Decimal
        Get
            Return decBonusUnitsOnLine
        End Get
        Set(ByVal Value As Decimal)
            decBonusUnitsOnLine = Value
        End Set
    End Property

    Public Property NumberOfUnitsAfter() As Decimal
        Get
            Return decNumberOfUnitsAfter
        End Get
        Set(ByVal Value As Decimal)
            decNumberOfUnitsAfter = Value
        End Set
    End Property

    ''' <summary>
    ''' Never derived here; the caller must supply it before UpdateLine runs.
    ''' </summary>
    Public Property CostBasePerUnitAfter() As Decimal
        Get
            Return decCostBasePerUnitsAfter
        End Get
        Set(ByVal Value As Decimal)
            decCostBasePerUnitsAfter = Value
        End Set
    End Property


    ''' <summary>
    ''' Asset must be set first, as its ToString and ID are read directly.
    ''' </summary>
    Public Sub UpdateLine()
        'This updates the labels for the line and is used to show users
        'what has been changed
        lblAssetDesc.Text = Me.Asset.ToString
        lblAssetID.Text = Me.Asset.ID
        ' Cost base is always shown to 2 places, whatever the bonus box allows.
        lblCostBasePerUnitAfter.Text = Utilities.FormatAsLocalCurrency(Me.CostBasePerUnitAfter, 2)
        ' Rounds to the bonus box's DecimalPlaces (2), so 1000.125 units shows as 1000.12 under
        ' banker's rounding.
        lblNUmberOfUnitsAfter.Text = Decimal.Round(Me.NumberOfUnitsAfter, _
                                                   dtxBonusUnitsAllocatedOnLine.DecimalPlaces). _
                                                   ToString()

        lblNumberOfUnitsBefore.Text = Decimal.Round(Me.NumberOfUnitsBefore, _
                                                    dtxBonusUnitsAllocatedOnLine.DecimalPlaces). _
                                                    ToString()
    End Sub

    ''' <summary>
    ''' Fires on every keystroke; for example 1000 units before plus 250 typed gives 1250 after.
    ''' </summary>
    Private Sub dtxBonusUnitsAllocatedOnLine_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtxBonusUnitsAllocatedOnLine.TextChanged
        'When the number bonus Units on the line is assigned
        Me.NumberOfBonusUnitsOnLine = CDec(dtxBonusUnitsAllocatedOnLine.Text)

        ' Add this number to the number of units before and assign that value
        Me.NumberOfUnitsAfter = Me.NumberOfUnitsBefore + Me.NumberOfBonusUnitsOnLine

        'Update the label on the line.
        Me.UpdateLine()

    End Sub
End Class
