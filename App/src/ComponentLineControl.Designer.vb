<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComponentLineControl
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
        Me.txtName = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.chkTaxDeferred = New System.Windows.Forms.CheckBox
        Me.cbxAmount = New CurrencyBox
        Me.aclIncome = New AccountLine
        Me.SuspendLayout()
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(0, 3)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(158, 20)
        Me.txtName.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtName, "Please enter the name of this component. For example: ""Franked Dividend""")
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'chkTaxDeferred
        '
        Me.chkTaxDeferred.Location = New System.Drawing.Point(270, 3)
        Me.chkTaxDeferred.Name = "chkTaxDeferred"
        Me.chkTaxDeferred.Size = New System.Drawing.Size(20, 20)
        Me.chkTaxDeferred.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.chkTaxDeferred, "Tick if this component is tax deferred")
        '
        'cbxAmount
        '
        Me.cbxAmount.DecimalPlaces = 2
        Me.cbxAmount.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxAmount.EnforceDecimalPlaces = False
        Me.cbxAmount.Location = New System.Drawing.Point(695, 3)
        Me.cbxAmount.Name = "cbxAmount"
        Me.cbxAmount.Size = New System.Drawing.Size(120, 20)
        Me.cbxAmount.TabIndex = 3
        Me.cbxAmount.Text = "$ 0.00"
        Me.cbxAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.cbxAmount, "Please enter the amount of this part of the receipt")
        '
        'aclIncome
        '
        Me.aclIncome.Account = Nothing
        Me.aclIncome.AccountNumber = ""
        Me.aclIncome.Filter = AccountPickerFilter.Income
        Me.aclIncome.Location = New System.Drawing.Point(448, 3)
        Me.aclIncome.Name = "aclIncome"
        Me.aclIncome.Size = New System.Drawing.Size(227, 24)
        Me.aclIncome.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.aclIncome, "Please select the income account for this part of the receipt")
        Me.aclIncome.ToolTip_Browse = "Please select the income account for this part of the receipt"
        Me.aclIncome.ToolTip_TextBox = "Please select the income account for this part of the receipt"
        '
        'ComponentLineControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.chkTaxDeferred)
        Me.Controls.Add(Me.cbxAmount)
        Me.Controls.Add(Me.aclIncome)
        Me.Controls.Add(Me.txtName)
        Me.Name = "ComponentLineControl"
        Me.Size = New System.Drawing.Size(815, 24)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbxAmount As CurrencyBox
    Friend WithEvents aclIncome As AccountLine
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents chkTaxDeferred As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As ManageInvestToolTip

End Class
