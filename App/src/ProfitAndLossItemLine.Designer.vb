<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProfitAndLossItemLine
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
        Me.lblItemName = New System.Windows.Forms.Label
        Me.cbxAmount = New CurrencyBox
        Me.SuspendLayout()
        '
        'lblItemName
        '
        Me.lblItemName.Location = New System.Drawing.Point(3, 5)
        Me.lblItemName.Name = "lblItemName"
        Me.lblItemName.Size = New System.Drawing.Size(418, 13)
        Me.lblItemName.TabIndex = 0
        Me.lblItemName.Text = "Label1"
        '
        'cbxAmount
        '
        Me.cbxAmount.DecimalPlaces = 2
        Me.cbxAmount.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxAmount.EnforceDecimalPlaces = False
        Me.cbxAmount.Location = New System.Drawing.Point(427, 2)
        Me.cbxAmount.Name = "cbxAmount"
        Me.cbxAmount.ReadOnly = True
        Me.cbxAmount.Size = New System.Drawing.Size(170, 21)
        Me.cbxAmount.TabIndex = 1
        Me.cbxAmount.Text = "$ 0.00"
        Me.cbxAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ProfitAndLossItemLine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cbxAmount)
        Me.Controls.Add(Me.lblItemName)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ProfitAndLossItemLine"
        Me.Size = New System.Drawing.Size(600, 25)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblItemName As System.Windows.Forms.Label
    Friend WithEvents cbxAmount As CurrencyBox

End Class
