<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DepreciationItemLine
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
        Me.lblDepreciationName = New System.Windows.Forms.Label
        Me.dteDepreciatedTo = New DateControl
        Me.curSaleAllocation = New CurrencyBox
        Me.curWDV = New CurrencyBox
        Me.curAccumulatedDepreciation = New CurrencyBox
        Me.curCost = New CurrencyBox
        Me.SuspendLayout()
        '
        'lblDepreciationName
        '
        Me.lblDepreciationName.AutoSize = True
        Me.lblDepreciationName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDepreciationName.Location = New System.Drawing.Point(3, 7)
        Me.lblDepreciationName.Name = "lblDepreciationName"
        Me.lblDepreciationName.Size = New System.Drawing.Size(115, 13)
        Me.lblDepreciationName.TabIndex = 16
        Me.lblDepreciationName.Text = "Depreciation Name"
        Me.lblDepreciationName.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dteDepreciatedTo
        '
        Me.dteDepreciatedTo.DateValue = New Date(CType(0, Long))
        Me.dteDepreciatedTo.Location = New System.Drawing.Point(126, 4)
        Me.dteDepreciatedTo.Name = "dteDepreciatedTo"
        Me.dteDepreciatedTo.ReadOnly = True
        Me.dteDepreciatedTo.SeparatorCharacter = "/"
        Me.dteDepreciatedTo.Size = New System.Drawing.Size(113, 24)
        Me.dteDepreciatedTo.TabIndex = 0
        Me.dteDepreciatedTo.ToolTipText = ""
        '
        'curSaleAllocation
        '
        Me.curSaleAllocation.DecimalPlaces = 2
        Me.curSaleAllocation.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.curSaleAllocation.EnforceDecimalPlaces = False
        Me.curSaleAllocation.Location = New System.Drawing.Point(639, 4)
        Me.curSaleAllocation.Name = "curSaleAllocation"
        Me.curSaleAllocation.Size = New System.Drawing.Size(100, 20)
        Me.curSaleAllocation.TabIndex = 4
        Me.curSaleAllocation.Text = "$ 0.00"
        Me.curSaleAllocation.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'curWDV
        '
        Me.curWDV.DecimalPlaces = 2
        Me.curWDV.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.curWDV.EnforceDecimalPlaces = False
        Me.curWDV.Location = New System.Drawing.Point(447, 4)
        Me.curWDV.Name = "curWDV"
        Me.curWDV.ReadOnly = True
        Me.curWDV.Size = New System.Drawing.Size(100, 20)
        Me.curWDV.TabIndex = 3
        Me.curWDV.Text = "$ 0.00"
        Me.curWDV.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'curAccumulatedDepreciation
        '
        Me.curAccumulatedDepreciation.DecimalPlaces = 2
        Me.curAccumulatedDepreciation.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.curAccumulatedDepreciation.EnforceDecimalPlaces = False
        Me.curAccumulatedDepreciation.Location = New System.Drawing.Point(346, 4)
        Me.curAccumulatedDepreciation.Name = "curAccumulatedDepreciation"
        Me.curAccumulatedDepreciation.ReadOnly = True
        Me.curAccumulatedDepreciation.Size = New System.Drawing.Size(100, 20)
        Me.curAccumulatedDepreciation.TabIndex = 2
        Me.curAccumulatedDepreciation.Text = "$ 0.00"
        Me.curAccumulatedDepreciation.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'curCost
        '
        Me.curCost.DecimalPlaces = 2
        Me.curCost.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.curCost.EnforceDecimalPlaces = False
        Me.curCost.Location = New System.Drawing.Point(245, 4)
        Me.curCost.Name = "curCost"
        Me.curCost.ReadOnly = True
        Me.curCost.Size = New System.Drawing.Size(100, 20)
        Me.curCost.TabIndex = 1
        Me.curCost.Text = "$ 0.00"
        Me.curCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DepreciationItemLine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dteDepreciatedTo)
        Me.Controls.Add(Me.lblDepreciationName)
        Me.Controls.Add(Me.curSaleAllocation)
        Me.Controls.Add(Me.curWDV)
        Me.Controls.Add(Me.curAccumulatedDepreciation)
        Me.Controls.Add(Me.curCost)
        Me.Name = "DepreciationItemLine"
        Me.Size = New System.Drawing.Size(746, 27)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents curSaleAllocation As CurrencyBox
    Friend WithEvents curWDV As CurrencyBox
    Friend WithEvents curAccumulatedDepreciation As CurrencyBox
    Friend WithEvents curCost As CurrencyBox
    Friend WithEvents lblDepreciationName As System.Windows.Forms.Label
    Friend WithEvents dteDepreciatedTo As DateControl

End Class
