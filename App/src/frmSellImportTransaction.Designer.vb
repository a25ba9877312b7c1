<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSellImportTransaction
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSellImportTransaction))
        Me.cbxTaxableTotal = New CurrencyBox
        Me.cbxNonTaxableTotal = New CurrencyBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.pnlLines = New System.Windows.Forms.Panel
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.lblDefRule = New System.Windows.Forms.Label
        Me.ctxCostOfSale = New CurrencyBox
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.chkSupressWarnings = New System.Windows.Forms.CheckBox
        Me.btnProcess = New System.Windows.Forms.Button
        Me.cmbTaxTypeOnCost = New System.Windows.Forms.ComboBox
        Me.cmbDefaultRule = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.AttachmentsControl1 = New AttachmentsControl
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.cmbBankAccount = New System.Windows.Forms.ComboBox
        Me.ctxTaxAmountOnCost = New CurrencyBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.dclSaleDate = New DateControl
        Me.cbxSalePrice = New CurrencyBox
        Me.dtxNumberOfUnitsSold = New DecimalTextBox
        Me.cmbAssetCodes = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbxProfitTotal = New CurrencyBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.dtxTotalNumberOfUnitsToSell = New DecimalTextBox
        Me.grpMain = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lblHeader = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.grpMain.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cbxTaxableTotal
        '
        Me.cbxTaxableTotal.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.cbxTaxableTotal.DecimalPlaces = 2
        Me.cbxTaxableTotal.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxTaxableTotal.EnforceDecimalPlaces = False
        Me.cbxTaxableTotal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxTaxableTotal.Location = New System.Drawing.Point(573, 259)
        Me.cbxTaxableTotal.Name = "cbxTaxableTotal"
        Me.cbxTaxableTotal.ReadOnly = True
        Me.cbxTaxableTotal.Size = New System.Drawing.Size(97, 21)
        Me.cbxTaxableTotal.TabIndex = 3
        Me.cbxTaxableTotal.Text = "$ 0.00"
        Me.cbxTaxableTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbxNonTaxableTotal
        '
        Me.cbxNonTaxableTotal.DecimalPlaces = 2
        Me.cbxNonTaxableTotal.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxNonTaxableTotal.EnforceDecimalPlaces = False
        Me.cbxNonTaxableTotal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxNonTaxableTotal.Location = New System.Drawing.Point(671, 259)
        Me.cbxNonTaxableTotal.Name = "cbxNonTaxableTotal"
        Me.cbxNonTaxableTotal.ReadOnly = True
        Me.cbxNonTaxableTotal.Size = New System.Drawing.Size(97, 21)
        Me.cbxNonTaxableTotal.TabIndex = 4
        Me.cbxNonTaxableTotal.Text = "$ 0.00"
        Me.cbxNonTaxableTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(4, 322)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(49, 20)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Totals:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlLines
        '
        Me.pnlLines.AutoScroll = True
        Me.pnlLines.Location = New System.Drawing.Point(1, 36)
        Me.pnlLines.Name = "pnlLines"
        Me.pnlLines.Size = New System.Drawing.Size(786, 218)
        Me.pnlLines.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(188, 10)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(97, 33)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Number of Units Owned"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(281, 10)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(97, 33)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "Number of Units    to Sell"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(474, 10)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(97, 33)
        Me.Label15.TabIndex = 11
        Me.Label15.Text = "Capital Gain Rule to Apply"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(573, 10)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(97, 33)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "Profit / Loss Taxable"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(671, 10)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(97, 33)
        Me.Label17.TabIndex = 13
        Me.Label17.Text = "Profit / Loss Non-Taxable"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDefRule
        '
        Me.lblDefRule.Location = New System.Drawing.Point(5, 113)
        Me.lblDefRule.Name = "lblDefRule"
        Me.lblDefRule.Size = New System.Drawing.Size(95, 24)
        Me.lblDefRule.TabIndex = 12
        Me.lblDefRule.Text = "Default Rule:"
        Me.lblDefRule.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ctxCostOfSale
        '
        Me.ctxCostOfSale.DecimalPlaces = 2
        Me.ctxCostOfSale.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ctxCostOfSale.EnforceDecimalPlaces = False
        Me.ctxCostOfSale.Location = New System.Drawing.Point(374, 20)
        Me.ctxCostOfSale.Name = "ctxCostOfSale"
        Me.ctxCostOfSale.ReadOnly = True
        Me.ctxCostOfSale.Size = New System.Drawing.Size(121, 21)
        Me.ctxCostOfSale.TabIndex = 6
        Me.ctxCostOfSale.Text = "$ 0.00"
        Me.ctxCostOfSale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'chkSupressWarnings
        '
        Me.chkSupressWarnings.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSupressWarnings.Location = New System.Drawing.Point(4, 140)
        Me.chkSupressWarnings.Name = "chkSupressWarnings"
        Me.chkSupressWarnings.Size = New System.Drawing.Size(115, 17)
        Me.chkSupressWarnings.TabIndex = 5
        Me.chkSupressWarnings.Text = "Supress Warnings"
        Me.ToolTip1.SetToolTip(Me.chkSupressWarnings, "Check this box to supress all warnings caused by rule selection")
        Me.chkSupressWarnings.UseVisualStyleBackColor = True
        '
        'btnProcess
        '
        Me.btnProcess.Image = My.Resources.Resources.Process
        Me.btnProcess.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProcess.Location = New System.Drawing.Point(668, 18)
        Me.btnProcess.Name = "btnProcess"
        Me.btnProcess.Size = New System.Drawing.Size(125, 23)
        Me.btnProcess.TabIndex = 0
        Me.btnProcess.Text = "Process"
        Me.ToolTip1.SetToolTip(Me.btnProcess, "Click on this button to process the sale as entered.  You will be asked to confir" & _
                "m the details")
        '
        'cmbTaxTypeOnCost
        '
        Me.cmbTaxTypeOnCost.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTaxTypeOnCost.FormattingEnabled = True
        Me.cmbTaxTypeOnCost.Location = New System.Drawing.Point(374, 44)
        Me.cmbTaxTypeOnCost.Name = "cmbTaxTypeOnCost"
        Me.cmbTaxTypeOnCost.Size = New System.Drawing.Size(121, 21)
        Me.cmbTaxTypeOnCost.TabIndex = 7
        '
        'cmbDefaultRule
        '
        Me.cmbDefaultRule.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDefaultRule.Enabled = False
        Me.cmbDefaultRule.FormattingEnabled = True
        Me.cmbDefaultRule.Location = New System.Drawing.Point(105, 116)
        Me.cmbDefaultRule.Name = "cmbDefaultRule"
        Me.cmbDefaultRule.Size = New System.Drawing.Size(121, 21)
        Me.cmbDefaultRule.TabIndex = 4
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(524, 23)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(72, 13)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "Attachments:"
        '
        'AttachmentsControl1
        '
        Me.AttachmentsControl1.Location = New System.Drawing.Point(522, 41)
        Me.AttachmentsControl1.Name = "AttachmentsControl1"
        Me.AttachmentsControl1.Size = New System.Drawing.Size(246, 116)
        Me.AttachmentsControl1.TabIndex = 10
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.AttachmentsControl1)
        Me.GroupBox4.Controls.Add(Me.chkSupressWarnings)
        Me.GroupBox4.Controls.Add(Me.cmbDefaultRule)
        Me.GroupBox4.Controls.Add(Me.lblDefRule)
        Me.GroupBox4.Controls.Add(Me.ctxCostOfSale)
        Me.GroupBox4.Controls.Add(Me.cmbTaxTypeOnCost)
        Me.GroupBox4.Controls.Add(Me.cmbBankAccount)
        Me.GroupBox4.Controls.Add(Me.ctxTaxAmountOnCost)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.dclSaleDate)
        Me.GroupBox4.Controls.Add(Me.cbxSalePrice)
        Me.GroupBox4.Controls.Add(Me.dtxNumberOfUnitsSold)
        Me.GroupBox4.Controls.Add(Me.cmbAssetCodes)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 16)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(788, 161)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        'cmbBankAccount
        '
        Me.cmbBankAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBankAccount.FormattingEnabled = True
        Me.cmbBankAccount.Location = New System.Drawing.Point(374, 116)
        Me.cmbBankAccount.Name = "cmbBankAccount"
        Me.cmbBankAccount.Size = New System.Drawing.Size(121, 21)
        Me.cmbBankAccount.TabIndex = 9
        '
        'ctxTaxAmountOnCost
        '
        Me.ctxTaxAmountOnCost.DecimalPlaces = 2
        Me.ctxTaxAmountOnCost.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ctxTaxAmountOnCost.EnforceDecimalPlaces = False
        Me.ctxTaxAmountOnCost.Location = New System.Drawing.Point(374, 68)
        Me.ctxTaxAmountOnCost.Name = "ctxTaxAmountOnCost"
        Me.ctxTaxAmountOnCost.Size = New System.Drawing.Size(121, 21)
        Me.ctxTaxAmountOnCost.TabIndex = 8
        Me.ctxTaxAmountOnCost.Text = "$ 0.00"
        Me.ctxTaxAmountOnCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(245, 116)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(133, 24)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Bank Account to Use:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(245, 65)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 24)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Tax Amount:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(245, 41)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 24)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Tax Type on Cost:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(245, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(133, 24)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Cost of Sale (excl Tax):"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dclSaleDate
        '
        Me.dclSaleDate.DateValue = New Date(CType(0, Long))
        Me.dclSaleDate.Location = New System.Drawing.Point(106, 89)
        Me.dclSaleDate.Name = "dclSaleDate"
        Me.dclSaleDate.ReadOnly = True
        Me.dclSaleDate.SeparatorCharacter = "/"
        Me.dclSaleDate.Size = New System.Drawing.Size(128, 24)
        Me.dclSaleDate.TabIndex = 3
        Me.dclSaleDate.ToolTipText = ""
        '
        'cbxSalePrice
        '
        Me.cbxSalePrice.DecimalPlaces = 2
        Me.cbxSalePrice.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxSalePrice.EnforceDecimalPlaces = False
        Me.cbxSalePrice.Location = New System.Drawing.Point(105, 65)
        Me.cbxSalePrice.Name = "cbxSalePrice"
        Me.cbxSalePrice.ReadOnly = True
        Me.cbxSalePrice.Size = New System.Drawing.Size(121, 21)
        Me.cbxSalePrice.TabIndex = 2
        Me.cbxSalePrice.Text = "$ 0.00"
        Me.cbxSalePrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dtxNumberOfUnitsSold
        '
        Me.dtxNumberOfUnitsSold.DecimalPlaces = 2
        Me.dtxNumberOfUnitsSold.EnforceDecimalPlaces = False
        Me.dtxNumberOfUnitsSold.Location = New System.Drawing.Point(105, 41)
        Me.dtxNumberOfUnitsSold.Name = "dtxNumberOfUnitsSold"
        Me.dtxNumberOfUnitsSold.ReadOnly = True
        Me.dtxNumberOfUnitsSold.Size = New System.Drawing.Size(121, 21)
        Me.dtxNumberOfUnitsSold.TabIndex = 1
        Me.dtxNumberOfUnitsSold.Text = "0.00"
        Me.dtxNumberOfUnitsSold.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbAssetCodes
        '
        Me.cmbAssetCodes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAssetCodes.Enabled = False
        Me.cmbAssetCodes.FormattingEnabled = True
        Me.cmbAssetCodes.Location = New System.Drawing.Point(105, 17)
        Me.cmbAssetCodes.Name = "cmbAssetCodes"
        Me.cmbAssetCodes.Size = New System.Drawing.Size(121, 21)
        Me.cmbAssetCodes.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 89)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 24)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Sale Date:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 24)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Sale Price per Unit:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 24)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Number of Units:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Selling:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxProfitTotal
        '
        Me.cbxProfitTotal.DecimalPlaces = 2
        Me.cbxProfitTotal.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxProfitTotal.EnforceDecimalPlaces = False
        Me.cbxProfitTotal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxProfitTotal.Location = New System.Drawing.Point(375, 259)
        Me.cbxProfitTotal.Name = "cbxProfitTotal"
        Me.cbxProfitTotal.ReadOnly = True
        Me.cbxProfitTotal.Size = New System.Drawing.Size(97, 21)
        Me.cbxProfitTotal.TabIndex = 2
        Me.cbxProfitTotal.Text = "$ 0.00"
        Me.cbxProfitTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(384, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(64, 13)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = "Profit / Loss"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(103, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(55, 13)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Cost Base"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(19, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(34, 13)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Asset"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.dtxTotalNumberOfUnitsToSell)
        Me.GroupBox5.Controls.Add(Me.cbxProfitTotal)
        Me.GroupBox5.Controls.Add(Me.cbxTaxableTotal)
        Me.GroupBox5.Controls.Add(Me.cbxNonTaxableTotal)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.pnlLines)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 183)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(788, 287)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        '
        'dtxTotalNumberOfUnitsToSell
        '
        Me.dtxTotalNumberOfUnitsToSell.DecimalPlaces = 2
        Me.dtxTotalNumberOfUnitsToSell.EnforceDecimalPlaces = False
        Me.dtxTotalNumberOfUnitsToSell.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtxTotalNumberOfUnitsToSell.Location = New System.Drawing.Point(286, 259)
        Me.dtxTotalNumberOfUnitsToSell.Name = "dtxTotalNumberOfUnitsToSell"
        Me.dtxTotalNumberOfUnitsToSell.ReadOnly = True
        Me.dtxTotalNumberOfUnitsToSell.Size = New System.Drawing.Size(87, 21)
        Me.dtxTotalNumberOfUnitsToSell.TabIndex = 1
        Me.dtxTotalNumberOfUnitsToSell.Text = "0.00"
        Me.dtxTotalNumberOfUnitsToSell.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'grpMain
        '
        Me.grpMain.Controls.Add(Me.GroupBox5)
        Me.grpMain.Controls.Add(Me.GroupBox4)
        Me.grpMain.Location = New System.Drawing.Point(8, 63)
        Me.grpMain.Name = "grpMain"
        Me.grpMain.Size = New System.Drawing.Size(800, 478)
        Me.grpMain.TabIndex = 0
        Me.grpMain.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnProcess)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 544)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(800, 49)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'lblHeader
        '
        Me.lblHeader.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader.Location = New System.Drawing.Point(16, 32)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(515, 23)
        Me.lblHeader.TabIndex = 0
        Me.lblHeader.Text = "Selling "
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.lblHeader)
        Me.GroupBox1.Location = New System.Drawing.Point(8, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(800, 70)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'FrmSellImportTransaction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(813, 604)
        Me.ControlBox = False
        Me.Controls.Add(Me.grpMain)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmSellImportTransaction"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importing Sale"
        Me.TopMost = True
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.grpMain.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cbxTaxableTotal As CurrencyBox
    Friend WithEvents cbxNonTaxableTotal As CurrencyBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents pnlLines As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblDefRule As System.Windows.Forms.Label
    Friend WithEvents ctxCostOfSale As CurrencyBox
    Friend WithEvents ToolTip1 As ManageInvestToolTip
    Friend WithEvents chkSupressWarnings As System.Windows.Forms.CheckBox
    Friend WithEvents btnProcess As System.Windows.Forms.Button
    Friend WithEvents cmbTaxTypeOnCost As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDefaultRule As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents AttachmentsControl1 As AttachmentsControl
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbBankAccount As System.Windows.Forms.ComboBox
    Friend WithEvents ctxTaxAmountOnCost As CurrencyBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dclSaleDate As DateControl
    Friend WithEvents cbxSalePrice As CurrencyBox
    Friend WithEvents dtxNumberOfUnitsSold As DecimalTextBox
    Friend WithEvents cmbAssetCodes As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbxProfitTotal As CurrencyBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents dtxTotalNumberOfUnitsToSell As DecimalTextBox
    Friend WithEvents grpMain As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
