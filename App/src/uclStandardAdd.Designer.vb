<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uclStandardAdd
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
        Me.cboExchange = New System.Windows.Forms.ComboBox()
        Me.txtCode = New System.Windows.Forms.TextBox()
        Me.ctxCostBase = New CurrencyBox()
        Me.dtxNumberOfUnits = New DecimalTextBox()
        Me.dtePurchase = New DateControl()
        Me.SuspendLayout()
        '
        'cboExchange
        '
        Me.cboExchange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboExchange.DropDownWidth = 250
        Me.cboExchange.FormattingEnabled = True
        Me.cboExchange.Location = New System.Drawing.Point(3, 2)
        Me.cboExchange.Name = "cboExchange"
        Me.cboExchange.Size = New System.Drawing.Size(134, 21)
        Me.cboExchange.TabIndex = 0
        '
        'txtCode
        '
        Me.txtCode.Location = New System.Drawing.Point(143, 2)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(128, 20)
        Me.txtCode.TabIndex = 1
        '
        'ctxCostBase
        '
        Me.ctxCostBase.DecimalPlaces = 0
        Me.ctxCostBase.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ctxCostBase.EnforceDecimalPlaces = False
        Me.ctxCostBase.Location = New System.Drawing.Point(528, 2)
        Me.ctxCostBase.Name = "ctxCostBase"
        Me.ctxCostBase.Size = New System.Drawing.Size(98, 20)
        Me.ctxCostBase.TabIndex = 4
        Me.ctxCostBase.Text = "$ 0.00"
        Me.ctxCostBase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dtxNumberOfUnits
        '
        Me.dtxNumberOfUnits.DecimalPlaces = 2
        Me.dtxNumberOfUnits.EnforceDecimalPlaces = False
        Me.dtxNumberOfUnits.Location = New System.Drawing.Point(411, 2)
        Me.dtxNumberOfUnits.Name = "dtxNumberOfUnits"
        Me.dtxNumberOfUnits.Size = New System.Drawing.Size(111, 20)
        Me.dtxNumberOfUnits.TabIndex = 3
        Me.dtxNumberOfUnits.Text = "0.00"
        Me.dtxNumberOfUnits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dtePurchase
        '
        Me.dtePurchase.DateValue = New Date(CType(0, Long))
        Me.dtePurchase.Location = New System.Drawing.Point(277, 2)
        Me.dtePurchase.Name = "dtePurchase"
        Me.dtePurchase.ReadOnly = False
        Me.dtePurchase.SeparatorCharacter = "/"
        Me.dtePurchase.Size = New System.Drawing.Size(128, 24)
        Me.dtePurchase.TabIndex = 2
        Me.dtePurchase.ToolTipText = ""
        '
        'uclStandardAdd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ctxCostBase)
        Me.Controls.Add(Me.dtxNumberOfUnits)
        Me.Controls.Add(Me.dtePurchase)
        Me.Controls.Add(Me.txtCode)
        Me.Controls.Add(Me.cboExchange)
        Me.Name = "uclStandardAdd"
        Me.Size = New System.Drawing.Size(629, 26)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboExchange As System.Windows.Forms.ComboBox
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents dtePurchase As DateControl
    Friend WithEvents dtxNumberOfUnits As DecimalTextBox
    Friend WithEvents ctxCostBase As CurrencyBox

End Class
