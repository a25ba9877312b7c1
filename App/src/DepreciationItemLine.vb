Partial Public Class DepreciationItemLine

    'This class is primarily used to set up functionality that can be shared by both 
    'control arrays (or collection) of this type and the user control themseleves

    Private objReferenceForm As FrmSellPhysicalStandard
    Private objReferenceControl As SellPhysicalLine

    Public Sub New()
        InitializeComponent()
        AddHandler curSaleAllocation.Leave, AddressOf curSaleAllocation_TextChanged
    End Sub

    Public Property OwnerForm() As FrmSellPhysicalStandard
        Get
            Return objReferenceForm
        End Get
        Set(ByVal Value As FrmSellPhysicalStandard)
            objReferenceForm = Value
        End Set
    End Property

    Public Property OwnerControl() As SellPhysicalLine
        Get
            Return objReferenceControl
        End Get
        Set(ByVal Value As SellPhysicalLine)
            objReferenceControl = Value
        End Set
    End Property

    Private decAmount As Decimal

    Private Sub curSaleAllocation_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles curSaleAllocation.TextChanged
        'This thing updates the voucher form totals
        If Not OwnerForm Is Nothing Then
            ' Totals refresh on every text change, and while OwnerForm is unset an edit refreshes
            ' nothing.
            OwnerForm.UpdateTotals()
        End If
    End Sub

    Private Sub curWDV_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles curWDV.TextChanged
        ' Written-down value is always forced to cost minus accumulated depreciation, e.g. 1000.00
        ' - 400.00 gives 600.00, so any value set here directly is replaced.
        curWDV.DecimalValue = curCost.DecimalValue - curAccumulatedDepreciation.DecimalValue
    End Sub
End Class
