<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DemergerLine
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
        Me.lblOrigCode = New System.Windows.Forms.Label
        Me.lblNewCode = New System.Windows.Forms.Label
        Me.lblOrigShortName = New System.Windows.Forms.Label
        Me.txtOrigUnits = New DecimalTextBox
        Me.txtNewUnits = New DecimalTextBox
        Me.txtCostAfterDemerger = New CurrencyBox
        Me.txtNewCost = New CurrencyBox
        Me.txtOrigCurrentCost = New CurrencyBox
        Me.SuspendLayout()
        '
        'lblOrigCode
        '
        Me.lblOrigCode.AutoSize = True
        Me.lblOrigCode.Location = New System.Drawing.Point(8, 9)
        Me.lblOrigCode.Name = "lblOrigCode"
        Me.lblOrigCode.Size = New System.Drawing.Size(19, 13)
        Me.lblOrigCode.TabIndex = 18
        Me.lblOrigCode.Text = "na"
        '
        'lblNewCode
        '
        Me.lblNewCode.AutoSize = True
        Me.lblNewCode.Location = New System.Drawing.Point(540, 8)
        Me.lblNewCode.Name = "lblNewCode"
        Me.lblNewCode.Size = New System.Drawing.Size(19, 13)
        Me.lblNewCode.TabIndex = 23
        Me.lblNewCode.Text = "na"
        '
        'lblOrigShortName
        '
        Me.lblOrigShortName.AutoSize = True
        Me.lblOrigShortName.Location = New System.Drawing.Point(59, 9)
        Me.lblOrigShortName.Name = "lblOrigShortName"
        Me.lblOrigShortName.Size = New System.Drawing.Size(19, 13)
        Me.lblOrigShortName.TabIndex = 19
        Me.lblOrigShortName.Text = "na"
        '
        'txtOrigUnits
        '
        Me.txtOrigUnits.DecimalPlaces = 6
        Me.txtOrigUnits.EnforceDecimalPlaces = True
        Me.txtOrigUnits.Location = New System.Drawing.Point(173, 6)
        Me.txtOrigUnits.Name = "txtOrigUnits"
        Me.txtOrigUnits.ReadOnly = True
        Me.txtOrigUnits.Size = New System.Drawing.Size(100, 20)
        Me.txtOrigUnits.TabIndex = 0
        Me.txtOrigUnits.Text = "0.000000"
        Me.txtOrigUnits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNewUnits
        '
        Me.txtNewUnits.DecimalPlaces = 6
        Me.txtNewUnits.EnforceDecimalPlaces = True
        Me.txtNewUnits.Location = New System.Drawing.Point(598, 5)
        Me.txtNewUnits.Name = "txtNewUnits"
        Me.txtNewUnits.ReadOnly = True
        Me.txtNewUnits.Size = New System.Drawing.Size(89, 20)
        Me.txtNewUnits.TabIndex = 3
        Me.txtNewUnits.Text = "0.000000"
        Me.txtNewUnits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCostAfterDemerger
        '
        Me.txtCostAfterDemerger.DecimalPlaces = 4
        Me.txtCostAfterDemerger.DecimalValue = New Decimal(New Integer() {0, 0, 0, 262144})
        Me.txtCostAfterDemerger.EnforceDecimalPlaces = True
        Me.txtCostAfterDemerger.Location = New System.Drawing.Point(399, 5)
        Me.txtCostAfterDemerger.Name = "txtCostAfterDemerger"
        Me.txtCostAfterDemerger.ReadOnly = True
        Me.txtCostAfterDemerger.Size = New System.Drawing.Size(100, 20)
        Me.txtCostAfterDemerger.TabIndex = 2
        Me.txtCostAfterDemerger.Text = "$ 0.0000"
        Me.txtCostAfterDemerger.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNewCost
        '
        Me.txtNewCost.DecimalPlaces = 4
        Me.txtNewCost.DecimalValue = New Decimal(New Integer() {0, 0, 0, 262144})
        Me.txtNewCost.EnforceDecimalPlaces = True
        Me.txtNewCost.Location = New System.Drawing.Point(704, 5)
        Me.txtNewCost.Name = "txtNewCost"
        Me.txtNewCost.ReadOnly = True
        Me.txtNewCost.Size = New System.Drawing.Size(86, 20)
        Me.txtNewCost.TabIndex = 4
        Me.txtNewCost.Text = "$ 0.0000"
        Me.txtNewCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOrigCurrentCost
        '
        Me.txtOrigCurrentCost.DecimalPlaces = 4
        Me.txtOrigCurrentCost.DecimalValue = New Decimal(New Integer() {0, 0, 0, 262144})
        Me.txtOrigCurrentCost.EnforceDecimalPlaces = True
        Me.txtOrigCurrentCost.Location = New System.Drawing.Point(285, 6)
        Me.txtOrigCurrentCost.Name = "txtOrigCurrentCost"
        Me.txtOrigCurrentCost.ReadOnly = True
        Me.txtOrigCurrentCost.Size = New System.Drawing.Size(100, 20)
        Me.txtOrigCurrentCost.TabIndex = 1
        Me.txtOrigCurrentCost.Text = "$ 0.0000"
        Me.txtOrigCurrentCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DemergerLine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtOrigUnits)
        Me.Controls.Add(Me.txtNewUnits)
        Me.Controls.Add(Me.txtCostAfterDemerger)
        Me.Controls.Add(Me.txtNewCost)
        Me.Controls.Add(Me.txtOrigCurrentCost)
        Me.Controls.Add(Me.lblOrigCode)
        Me.Controls.Add(Me.lblNewCode)
        Me.Controls.Add(Me.lblOrigShortName)
        Me.Name = "DemergerLine"
        Me.Size = New System.Drawing.Size(795, 30)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblOrigCode As System.Windows.Forms.Label
    Friend WithEvents lblNewCode As System.Windows.Forms.Label
    Friend WithEvents lblOrigShortName As System.Windows.Forms.Label
    Friend WithEvents txtOrigCurrentCost As CurrencyBox
    Friend WithEvents txtNewCost As CurrencyBox
    Friend WithEvents txtCostAfterDemerger As CurrencyBox
    Friend WithEvents txtNewUnits As DecimalTextBox
    Friend WithEvents txtOrigUnits As DecimalTextBox
End Class
