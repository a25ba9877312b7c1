<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CapitalReturnLine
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
        Me.lblAssetID = New System.Windows.Forms.Label
        Me.lblAssetDisplay = New System.Windows.Forms.Label
        Me.cbxCostBasePerUnitAfterEvent = New CurrencyBox
        Me.cbxCapReturnPerUnit = New CurrencyBox
        Me.dtxNumberOfUnitsAtEventDate = New DecimalTextBox
        Me.cbxCostBasePerUnitBeforeEvent = New CurrencyBox
        Me.SuspendLayout()
        '
        'lblAssetID
        '
        Me.lblAssetID.Location = New System.Drawing.Point(3, 3)
        Me.lblAssetID.Name = "lblAssetID"
        Me.lblAssetID.Size = New System.Drawing.Size(65, 23)
        Me.lblAssetID.TabIndex = 4
        Me.lblAssetID.Text = "AST1234"
        '
        'lblAssetDisplay
        '
        Me.lblAssetDisplay.Location = New System.Drawing.Point(74, 3)
        Me.lblAssetDisplay.Name = "lblAssetDisplay"
        Me.lblAssetDisplay.Size = New System.Drawing.Size(127, 23)
        Me.lblAssetDisplay.TabIndex = 5
        Me.lblAssetDisplay.Text = "CBA at 12/12/2006"
        '
        'cbxCostBasePerUnitAfterEvent
        '
        Me.cbxCostBasePerUnitAfterEvent.DecimalPlaces = 6
        Me.cbxCostBasePerUnitAfterEvent.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxCostBasePerUnitAfterEvent.EnforceDecimalPlaces = False
        Me.cbxCostBasePerUnitAfterEvent.Location = New System.Drawing.Point(564, 0)
        Me.cbxCostBasePerUnitAfterEvent.Name = "cbxCostBasePerUnitAfterEvent"
        Me.cbxCostBasePerUnitAfterEvent.ReadOnly = True
        Me.cbxCostBasePerUnitAfterEvent.Size = New System.Drawing.Size(118, 20)
        Me.cbxCostBasePerUnitAfterEvent.TabIndex = 3
        Me.cbxCostBasePerUnitAfterEvent.Text = "$ 0.00"
        Me.cbxCostBasePerUnitAfterEvent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbxCapReturnPerUnit
        '
        Me.cbxCapReturnPerUnit.DecimalPlaces = 6
        Me.cbxCapReturnPerUnit.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxCapReturnPerUnit.EnforceDecimalPlaces = False
        Me.cbxCapReturnPerUnit.Location = New System.Drawing.Point(440, 0)
        Me.cbxCapReturnPerUnit.Name = "cbxCapReturnPerUnit"
        Me.cbxCapReturnPerUnit.ReadOnly = True
        Me.cbxCapReturnPerUnit.Size = New System.Drawing.Size(118, 20)
        Me.cbxCapReturnPerUnit.TabIndex = 2
        Me.cbxCapReturnPerUnit.Text = "$ 0.00"
        Me.cbxCapReturnPerUnit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dtxNumberOfUnitsAtEventDate
        '
        Me.dtxNumberOfUnitsAtEventDate.DecimalPlaces = 2
        Me.dtxNumberOfUnitsAtEventDate.EnforceDecimalPlaces = False
        Me.dtxNumberOfUnitsAtEventDate.Location = New System.Drawing.Point(192, 0)
        Me.dtxNumberOfUnitsAtEventDate.Name = "dtxNumberOfUnitsAtEventDate"
        Me.dtxNumberOfUnitsAtEventDate.ReadOnly = True
        Me.dtxNumberOfUnitsAtEventDate.Size = New System.Drawing.Size(118, 20)
        Me.dtxNumberOfUnitsAtEventDate.TabIndex = 0
        Me.dtxNumberOfUnitsAtEventDate.Text = "0.00"
        Me.dtxNumberOfUnitsAtEventDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbxCostBasePerUnitBeforeEvent
        '
        Me.cbxCostBasePerUnitBeforeEvent.DecimalPlaces = 6
        Me.cbxCostBasePerUnitBeforeEvent.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxCostBasePerUnitBeforeEvent.EnforceDecimalPlaces = False
        Me.cbxCostBasePerUnitBeforeEvent.Location = New System.Drawing.Point(316, 0)
        Me.cbxCostBasePerUnitBeforeEvent.Name = "cbxCostBasePerUnitBeforeEvent"
        Me.cbxCostBasePerUnitBeforeEvent.ReadOnly = True
        Me.cbxCostBasePerUnitBeforeEvent.Size = New System.Drawing.Size(118, 20)
        Me.cbxCostBasePerUnitBeforeEvent.TabIndex = 1
        Me.cbxCostBasePerUnitBeforeEvent.Text = "$ 0.00"
        Me.cbxCostBasePerUnitBeforeEvent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CapitalReturnLine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cbxCostBasePerUnitAfterEvent)
        Me.Controls.Add(Me.cbxCapReturnPerUnit)
        Me.Controls.Add(Me.dtxNumberOfUnitsAtEventDate)
        Me.Controls.Add(Me.cbxCostBasePerUnitBeforeEvent)
        Me.Controls.Add(Me.lblAssetDisplay)
        Me.Controls.Add(Me.lblAssetID)
        Me.Name = "CapitalReturnLine"
        Me.Size = New System.Drawing.Size(685, 24)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblAssetID As System.Windows.Forms.Label
    Friend WithEvents lblAssetDisplay As System.Windows.Forms.Label
    Friend WithEvents cbxCostBasePerUnitBeforeEvent As CurrencyBox
    Friend WithEvents dtxNumberOfUnitsAtEventDate As DecimalTextBox
    Friend WithEvents cbxCapReturnPerUnit As CurrencyBox
    Friend WithEvents cbxCostBasePerUnitAfterEvent As CurrencyBox

End Class
