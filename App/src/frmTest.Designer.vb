<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTest
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LblStats = New System.Windows.Forms.Label
        Me.ChkRealPrices = New System.Windows.Forms.CheckBox
        Me.DclTo = New DateControl
        Me.DclFrom = New DateControl
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.BtnGenerate = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxtQuantity = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtCode = New System.Windows.Forms.TextBox
        Me.RadRandomStocks = New System.Windows.Forms.RadioButton
        Me.RadSameStocks = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ChkInvestor = New System.Windows.Forms.CheckBox
        Me.ChkAsset = New System.Windows.Forms.CheckBox
        Me.LblPaymentReciept = New System.Windows.Forms.Label
        Me.ChkPaymentReceipt = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.RadReceipt = New System.Windows.Forms.RadioButton
        Me.RadPayment = New System.Windows.Forms.RadioButton
        Me.CmbInvestor = New System.Windows.Forms.ComboBox
        Me.CmbAsset = New System.Windows.Forms.ComboBox
        Me.cmbPaymentType = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TxtTransQty = New System.Windows.Forms.TextBox
        Me.BtnTransGenerate = New System.Windows.Forms.Button
        Me.LblProgress = New System.Windows.Forms.Label
        Me.DtTransTo = New DateControl
        Me.DtTransFrom = New DateControl
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LblStats)
        Me.GroupBox1.Controls.Add(Me.ChkRealPrices)
        Me.GroupBox1.Controls.Add(Me.DclTo)
        Me.GroupBox1.Controls.Add(Me.DclFrom)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.BtnGenerate)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TxtQuantity)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TxtCode)
        Me.GroupBox1.Controls.Add(Me.RadRandomStocks)
        Me.GroupBox1.Controls.Add(Me.RadSameStocks)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(272, 242)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Add Shares"
        '
        'LblStats
        '
        Me.LblStats.AutoSize = True
        Me.LblStats.Location = New System.Drawing.Point(6, 221)
        Me.LblStats.Name = "LblStats"
        Me.LblStats.Size = New System.Drawing.Size(0, 13)
        Me.LblStats.TabIndex = 4
        '
        'ChkRealPrices
        '
        Me.ChkRealPrices.AutoSize = True
        Me.ChkRealPrices.Checked = True
        Me.ChkRealPrices.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkRealPrices.Location = New System.Drawing.Point(134, 167)
        Me.ChkRealPrices.Name = "ChkRealPrices"
        Me.ChkRealPrices.Size = New System.Drawing.Size(108, 17)
        Me.ChkRealPrices.TabIndex = 11
        Me.ChkRealPrices.Text = "Use Online Prices"
        Me.ChkRealPrices.UseVisualStyleBackColor = True
        '
        'DclTo
        '
        Me.DclTo.DateValue = New Date(CType(0, Long))
        Me.DclTo.Location = New System.Drawing.Point(134, 137)
        Me.DclTo.Name = "DclTo"
        Me.DclTo.ReadOnly = False
        Me.DclTo.SeparatorCharacter = "/"
        Me.DclTo.Size = New System.Drawing.Size(115, 24)
        Me.DclTo.TabIndex = 10
        Me.DclTo.ToolTipText = ""
        '
        'DclFrom
        '
        Me.DclFrom.DateValue = New Date(CType(0, Long))
        Me.DclFrom.Location = New System.Drawing.Point(134, 111)
        Me.DclFrom.Name = "DclFrom"
        Me.DclFrom.ReadOnly = False
        Me.DclFrom.SeparatorCharacter = "/"
        Me.DclFrom.Size = New System.Drawing.Size(115, 24)
        Me.DclFrom.TabIndex = 9
        Me.DclFrom.ToolTipText = ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 140)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Date To"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 116)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Date From"
        '
        'BtnGenerate
        '
        Me.BtnGenerate.Location = New System.Drawing.Point(16, 189)
        Me.BtnGenerate.Name = "BtnGenerate"
        Me.BtnGenerate.Size = New System.Drawing.Size(246, 23)
        Me.BtnGenerate.TabIndex = 6
        Me.BtnGenerate.Text = "Generate"
        Me.BtnGenerate.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 89)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Stock Quantity"
        '
        'TxtQuantity
        '
        Me.TxtQuantity.Location = New System.Drawing.Point(134, 86)
        Me.TxtQuantity.Name = "TxtQuantity"
        Me.TxtQuantity.Size = New System.Drawing.Size(128, 21)
        Me.TxtQuantity.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Stock Code"
        '
        'TxtCode
        '
        Me.TxtCode.Location = New System.Drawing.Point(134, 61)
        Me.TxtCode.Name = "TxtCode"
        Me.TxtCode.Size = New System.Drawing.Size(128, 21)
        Me.TxtCode.TabIndex = 2
        '
        'RadRandomStocks
        '
        Me.RadRandomStocks.AutoSize = True
        Me.RadRandomStocks.Checked = True
        Me.RadRandomStocks.Location = New System.Drawing.Point(134, 29)
        Me.RadRandomStocks.Name = "RadRandomStocks"
        Me.RadRandomStocks.Size = New System.Drawing.Size(98, 17)
        Me.RadRandomStocks.TabIndex = 1
        Me.RadRandomStocks.TabStop = True
        Me.RadRandomStocks.Text = "Random Stocks"
        Me.RadRandomStocks.UseVisualStyleBackColor = True
        '
        'RadSameStocks
        '
        Me.RadSameStocks.AutoSize = True
        Me.RadSameStocks.Location = New System.Drawing.Point(16, 29)
        Me.RadSameStocks.Name = "RadSameStocks"
        Me.RadSameStocks.Size = New System.Drawing.Size(85, 17)
        Me.RadSameStocks.TabIndex = 0
        Me.RadSameStocks.TabStop = True
        Me.RadSameStocks.Text = "Same Stocks"
        Me.RadSameStocks.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DtTransTo)
        Me.GroupBox2.Controls.Add(Me.DtTransFrom)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.LblProgress)
        Me.GroupBox2.Controls.Add(Me.BtnTransGenerate)
        Me.GroupBox2.Controls.Add(Me.TxtTransQty)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.cmbPaymentType)
        Me.GroupBox2.Controls.Add(Me.CmbAsset)
        Me.GroupBox2.Controls.Add(Me.CmbInvestor)
        Me.GroupBox2.Controls.Add(Me.ChkInvestor)
        Me.GroupBox2.Controls.Add(Me.ChkAsset)
        Me.GroupBox2.Controls.Add(Me.LblPaymentReciept)
        Me.GroupBox2.Controls.Add(Me.ChkPaymentReceipt)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.RadReceipt)
        Me.GroupBox2.Controls.Add(Me.RadPayment)
        Me.GroupBox2.Location = New System.Drawing.Point(290, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(325, 280)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Add Transactions"
        '
        'ChkInvestor
        '
        Me.ChkInvestor.AutoSize = True
        Me.ChkInvestor.Checked = True
        Me.ChkInvestor.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkInvestor.Location = New System.Drawing.Point(105, 77)
        Me.ChkInvestor.Name = "ChkInvestor"
        Me.ChkInvestor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkInvestor.Size = New System.Drawing.Size(65, 17)
        Me.ChkInvestor.TabIndex = 15
        Me.ChkInvestor.Text = "Random"
        Me.ChkInvestor.UseVisualStyleBackColor = True
        '
        'ChkAsset
        '
        Me.ChkAsset.AutoSize = True
        Me.ChkAsset.Checked = True
        Me.ChkAsset.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkAsset.Location = New System.Drawing.Point(105, 100)
        Me.ChkAsset.Name = "ChkAsset"
        Me.ChkAsset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkAsset.Size = New System.Drawing.Size(65, 17)
        Me.ChkAsset.TabIndex = 14
        Me.ChkAsset.Text = "Random"
        Me.ChkAsset.UseVisualStyleBackColor = True
        '
        'LblPaymentReciept
        '
        Me.LblPaymentReciept.AutoSize = True
        Me.LblPaymentReciept.Location = New System.Drawing.Point(11, 125)
        Me.LblPaymentReciept.Name = "LblPaymentReciept"
        Me.LblPaymentReciept.Size = New System.Drawing.Size(76, 13)
        Me.LblPaymentReciept.TabIndex = 13
        Me.LblPaymentReciept.Text = "Payment Type"
        '
        'ChkPaymentReceipt
        '
        Me.ChkPaymentReceipt.AutoSize = True
        Me.ChkPaymentReceipt.Checked = True
        Me.ChkPaymentReceipt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPaymentReceipt.Location = New System.Drawing.Point(105, 123)
        Me.ChkPaymentReceipt.Name = "ChkPaymentReceipt"
        Me.ChkPaymentReceipt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkPaymentReceipt.Size = New System.Drawing.Size(65, 17)
        Me.ChkPaymentReceipt.TabIndex = 12
        Me.ChkPaymentReceipt.Text = "Random"
        Me.ChkPaymentReceipt.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, 103)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Asset"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 78)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Investor"
        '
        'RadReceipt
        '
        Me.RadReceipt.AutoSize = True
        Me.RadReceipt.Location = New System.Drawing.Point(105, 43)
        Me.RadReceipt.Name = "RadReceipt"
        Me.RadReceipt.Size = New System.Drawing.Size(61, 17)
        Me.RadReceipt.TabIndex = 2
        Me.RadReceipt.Text = "Receipt"
        Me.RadReceipt.UseVisualStyleBackColor = True
        '
        'RadPayment
        '
        Me.RadPayment.AutoSize = True
        Me.RadPayment.Checked = True
        Me.RadPayment.Location = New System.Drawing.Point(11, 43)
        Me.RadPayment.Name = "RadPayment"
        Me.RadPayment.Size = New System.Drawing.Size(67, 17)
        Me.RadPayment.TabIndex = 1
        Me.RadPayment.TabStop = True
        Me.RadPayment.Text = "Payment"
        Me.RadPayment.UseVisualStyleBackColor = True
        '
        'CmbInvestor
        '
        Me.CmbInvestor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbInvestor.FormattingEnabled = True
        Me.CmbInvestor.Location = New System.Drawing.Point(175, 75)
        Me.CmbInvestor.Name = "CmbInvestor"
        Me.CmbInvestor.Size = New System.Drawing.Size(141, 21)
        Me.CmbInvestor.TabIndex = 16
        '
        'CmbAsset
        '
        Me.CmbAsset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbAsset.FormattingEnabled = True
        Me.CmbAsset.Location = New System.Drawing.Point(175, 100)
        Me.CmbAsset.Name = "CmbAsset"
        Me.CmbAsset.Size = New System.Drawing.Size(141, 21)
        Me.CmbAsset.TabIndex = 17
        '
        'cmbPaymentType
        '
        Me.cmbPaymentType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPaymentType.FormattingEnabled = True
        Me.cmbPaymentType.Location = New System.Drawing.Point(175, 125)
        Me.cmbPaymentType.Name = "cmbPaymentType"
        Me.cmbPaymentType.Size = New System.Drawing.Size(141, 21)
        Me.cmbPaymentType.TabIndex = 18
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(11, 150)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(97, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "No of Transactions"
        '
        'TxtTransQty
        '
        Me.TxtTransQty.Location = New System.Drawing.Point(175, 150)
        Me.TxtTransQty.Name = "TxtTransQty"
        Me.TxtTransQty.Size = New System.Drawing.Size(141, 21)
        Me.TxtTransQty.TabIndex = 20
        '
        'BtnTransGenerate
        '
        Me.BtnTransGenerate.Location = New System.Drawing.Point(6, 228)
        Me.BtnTransGenerate.Name = "BtnTransGenerate"
        Me.BtnTransGenerate.Size = New System.Drawing.Size(306, 23)
        Me.BtnTransGenerate.TabIndex = 21
        Me.BtnTransGenerate.Text = "Generate"
        Me.BtnTransGenerate.UseVisualStyleBackColor = True
        '
        'LblProgress
        '
        Me.LblProgress.AutoSize = True
        Me.LblProgress.Location = New System.Drawing.Point(6, 260)
        Me.LblProgress.Name = "LblProgress"
        Me.LblProgress.Size = New System.Drawing.Size(0, 13)
        Me.LblProgress.TabIndex = 24
        '
        'DtTransTo
        '
        Me.DtTransTo.DateValue = New Date(CType(0, Long))
        Me.DtTransTo.Location = New System.Drawing.Point(175, 202)
        Me.DtTransTo.Name = "DtTransTo"
        Me.DtTransTo.ReadOnly = False
        Me.DtTransTo.SeparatorCharacter = "/"
        Me.DtTransTo.Size = New System.Drawing.Size(115, 24)
        Me.DtTransTo.TabIndex = 28
        Me.DtTransTo.ToolTipText = ""
        '
        'DtTransFrom
        '
        Me.DtTransFrom.DateValue = New Date(CType(0, Long))
        Me.DtTransFrom.Location = New System.Drawing.Point(175, 176)
        Me.DtTransFrom.Name = "DtTransFrom"
        Me.DtTransFrom.ReadOnly = False
        Me.DtTransFrom.SeparatorCharacter = "/"
        Me.DtTransFrom.Size = New System.Drawing.Size(115, 24)
        Me.DtTransFrom.TabIndex = 27
        Me.DtTransFrom.ToolTipText = ""
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 202)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 13)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "Date To"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 178)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(57, 13)
        Me.Label9.TabIndex = 25
        Me.Label9.Text = "Date From"
        '
        'FrmTest
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(880, 478)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton = True
        Me.Name = "FrmTest"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmTest"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadRandomStocks As System.Windows.Forms.RadioButton
    Friend WithEvents RadSameStocks As System.Windows.Forms.RadioButton
    Friend WithEvents BtnGenerate As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtQuantity As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtCode As System.Windows.Forms.TextBox
    Friend WithEvents DclTo As DateControl
    Friend WithEvents DclFrom As DateControl
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ChkRealPrices As System.Windows.Forms.CheckBox
    Friend WithEvents LblStats As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadReceipt As System.Windows.Forms.RadioButton
    Friend WithEvents RadPayment As System.Windows.Forms.RadioButton
    Friend WithEvents ChkPaymentReceipt As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ChkInvestor As System.Windows.Forms.CheckBox
    Friend WithEvents ChkAsset As System.Windows.Forms.CheckBox
    Friend WithEvents LblPaymentReciept As System.Windows.Forms.Label
    Friend WithEvents TxtTransQty As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbPaymentType As System.Windows.Forms.ComboBox
    Friend WithEvents CmbAsset As System.Windows.Forms.ComboBox
    Friend WithEvents CmbInvestor As System.Windows.Forms.ComboBox
    Friend WithEvents LblProgress As System.Windows.Forms.Label
    Friend WithEvents BtnTransGenerate As System.Windows.Forms.Button
    Friend WithEvents DtTransTo As DateControl
    Friend WithEvents DtTransFrom As DateControl
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
