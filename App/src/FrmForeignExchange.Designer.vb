<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmForeignExchange
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmForeignExchange))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnCalculate = New System.Windows.Forms.Button()
        Me.cmbConvertTo = New System.Windows.Forms.ComboBox()
        Me.cmbConvertFrom = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dteConversion = New DateControl()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtxFromAmount = New DecimalTextBox()
        Me.dtxIndirectExchangeRate = New DecimalTextBox()
        Me.dtxDirectExchangeRate = New DecimalTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblConversionResult = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.dtxInSelectedBaseCurrency = New DecimalTextBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(408, 70)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(241, 19)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Foreign Exchange Calculator"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.dtxInSelectedBaseCurrency)
        Me.GroupBox2.Controls.Add(Me.btnCalculate)
        Me.GroupBox2.Controls.Add(Me.cmbConvertTo)
        Me.GroupBox2.Controls.Add(Me.cmbConvertFrom)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.dteConversion)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.dtxFromAmount)
        Me.GroupBox2.Controls.Add(Me.dtxIndirectExchangeRate)
        Me.GroupBox2.Controls.Add(Me.dtxDirectExchangeRate)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.lblConversionResult)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 66)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(408, 268)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'btnCalculate
        '
        Me.btnCalculate.Location = New System.Drawing.Point(311, 136)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(75, 23)
        Me.btnCalculate.TabIndex = 4
        Me.btnCalculate.Text = "Calculate"
        Me.btnCalculate.UseVisualStyleBackColor = True
        '
        'cmbConvertTo
        '
        Me.cmbConvertTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbConvertTo.FormattingEnabled = True
        Me.cmbConvertTo.Location = New System.Drawing.Point(225, 105)
        Me.cmbConvertTo.Name = "cmbConvertTo"
        Me.cmbConvertTo.Size = New System.Drawing.Size(161, 21)
        Me.cmbConvertTo.TabIndex = 3
        '
        'cmbConvertFrom
        '
        Me.cmbConvertFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbConvertFrom.FormattingEnabled = True
        Me.cmbConvertFrom.Location = New System.Drawing.Point(225, 78)
        Me.cmbConvertFrom.Name = "cmbConvertFrom"
        Me.cmbConvertFrom.Size = New System.Drawing.Size(161, 21)
        Me.cmbConvertFrom.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Date of Conversion:"
        '
        'dteConversion
        '
        Me.dteConversion.DateValue = New Date(CType(0, Long))
        Me.dteConversion.Location = New System.Drawing.Point(225, 48)
        Me.dteConversion.Name = "dteConversion"
        Me.dteConversion.ReadOnly = False
        Me.dteConversion.SeparatorCharacter = "/"
        Me.dteConversion.Size = New System.Drawing.Size(128, 24)
        Me.dteConversion.TabIndex = 1
        Me.dteConversion.ToolTipText = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 108)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Convert To:"
        '
        'dtxFromAmount
        '
        Me.dtxFromAmount.DecimalPlaces = 2
        Me.dtxFromAmount.EnforceDecimalPlaces = False
        Me.dtxFromAmount.Location = New System.Drawing.Point(225, 21)
        Me.dtxFromAmount.Name = "dtxFromAmount"
        Me.dtxFromAmount.Size = New System.Drawing.Size(165, 21)
        Me.dtxFromAmount.TabIndex = 0
        Me.dtxFromAmount.Text = "0.00"
        Me.dtxFromAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dtxIndirectExchangeRate
        '
        Me.dtxIndirectExchangeRate.DecimalPlaces = 6
        Me.dtxIndirectExchangeRate.EnforceDecimalPlaces = False
        Me.dtxIndirectExchangeRate.Location = New System.Drawing.Point(225, 193)
        Me.dtxIndirectExchangeRate.Name = "dtxIndirectExchangeRate"
        Me.dtxIndirectExchangeRate.Size = New System.Drawing.Size(165, 21)
        Me.dtxIndirectExchangeRate.TabIndex = 6
        Me.dtxIndirectExchangeRate.Text = "0.000000"
        Me.dtxIndirectExchangeRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.dtxIndirectExchangeRate, "Enter the indirect exchange rate between the two currencies")
        '
        'dtxDirectExchangeRate
        '
        Me.dtxDirectExchangeRate.DecimalPlaces = 4
        Me.dtxDirectExchangeRate.EnforceDecimalPlaces = False
        Me.dtxDirectExchangeRate.Location = New System.Drawing.Point(225, 166)
        Me.dtxDirectExchangeRate.Name = "dtxDirectExchangeRate"
        Me.dtxDirectExchangeRate.Size = New System.Drawing.Size(165, 21)
        Me.dtxDirectExchangeRate.TabIndex = 5
        Me.dtxDirectExchangeRate.Text = "0.0000"
        Me.dtxDirectExchangeRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.dtxDirectExchangeRate, "Enter the direct exchange rate between the two currencies")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 196)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(121, 13)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Indirect exchange rate:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 169)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Direct exchange rate:"
        '
        'lblConversionResult
        '
        Me.lblConversionResult.Location = New System.Drawing.Point(15, 222)
        Me.lblConversionResult.Name = "lblConversionResult"
        Me.lblConversionResult.Size = New System.Drawing.Size(204, 31)
        Me.lblConversionResult.TabIndex = 6
        Me.lblConversionResult.Text = "Amount in selected currency:"
        Me.lblConversionResult.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 81)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Convert From:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(175, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Currency amount being converted:"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.btnOk)
        Me.GroupBox3.Controls.Add(Me.btnCancel)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 340)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(408, 60)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(222, 20)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 0
        Me.btnOk.Text = "OK"
        Me.ToolTip1.SetToolTip(Me.btnOk, "Click this button to close this window and use the amount above")
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(315, 20)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.ToolTip1.SetToolTip(Me.btnCancel, "Click here to cancel the calculator and result")
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'dtxInSelectedBaseCurrency
        '
        Me.dtxInSelectedBaseCurrency.DecimalPlaces = 2
        Me.dtxInSelectedBaseCurrency.EnforceDecimalPlaces = False
        Me.dtxInSelectedBaseCurrency.Location = New System.Drawing.Point(225, 235)
        Me.dtxInSelectedBaseCurrency.Name = "dtxInSelectedBaseCurrency"
        Me.dtxInSelectedBaseCurrency.Size = New System.Drawing.Size(165, 21)
        Me.dtxInSelectedBaseCurrency.TabIndex = 13
        Me.dtxInSelectedBaseCurrency.Text = "0.00"
        Me.dtxInSelectedBaseCurrency.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FrmForeignExchange
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(428, 406)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmForeignExchange"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Foreign Exchange Calculator"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtxIndirectExchangeRate As DecimalTextBox
    Friend WithEvents dtxDirectExchangeRate As DecimalTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblConversionResult As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As ManageInvestToolTip
    Friend WithEvents dtxFromAmount As DecimalTextBox
    Friend WithEvents dteConversion As DateControl
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbConvertTo As System.Windows.Forms.ComboBox
    Friend WithEvents cmbConvertFrom As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnCalculate As System.Windows.Forms.Button
    Friend WithEvents dtxInSelectedBaseCurrency As DecimalTextBox
End Class
