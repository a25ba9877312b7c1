<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCloseShortPosition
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
        Me.components = New System.ComponentModel.Container
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblHeader = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnReverse = New System.Windows.Forms.Button
        Me.btnProcess = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.grpMain = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.atcAttachments = New AttachmentsControl
        Me.lblIncomeAccount = New System.Windows.Forms.Label
        Me.aclIncomeAccount = New AccountLine
        Me.cmbBankAccount = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.cbxProfitOrLoss = New CurrencyBox
        Me.lblProfitAndLoss = New System.Windows.Forms.Label
        Me.cbxCapitalisedCost = New CurrencyBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cbxTaxAmountOnBrokerage = New CurrencyBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbTaxOnPurchasePrice = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cbxBrokerage = New CurrencyBox
        Me.cbxTaxAmountOnPurchasePrice = New CurrencyBox
        Me.cmbTaxOnBrokerage = New System.Windows.Forms.ComboBox
        Me.dtxNumberOfUnits = New DecimalTextBox
        Me.cbxCostPerUnit = New CurrencyBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.dclDateOfTransaction = New DateControl
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grpMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.lblHeader)
        Me.GroupBox1.Location = New System.Drawing.Point(12, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(655, 70)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'lblHeader
        '
        Me.lblHeader.AutoSize = True
        Me.lblHeader.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader.Location = New System.Drawing.Point(18, 30)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(173, 19)
        Me.lblHeader.TabIndex = 0
        Me.lblHeader.Text = "Close Short Position"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnReverse)
        Me.GroupBox2.Controls.Add(Me.btnProcess)
        Me.GroupBox2.Controls.Add(Me.btnExit)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 334)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(655, 60)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'btnReverse
        '
        Me.btnReverse.Image = Global.My.Resources.Resources.Undo_Red
        Me.btnReverse.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnReverse.Location = New System.Drawing.Point(9, 20)
        Me.btnReverse.Name = "btnReverse"
        Me.btnReverse.Size = New System.Drawing.Size(96, 25)
        Me.btnReverse.TabIndex = 2
        Me.btnReverse.Text = "Reverse"
        Me.btnReverse.UseVisualStyleBackColor = True
        '
        'btnProcess
        '
        Me.btnProcess.Image = Global.My.Resources.Resources.Process
        Me.btnProcess.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProcess.Location = New System.Drawing.Point(430, 20)
        Me.btnProcess.Name = "btnProcess"
        Me.btnProcess.Size = New System.Drawing.Size(96, 25)
        Me.btnProcess.TabIndex = 0
        Me.btnProcess.Text = "Process"
        Me.btnProcess.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Image = Global.My.Resources.Resources.Logout
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(532, 20)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(107, 25)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "    Cancel && Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'grpMain
        '
        Me.grpMain.Controls.Add(Me.Label12)
        Me.grpMain.Controls.Add(Me.atcAttachments)
        Me.grpMain.Controls.Add(Me.lblIncomeAccount)
        Me.grpMain.Controls.Add(Me.aclIncomeAccount)
        Me.grpMain.Controls.Add(Me.cmbBankAccount)
        Me.grpMain.Controls.Add(Me.Label13)
        Me.grpMain.Controls.Add(Me.cbxProfitOrLoss)
        Me.grpMain.Controls.Add(Me.lblProfitAndLoss)
        Me.grpMain.Controls.Add(Me.cbxCapitalisedCost)
        Me.grpMain.Controls.Add(Me.Label10)
        Me.grpMain.Controls.Add(Me.cbxTaxAmountOnBrokerage)
        Me.grpMain.Controls.Add(Me.Label9)
        Me.grpMain.Controls.Add(Me.Label8)
        Me.grpMain.Controls.Add(Me.Label7)
        Me.grpMain.Controls.Add(Me.Label6)
        Me.grpMain.Controls.Add(Me.cmbTaxOnPurchasePrice)
        Me.grpMain.Controls.Add(Me.Label5)
        Me.grpMain.Controls.Add(Me.Label4)
        Me.grpMain.Controls.Add(Me.cbxBrokerage)
        Me.grpMain.Controls.Add(Me.cbxTaxAmountOnPurchasePrice)
        Me.grpMain.Controls.Add(Me.cmbTaxOnBrokerage)
        Me.grpMain.Controls.Add(Me.dtxNumberOfUnits)
        Me.grpMain.Controls.Add(Me.cbxCostPerUnit)
        Me.grpMain.Controls.Add(Me.Label3)
        Me.grpMain.Controls.Add(Me.dclDateOfTransaction)
        Me.grpMain.Controls.Add(Me.Label2)
        Me.grpMain.Location = New System.Drawing.Point(12, 66)
        Me.grpMain.Name = "grpMain"
        Me.grpMain.Size = New System.Drawing.Size(655, 262)
        Me.grpMain.TabIndex = 1
        Me.grpMain.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(288, 100)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 13)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "Attachments:"
        '
        'atcAttachments
        '
        Me.atcAttachments.Location = New System.Drawing.Point(291, 116)
        Me.atcAttachments.Name = "atcAttachments"
        Me.atcAttachments.Size = New System.Drawing.Size(293, 104)
        Me.atcAttachments.TabIndex = 12
        '
        'lblIncomeAccount
        '
        Me.lblIncomeAccount.AutoSize = True
        Me.lblIncomeAccount.Location = New System.Drawing.Point(288, 50)
        Me.lblIncomeAccount.Name = "lblIncomeAccount"
        Me.lblIncomeAccount.Size = New System.Drawing.Size(120, 13)
        Me.lblIncomeAccount.TabIndex = 26
        Me.lblIncomeAccount.Text = "Income account to use:"
        '
        'aclIncomeAccount
        '
        Me.aclIncomeAccount.Account = Nothing
        Me.aclIncomeAccount.AccountNumber = ""
        Me.aclIncomeAccount.Filter = AccountPickerFilter.Income
        Me.aclIncomeAccount.Location = New System.Drawing.Point(438, 47)
        Me.aclIncomeAccount.Name = "aclIncomeAccount"
        Me.aclIncomeAccount.Size = New System.Drawing.Size(199, 24)
        Me.aclIncomeAccount.TabIndex = 10
        Me.aclIncomeAccount.ToolTip_Browse = ""
        Me.aclIncomeAccount.ToolTip_TextBox = ""
        '
        'cmbBankAccount
        '
        Me.cmbBankAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBankAccount.FormattingEnabled = True
        Me.cmbBankAccount.Location = New System.Drawing.Point(438, 71)
        Me.cmbBankAccount.Name = "cmbBankAccount"
        Me.cmbBankAccount.Size = New System.Drawing.Size(146, 21)
        Me.cmbBankAccount.TabIndex = 11
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(288, 74)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(108, 13)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "Bank account to use:"
        '
        'cbxProfitOrLoss
        '
        Me.cbxProfitOrLoss.DecimalPlaces = 2
        Me.cbxProfitOrLoss.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxProfitOrLoss.EnforceDecimalPlaces = False
        Me.cbxProfitOrLoss.Location = New System.Drawing.Point(438, 16)
        Me.cbxProfitOrLoss.Name = "cbxProfitOrLoss"
        Me.cbxProfitOrLoss.ReadOnly = True
        Me.cbxProfitOrLoss.Size = New System.Drawing.Size(146, 21)
        Me.cbxProfitOrLoss.TabIndex = 9
        Me.cbxProfitOrLoss.Text = "$ 0.00"
        Me.cbxProfitOrLoss.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblProfitAndLoss
        '
        Me.lblProfitAndLoss.AutoSize = True
        Me.lblProfitAndLoss.Location = New System.Drawing.Point(288, 19)
        Me.lblProfitAndLoss.Name = "lblProfitAndLoss"
        Me.lblProfitAndLoss.Size = New System.Drawing.Size(108, 13)
        Me.lblProfitAndLoss.TabIndex = 20
        Me.lblProfitAndLoss.Text = "Profit / Loss Amount:"
        '
        'cbxCapitalisedCost
        '
        Me.cbxCapitalisedCost.DecimalPlaces = 2
        Me.cbxCapitalisedCost.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxCapitalisedCost.EnforceDecimalPlaces = False
        Me.cbxCapitalisedCost.Location = New System.Drawing.Point(138, 225)
        Me.cbxCapitalisedCost.Name = "cbxCapitalisedCost"
        Me.cbxCapitalisedCost.ReadOnly = True
        Me.cbxCapitalisedCost.Size = New System.Drawing.Size(114, 21)
        Me.cbxCapitalisedCost.TabIndex = 8
        Me.cbxCapitalisedCost.Text = "$ 0.00"
        Me.cbxCapitalisedCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(4, 228)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(86, 13)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Capitalised cost:"
        '
        'cbxTaxAmountOnBrokerage
        '
        Me.cbxTaxAmountOnBrokerage.DecimalPlaces = 2
        Me.cbxTaxAmountOnBrokerage.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxTaxAmountOnBrokerage.EnforceDecimalPlaces = False
        Me.cbxTaxAmountOnBrokerage.Location = New System.Drawing.Point(138, 193)
        Me.cbxTaxAmountOnBrokerage.Name = "cbxTaxAmountOnBrokerage"
        Me.cbxTaxAmountOnBrokerage.Size = New System.Drawing.Size(114, 21)
        Me.cbxTaxAmountOnBrokerage.TabIndex = 7
        Me.cbxTaxAmountOnBrokerage.Text = "$ 0.00"
        Me.cbxTaxAmountOnBrokerage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(4, 196)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(135, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Tax amount on brokerage:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(4, 172)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Tax on brokerage:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 148)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Brokeage:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(4, 119)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(130, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Tax amount on purchase:"
        '
        'cmbTaxOnPurchasePrice
        '
        Me.cmbTaxOnPurchasePrice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTaxOnPurchasePrice.FormattingEnabled = True
        Me.cmbTaxOnPurchasePrice.Location = New System.Drawing.Point(138, 92)
        Me.cmbTaxOnPurchasePrice.Name = "cmbTaxOnPurchasePrice"
        Me.cmbTaxOnPurchasePrice.Size = New System.Drawing.Size(114, 21)
        Me.cmbTaxOnPurchasePrice.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(4, 95)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(114, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Tax on purchase cost:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Number of units:"
        '
        'cbxBrokerage
        '
        Me.cbxBrokerage.DecimalPlaces = 2
        Me.cbxBrokerage.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxBrokerage.EnforceDecimalPlaces = False
        Me.cbxBrokerage.Location = New System.Drawing.Point(138, 145)
        Me.cbxBrokerage.Name = "cbxBrokerage"
        Me.cbxBrokerage.Size = New System.Drawing.Size(114, 21)
        Me.cbxBrokerage.TabIndex = 5
        Me.cbxBrokerage.Text = "$ 0.00"
        Me.cbxBrokerage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbxTaxAmountOnPurchasePrice
        '
        Me.cbxTaxAmountOnPurchasePrice.DecimalPlaces = 2
        Me.cbxTaxAmountOnPurchasePrice.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxTaxAmountOnPurchasePrice.EnforceDecimalPlaces = False
        Me.cbxTaxAmountOnPurchasePrice.Location = New System.Drawing.Point(138, 116)
        Me.cbxTaxAmountOnPurchasePrice.Name = "cbxTaxAmountOnPurchasePrice"
        Me.cbxTaxAmountOnPurchasePrice.Size = New System.Drawing.Size(114, 21)
        Me.cbxTaxAmountOnPurchasePrice.TabIndex = 4
        Me.cbxTaxAmountOnPurchasePrice.Text = "$ 0.00"
        Me.cbxTaxAmountOnPurchasePrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbTaxOnBrokerage
        '
        Me.cmbTaxOnBrokerage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTaxOnBrokerage.FormattingEnabled = True
        Me.cmbTaxOnBrokerage.Location = New System.Drawing.Point(138, 169)
        Me.cmbTaxOnBrokerage.Name = "cmbTaxOnBrokerage"
        Me.cmbTaxOnBrokerage.Size = New System.Drawing.Size(114, 21)
        Me.cmbTaxOnBrokerage.TabIndex = 6
        '
        'dtxNumberOfUnits
        '
        Me.dtxNumberOfUnits.DecimalPlaces = 2
        Me.dtxNumberOfUnits.EnforceDecimalPlaces = False
        Me.dtxNumberOfUnits.Location = New System.Drawing.Point(138, 68)
        Me.dtxNumberOfUnits.Name = "dtxNumberOfUnits"
        Me.dtxNumberOfUnits.Size = New System.Drawing.Size(114, 21)
        Me.dtxNumberOfUnits.TabIndex = 2
        Me.dtxNumberOfUnits.Text = "0.00"
        Me.dtxNumberOfUnits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbxCostPerUnit
        '
        Me.cbxCostPerUnit.DecimalPlaces = 2
        Me.cbxCostPerUnit.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxCostPerUnit.EnforceDecimalPlaces = False
        Me.cbxCostPerUnit.Location = New System.Drawing.Point(138, 44)
        Me.cbxCostPerUnit.Name = "cbxCostPerUnit"
        Me.cbxCostPerUnit.Size = New System.Drawing.Size(114, 21)
        Me.cbxCostPerUnit.TabIndex = 1
        Me.cbxCostPerUnit.Text = "$ 0.00"
        Me.cbxCostPerUnit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Cost per unit:"
        '
        'dclDateOfTransaction
        '
        Me.dclDateOfTransaction.DateValue = New Date(CType(0, Long))
        Me.dclDateOfTransaction.Location = New System.Drawing.Point(138, 16)
        Me.dclDateOfTransaction.Name = "dclDateOfTransaction"
        Me.dclDateOfTransaction.ReadOnly = False
        Me.dclDateOfTransaction.SeparatorCharacter = "/"
        Me.dclDateOfTransaction.Size = New System.Drawing.Size(128, 24)
        Me.dclDateOfTransaction.TabIndex = 0
        Me.dclDateOfTransaction.ToolTipText = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Date of Transaction:"
        '
        'FrmCloseShortPosition
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(679, 406)
        Me.ControlBox = False
        Me.Controls.Add(Me.grpMain)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "FrmCloseShortPosition"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Close Short Position"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.grpMain.ResumeLayout(False)
        Me.grpMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnProcess As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents grpMain As System.Windows.Forms.GroupBox
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dclDateOfTransaction As DateControl
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtxNumberOfUnits As DecimalTextBox
    Friend WithEvents cbxCostPerUnit As CurrencyBox
    Friend WithEvents cbxBrokerage As CurrencyBox
    Friend WithEvents cbxTaxAmountOnPurchasePrice As CurrencyBox
    Friend WithEvents cmbTaxOnBrokerage As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTaxOnPurchasePrice As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbxCapitalisedCost As CurrencyBox
    Friend WithEvents cbxTaxAmountOnBrokerage As CurrencyBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblIncomeAccount As System.Windows.Forms.Label
    Friend WithEvents aclIncomeAccount As AccountLine
    Friend WithEvents cmbBankAccount As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cbxProfitOrLoss As CurrencyBox
    Friend WithEvents lblProfitAndLoss As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnReverse As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents atcAttachments As AttachmentsControl
End Class
