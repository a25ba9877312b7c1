<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SellPhysicalLine
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblAssetName = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.lblDepreciationItem = New System.Windows.Forms.Label()
        Me.lblDepreciatedThroughTo = New System.Windows.Forms.Label()
        Me.cmbDiscountMethod = New System.Windows.Forms.ComboBox()
        Me.curSaleAllocation = New CurrencyBox()
        Me.curWDV = New CurrencyBox()
        Me.curAccumulatedDepreciation = New CurrencyBox()
        Me.curCost = New CurrencyBox()
        Me.dteAcquisition = New DateControl()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblAssetName
        '
        Me.lblAssetName.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAssetName.Location = New System.Drawing.Point(3, 9)
        Me.lblAssetName.Name = "lblAssetName"
        Me.lblAssetName.Size = New System.Drawing.Size(99, 21)
        Me.lblAssetName.TabIndex = 0
        Me.lblAssetName.Text = "Asset Name"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(133, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Date of Acquisition"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(362, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 30)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Accumulated Depreciation"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(275, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Cost"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(635, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Sale Price Allocation"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(463, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 30)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Written Down Value"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(582, 40)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(51, 13)
        Me.LinkLabel1.TabIndex = 5
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Distribute"
        '
        'lblDepreciationItem
        '
        Me.lblDepreciationItem.AutoSize = True
        Me.lblDepreciationItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDepreciationItem.Location = New System.Drawing.Point(3, 73)
        Me.lblDepreciationItem.Name = "lblDepreciationItem"
        Me.lblDepreciationItem.Size = New System.Drawing.Size(93, 13)
        Me.lblDepreciationItem.TabIndex = 12
        Me.lblDepreciationItem.Text = "Depreciation Item:"
        '
        'lblDepreciatedThroughTo
        '
        Me.lblDepreciatedThroughTo.Location = New System.Drawing.Point(133, 60)
        Me.lblDepreciatedThroughTo.Name = "lblDepreciatedThroughTo"
        Me.lblDepreciatedThroughTo.Size = New System.Drawing.Size(90, 30)
        Me.lblDepreciatedThroughTo.TabIndex = 20
        Me.lblDepreciatedThroughTo.Text = "Depreciated Through to Date"
        Me.lblDepreciatedThroughTo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbDiscountMethod
        '
        Me.cmbDiscountMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDiscountMethod.FormattingEnabled = True
        Me.cmbDiscountMethod.Location = New System.Drawing.Point(6, 32)
        Me.cmbDiscountMethod.Name = "cmbDiscountMethod"
        Me.cmbDiscountMethod.Size = New System.Drawing.Size(96, 21)
        Me.cmbDiscountMethod.TabIndex = 0
        Me.cmbDiscountMethod.Visible = False
        '
        'curSaleAllocation
        '
        Me.curSaleAllocation.DecimalPlaces = 2
        Me.curSaleAllocation.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.curSaleAllocation.EnforceDecimalPlaces = False
        Me.curSaleAllocation.Location = New System.Drawing.Point(639, 33)
        Me.curSaleAllocation.Name = "curSaleAllocation"
        Me.curSaleAllocation.Size = New System.Drawing.Size(100, 20)
        Me.curSaleAllocation.TabIndex = 6
        Me.curSaleAllocation.Text = "$ 0.00"
        Me.curSaleAllocation.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'curWDV
        '
        Me.curWDV.DecimalPlaces = 2
        Me.curWDV.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.curWDV.EnforceDecimalPlaces = False
        Me.curWDV.Location = New System.Drawing.Point(447, 33)
        Me.curWDV.Name = "curWDV"
        Me.curWDV.ReadOnly = True
        Me.curWDV.Size = New System.Drawing.Size(100, 20)
        Me.curWDV.TabIndex = 4
        Me.curWDV.Text = "$ 0.00"
        Me.curWDV.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'curAccumulatedDepreciation
        '
        Me.curAccumulatedDepreciation.DecimalPlaces = 2
        Me.curAccumulatedDepreciation.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.curAccumulatedDepreciation.EnforceDecimalPlaces = False
        Me.curAccumulatedDepreciation.Location = New System.Drawing.Point(346, 33)
        Me.curAccumulatedDepreciation.Name = "curAccumulatedDepreciation"
        Me.curAccumulatedDepreciation.ReadOnly = True
        Me.curAccumulatedDepreciation.Size = New System.Drawing.Size(100, 20)
        Me.curAccumulatedDepreciation.TabIndex = 3
        Me.curAccumulatedDepreciation.Text = "$ 0.00"
        Me.curAccumulatedDepreciation.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'curCost
        '
        Me.curCost.DecimalPlaces = 2
        Me.curCost.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.curCost.EnforceDecimalPlaces = False
        Me.curCost.Location = New System.Drawing.Point(245, 33)
        Me.curCost.Name = "curCost"
        Me.curCost.ReadOnly = True
        Me.curCost.Size = New System.Drawing.Size(100, 20)
        Me.curCost.TabIndex = 2
        Me.curCost.Text = "$ 0.00"
        Me.curCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dteAcquisition
        '
        Me.dteAcquisition.DateValue = New Date(CType(0, Long))
        Me.dteAcquisition.Location = New System.Drawing.Point(124, 33)
        Me.dteAcquisition.Name = "dteAcquisition"
        Me.dteAcquisition.ReadOnly = True
        Me.dteAcquisition.SeparatorCharacter = "/"
        Me.dteAcquisition.Size = New System.Drawing.Size(115, 24)
        Me.dteAcquisition.TabIndex = 1
        Me.dteAcquisition.ToolTipText = ""
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(635, 71)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(104, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Sale Price Allocation"
        Me.Label8.Visible = False
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(463, 62)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 30)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Written Down Value"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label7.Visible = False
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(362, 62)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 30)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Accumulated Depreciation"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label10.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(275, 73)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(28, 13)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Cost"
        Me.Label9.Visible = False
        '
        'SellPhysicalLine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmbDiscountMethod)
        Me.Controls.Add(Me.lblDepreciatedThroughTo)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lblDepreciationItem)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.curSaleAllocation)
        Me.Controls.Add(Me.curWDV)
        Me.Controls.Add(Me.curAccumulatedDepreciation)
        Me.Controls.Add(Me.curCost)
        Me.Controls.Add(Me.dteAcquisition)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblAssetName)
        Me.Name = "SellPhysicalLine"
        Me.Size = New System.Drawing.Size(748, 96)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblAssetName As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dteAcquisition As DateControl
    Friend WithEvents curCost As CurrencyBox
    Friend WithEvents curAccumulatedDepreciation As CurrencyBox
    Friend WithEvents curWDV As CurrencyBox
    Friend WithEvents curSaleAllocation As CurrencyBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblDepreciationItem As System.Windows.Forms.Label
    Friend WithEvents lblDepreciatedThroughTo As System.Windows.Forms.Label
    Friend WithEvents cmbDiscountMethod As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label

End Class
