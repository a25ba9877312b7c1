<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SaleDisplayLine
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
        Me.components = New System.ComponentModel.Container
        Me.lblAssetDisplay = New System.Windows.Forms.Label
        Me.cmbRuleApplied = New System.Windows.Forms.ComboBox
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.cbxProfitTotal = New CurrencyBox
        Me.cbxNonTaxableTotal = New CurrencyBox
        Me.cbxTaxableTotal = New CurrencyBox
        Me.dtxNumberOfUnitsSoldOnLine = New DecimalTextBox
        Me.dtxTotalNumberOfUnitsHeld = New DecimalTextBox
        Me.cbxCostBase = New CurrencyBox
        Me.SuspendLayout()
        '
        'lblAssetDisplay
        '
        Me.lblAssetDisplay.Location = New System.Drawing.Point(-3, 0)
        Me.lblAssetDisplay.Name = "lblAssetDisplay"
        Me.lblAssetDisplay.Size = New System.Drawing.Size(125, 24)
        Me.lblAssetDisplay.TabIndex = 0
        Me.lblAssetDisplay.Text = "Label1"
        Me.lblAssetDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbRuleApplied
        '
        Me.cmbRuleApplied.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRuleApplied.DropDownWidth = 200
        Me.cmbRuleApplied.FormattingEnabled = True
        Me.cmbRuleApplied.Location = New System.Drawing.Point(473, 3)
        Me.cmbRuleApplied.Name = "cmbRuleApplied"
        Me.cmbRuleApplied.Size = New System.Drawing.Size(97, 21)
        Me.cmbRuleApplied.Sorted = True
        Me.cmbRuleApplied.TabIndex = 4
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ShowAlways = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.None
        '
        'cbxProfitTotal
        '
        Me.cbxProfitTotal.DecimalPlaces = 2
        Me.cbxProfitTotal.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxProfitTotal.EnforceDecimalPlaces = False
        Me.cbxProfitTotal.Location = New System.Drawing.Point(374, 3)
        Me.cbxProfitTotal.Name = "cbxProfitTotal"
        Me.cbxProfitTotal.ReadOnly = True
        Me.cbxProfitTotal.Size = New System.Drawing.Size(97, 21)
        Me.cbxProfitTotal.TabIndex = 3
        Me.cbxProfitTotal.Text = "$ 0.00"
        Me.cbxProfitTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbxNonTaxableTotal
        '
        Me.cbxNonTaxableTotal.DecimalPlaces = 2
        Me.cbxNonTaxableTotal.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxNonTaxableTotal.EnforceDecimalPlaces = False
        Me.cbxNonTaxableTotal.Location = New System.Drawing.Point(670, 3)
        Me.cbxNonTaxableTotal.Name = "cbxNonTaxableTotal"
        Me.cbxNonTaxableTotal.ReadOnly = True
        Me.cbxNonTaxableTotal.Size = New System.Drawing.Size(97, 21)
        Me.cbxNonTaxableTotal.TabIndex = 6
        Me.cbxNonTaxableTotal.Text = "$ 0.00"
        Me.cbxNonTaxableTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbxTaxableTotal
        '
        Me.cbxTaxableTotal.DecimalPlaces = 2
        Me.cbxTaxableTotal.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxTaxableTotal.EnforceDecimalPlaces = False
        Me.cbxTaxableTotal.Location = New System.Drawing.Point(572, 3)
        Me.cbxTaxableTotal.Name = "cbxTaxableTotal"
        Me.cbxTaxableTotal.ReadOnly = True
        Me.cbxTaxableTotal.Size = New System.Drawing.Size(97, 21)
        Me.cbxTaxableTotal.TabIndex = 5
        Me.cbxTaxableTotal.Text = "$ 0.00"
        Me.cbxTaxableTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dtxNumberOfUnitsSoldOnLine
        '
        Me.dtxNumberOfUnitsSoldOnLine.DecimalPlaces = 2
        Me.dtxNumberOfUnitsSoldOnLine.EnforceDecimalPlaces = False
        Me.dtxNumberOfUnitsSoldOnLine.Location = New System.Drawing.Point(285, 3)
        Me.dtxNumberOfUnitsSoldOnLine.Name = "dtxNumberOfUnitsSoldOnLine"
        Me.dtxNumberOfUnitsSoldOnLine.Size = New System.Drawing.Size(87, 21)
        Me.dtxNumberOfUnitsSoldOnLine.TabIndex = 2
        Me.dtxNumberOfUnitsSoldOnLine.Text = "0.00"
        Me.dtxNumberOfUnitsSoldOnLine.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dtxTotalNumberOfUnitsHeld
        '
        Me.dtxTotalNumberOfUnitsHeld.DecimalPlaces = 2
        Me.dtxTotalNumberOfUnitsHeld.EnforceDecimalPlaces = False
        Me.dtxTotalNumberOfUnitsHeld.Location = New System.Drawing.Point(187, 3)
        Me.dtxTotalNumberOfUnitsHeld.Name = "dtxTotalNumberOfUnitsHeld"
        Me.dtxTotalNumberOfUnitsHeld.ReadOnly = True
        Me.dtxTotalNumberOfUnitsHeld.Size = New System.Drawing.Size(97, 21)
        Me.dtxTotalNumberOfUnitsHeld.TabIndex = 1
        Me.dtxTotalNumberOfUnitsHeld.Text = "0.00"
        Me.dtxTotalNumberOfUnitsHeld.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbxCostBase
        '
        Me.cbxCostBase.DecimalPlaces = 4
        Me.cbxCostBase.DecimalValue = New Decimal(New Integer() {0, 0, 0, 262144})
        Me.cbxCostBase.EnforceDecimalPlaces = False
        Me.cbxCostBase.Location = New System.Drawing.Point(103, 3)
        Me.cbxCostBase.Name = "cbxCostBase"
        Me.cbxCostBase.Size = New System.Drawing.Size(82, 21)
        Me.cbxCostBase.TabIndex = 0
        Me.cbxCostBase.Text = "$ 0.0000"
        Me.cbxCostBase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SaleDisplayLine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cbxProfitTotal)
        Me.Controls.Add(Me.cbxNonTaxableTotal)
        Me.Controls.Add(Me.cbxTaxableTotal)
        Me.Controls.Add(Me.cmbRuleApplied)
        Me.Controls.Add(Me.dtxNumberOfUnitsSoldOnLine)
        Me.Controls.Add(Me.dtxTotalNumberOfUnitsHeld)
        Me.Controls.Add(Me.cbxCostBase)
        Me.Controls.Add(Me.lblAssetDisplay)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "SaleDisplayLine"
        Me.Size = New System.Drawing.Size(769, 26)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblAssetDisplay As System.Windows.Forms.Label
    Friend WithEvents cbxCostBase As CurrencyBox
    Friend WithEvents dtxTotalNumberOfUnitsHeld As DecimalTextBox
    Friend WithEvents dtxNumberOfUnitsSoldOnLine As DecimalTextBox
    Friend WithEvents cbxProfitTotal As CurrencyBox
    Friend WithEvents cmbRuleApplied As System.Windows.Forms.ComboBox
    Friend WithEvents cbxTaxableTotal As CurrencyBox
    Friend WithEvents cbxNonTaxableTotal As CurrencyBox
    Friend WithEvents ToolTip1 As ManageInvestToolTip

End Class
