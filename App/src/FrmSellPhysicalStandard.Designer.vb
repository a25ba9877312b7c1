<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSellPhysicalStandard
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSellPhysicalStandard))
        Me.grpMain = New System.Windows.Forms.GroupBox
        Me.grpSaleDetails = New System.Windows.Forms.GroupBox
        Me.ctrAttachments = New AttachmentsControl
        Me.PnlSaleDetails = New System.Windows.Forms.Panel
        Me.cmbSaleAsset = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.curDifference = New CurrencyBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.curTotalAllocated = New CurrencyBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmbDiscountMethod = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.curTotalToAllocate = New CurrencyBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.lnkWDVAllocation = New System.Windows.Forms.LinkLabel
        Me.Label12 = New System.Windows.Forms.Label
        Me.cmbCostTaxType = New System.Windows.Forms.ComboBox
        Me.curSalePrice = New CurrencyBox
        Me.curCostTaxAmount = New CurrencyBox
        Me.dteSaleDate = New DateControl
        Me.curCostSale = New CurrencyBox
        Me.cmbBankAccount = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.grpSummary = New System.Windows.Forms.GroupBox
        Me.curTotal = New CurrencyBox
        Me.curLossNonTaxable = New CurrencyBox
        Me.curLossTaxable = New CurrencyBox
        Me.curWDV = New CurrencyBox
        Me.curAccumulatedDepreciation = New CurrencyBox
        Me.curTotalCost = New CurrencyBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.grpAssetDetails = New System.Windows.Forms.GroupBox
        Me.pnlAssetDetails = New System.Windows.Forms.Panel
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnReverse = New System.Windows.Forms.Button
        Me.btnAddSale = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnSell = New System.Windows.Forms.Button
        Me.trvItems = New System.Windows.Forms.TreeView
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.grpMain.SuspendLayout()
        Me.grpSaleDetails.SuspendLayout()
        Me.PnlSaleDetails.SuspendLayout()
        Me.grpSummary.SuspendLayout()
        Me.grpAssetDetails.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpMain
        '
        Me.grpMain.Controls.Add(Me.grpSaleDetails)
        Me.grpMain.Controls.Add(Me.grpSummary)
        Me.grpMain.Controls.Add(Me.grpAssetDetails)
        Me.grpMain.Location = New System.Drawing.Point(8, 64)
        Me.grpMain.Name = "grpMain"
        Me.grpMain.Size = New System.Drawing.Size(800, 536)
        Me.grpMain.TabIndex = 0
        Me.grpMain.TabStop = False
        '
        'grpSaleDetails
        '
        Me.grpSaleDetails.Controls.Add(Me.ctrAttachments)
        Me.grpSaleDetails.Controls.Add(Me.PnlSaleDetails)
        Me.grpSaleDetails.Controls.Add(Me.Label19)
        Me.grpSaleDetails.Location = New System.Drawing.Point(4, 16)
        Me.grpSaleDetails.Name = "grpSaleDetails"
        Me.grpSaleDetails.Size = New System.Drawing.Size(788, 193)
        Me.grpSaleDetails.TabIndex = 0
        Me.grpSaleDetails.TabStop = False
        Me.grpSaleDetails.Text = "Sale Details"
        '
        'ctrAttachments
        '
        Me.ctrAttachments.Location = New System.Drawing.Point(87, 121)
        Me.ctrAttachments.Name = "ctrAttachments"
        Me.ctrAttachments.Size = New System.Drawing.Size(413, 67)
        Me.ctrAttachments.TabIndex = 17
        '
        'PnlSaleDetails
        '
        Me.PnlSaleDetails.Controls.Add(Me.cmbSaleAsset)
        Me.PnlSaleDetails.Controls.Add(Me.Label3)
        Me.PnlSaleDetails.Controls.Add(Me.Label5)
        Me.PnlSaleDetails.Controls.Add(Me.Label4)
        Me.PnlSaleDetails.Controls.Add(Me.Label6)
        Me.PnlSaleDetails.Controls.Add(Me.curDifference)
        Me.PnlSaleDetails.Controls.Add(Me.Label7)
        Me.PnlSaleDetails.Controls.Add(Me.Label2)
        Me.PnlSaleDetails.Controls.Add(Me.Label8)
        Me.PnlSaleDetails.Controls.Add(Me.curTotalAllocated)
        Me.PnlSaleDetails.Controls.Add(Me.Label9)
        Me.PnlSaleDetails.Controls.Add(Me.cmbDiscountMethod)
        Me.PnlSaleDetails.Controls.Add(Me.Label10)
        Me.PnlSaleDetails.Controls.Add(Me.curTotalToAllocate)
        Me.PnlSaleDetails.Controls.Add(Me.Label11)
        Me.PnlSaleDetails.Controls.Add(Me.lnkWDVAllocation)
        Me.PnlSaleDetails.Controls.Add(Me.Label12)
        Me.PnlSaleDetails.Controls.Add(Me.cmbCostTaxType)
        Me.PnlSaleDetails.Controls.Add(Me.curSalePrice)
        Me.PnlSaleDetails.Controls.Add(Me.curCostTaxAmount)
        Me.PnlSaleDetails.Controls.Add(Me.dteSaleDate)
        Me.PnlSaleDetails.Controls.Add(Me.curCostSale)
        Me.PnlSaleDetails.Controls.Add(Me.cmbBankAccount)
        Me.PnlSaleDetails.Location = New System.Drawing.Point(6, 14)
        Me.PnlSaleDetails.Name = "PnlSaleDetails"
        Me.PnlSaleDetails.Size = New System.Drawing.Size(764, 105)
        Me.PnlSaleDetails.TabIndex = 0
        '
        'cmbSaleAsset
        '
        Me.cmbSaleAsset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSaleAsset.FormattingEnabled = True
        Me.cmbSaleAsset.Location = New System.Drawing.Point(81, 7)
        Me.cmbSaleAsset.Name = "cmbSaleAsset"
        Me.cmbSaleAsset.Size = New System.Drawing.Size(161, 21)
        Me.cmbSaleAsset.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Sale Price:  *"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(4, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Selling:  *"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Sale Date:  *"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(251, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Bank Account:  *"
        '
        'curDifference
        '
        Me.curDifference.DecimalPlaces = 2
        Me.curDifference.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.curDifference.EnforceDecimalPlaces = False
        Me.curDifference.Location = New System.Drawing.Point(622, 83)
        Me.curDifference.Name = "curDifference"
        Me.curDifference.ReadOnly = True
        Me.curDifference.Size = New System.Drawing.Size(112, 21)
        Me.curDifference.TabIndex = 11
        Me.curDifference.Text = "$ 0.00"
        Me.curDifference.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(248, 7)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Cost of Sale (excl. Tax)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Default Rule:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(248, 29)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Tax Type on Cost:"
        '
        'curTotalAllocated
        '
        Me.curTotalAllocated.DecimalPlaces = 2
        Me.curTotalAllocated.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.curTotalAllocated.EnforceDecimalPlaces = False
        Me.curTotalAllocated.Location = New System.Drawing.Point(622, 56)
        Me.curTotalAllocated.Name = "curTotalAllocated"
        Me.curTotalAllocated.ReadOnly = True
        Me.curTotalAllocated.Size = New System.Drawing.Size(112, 21)
        Me.curTotalAllocated.TabIndex = 10
        Me.curTotalAllocated.Text = "$ 0.00"
        Me.curTotalAllocated.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(248, 52)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Tax Amount:"
        '
        'cmbDiscountMethod
        '
        Me.cmbDiscountMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDiscountMethod.FormattingEnabled = True
        Me.cmbDiscountMethod.Location = New System.Drawing.Point(81, 75)
        Me.cmbDiscountMethod.Name = "cmbDiscountMethod"
        Me.cmbDiscountMethod.Size = New System.Drawing.Size(161, 21)
        Me.cmbDiscountMethod.TabIndex = 3
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(521, 6)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(101, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Total to Allocate:  *"
        '
        'curTotalToAllocate
        '
        Me.curTotalToAllocate.DecimalPlaces = 2
        Me.curTotalToAllocate.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.curTotalToAllocate.EnforceDecimalPlaces = False
        Me.curTotalToAllocate.Location = New System.Drawing.Point(622, 3)
        Me.curTotalToAllocate.Name = "curTotalToAllocate"
        Me.curTotalToAllocate.ReadOnly = True
        Me.curTotalToAllocate.Size = New System.Drawing.Size(112, 21)
        Me.curTotalToAllocate.TabIndex = 8
        Me.curTotalToAllocate.Text = "$ 0.00"
        Me.curTotalToAllocate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(521, 57)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(82, 13)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Total Allocated:"
        '
        'lnkWDVAllocation
        '
        Me.lnkWDVAllocation.AutoSize = True
        Me.lnkWDVAllocation.Location = New System.Drawing.Point(618, 29)
        Me.lnkWDVAllocation.Name = "lnkWDVAllocation"
        Me.lnkWDVAllocation.Size = New System.Drawing.Size(118, 13)
        Me.lnkWDVAllocation.TabIndex = 9
        Me.lnkWDVAllocation.TabStop = True
        Me.lnkWDVAllocation.Text = "Allocate based on WDV"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(521, 84)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(61, 13)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "Difference:"
        '
        'cmbCostTaxType
        '
        Me.cmbCostTaxType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCostTaxType.FormattingEnabled = True
        Me.cmbCostTaxType.Location = New System.Drawing.Point(369, 29)
        Me.cmbCostTaxType.Name = "cmbCostTaxType"
        Me.cmbCostTaxType.Size = New System.Drawing.Size(141, 21)
        Me.cmbCostTaxType.TabIndex = 5
        '
        'curSalePrice
        '
        Me.curSalePrice.DecimalPlaces = 2
        Me.curSalePrice.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.curSalePrice.EnforceDecimalPlaces = False
        Me.curSalePrice.Location = New System.Drawing.Point(81, 29)
        Me.curSalePrice.Name = "curSalePrice"
        Me.curSalePrice.Size = New System.Drawing.Size(161, 21)
        Me.curSalePrice.TabIndex = 1
        Me.curSalePrice.Text = "$ 0.00"
        Me.curSalePrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'curCostTaxAmount
        '
        Me.curCostTaxAmount.DecimalPlaces = 2
        Me.curCostTaxAmount.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.curCostTaxAmount.EnforceDecimalPlaces = False
        Me.curCostTaxAmount.Location = New System.Drawing.Point(369, 52)
        Me.curCostTaxAmount.Name = "curCostTaxAmount"
        Me.curCostTaxAmount.Size = New System.Drawing.Size(141, 21)
        Me.curCostTaxAmount.TabIndex = 6
        Me.curCostTaxAmount.Text = "$ 0.00"
        Me.curCostTaxAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dteSaleDate
        '
        Me.dteSaleDate.DateValue = New Date(CType(0, Long))
        Me.dteSaleDate.Location = New System.Drawing.Point(81, 52)
        Me.dteSaleDate.Name = "dteSaleDate"
        Me.dteSaleDate.ReadOnly = False
        Me.dteSaleDate.SeparatorCharacter = "/"
        Me.dteSaleDate.Size = New System.Drawing.Size(112, 24)
        Me.dteSaleDate.TabIndex = 2
        Me.dteSaleDate.ToolTipText = ""
        '
        'curCostSale
        '
        Me.curCostSale.DecimalPlaces = 2
        Me.curCostSale.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.curCostSale.EnforceDecimalPlaces = False
        Me.curCostSale.Location = New System.Drawing.Point(369, 7)
        Me.curCostSale.Name = "curCostSale"
        Me.curCostSale.Size = New System.Drawing.Size(141, 21)
        Me.curCostSale.TabIndex = 4
        Me.curCostSale.Text = "$ 0.00"
        Me.curCostSale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbBankAccount
        '
        Me.cmbBankAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBankAccount.FormattingEnabled = True
        Me.cmbBankAccount.Location = New System.Drawing.Point(369, 75)
        Me.cmbBankAccount.Name = "cmbBankAccount"
        Me.cmbBankAccount.Size = New System.Drawing.Size(141, 21)
        Me.cmbBankAccount.TabIndex = 7
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(13, 124)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(72, 13)
        Me.Label19.TabIndex = 18
        Me.Label19.Text = "Attachments:"
        '
        'grpSummary
        '
        Me.grpSummary.Controls.Add(Me.curTotal)
        Me.grpSummary.Controls.Add(Me.curLossNonTaxable)
        Me.grpSummary.Controls.Add(Me.curLossTaxable)
        Me.grpSummary.Controls.Add(Me.curWDV)
        Me.grpSummary.Controls.Add(Me.curAccumulatedDepreciation)
        Me.grpSummary.Controls.Add(Me.curTotalCost)
        Me.grpSummary.Controls.Add(Me.Label13)
        Me.grpSummary.Controls.Add(Me.Label14)
        Me.grpSummary.Controls.Add(Me.Label15)
        Me.grpSummary.Controls.Add(Me.Label16)
        Me.grpSummary.Controls.Add(Me.Label17)
        Me.grpSummary.Controls.Add(Me.Label18)
        Me.grpSummary.Location = New System.Drawing.Point(6, 432)
        Me.grpSummary.Name = "grpSummary"
        Me.grpSummary.Size = New System.Drawing.Size(788, 98)
        Me.grpSummary.TabIndex = 2
        Me.grpSummary.TabStop = False
        Me.grpSummary.Text = "Sale Summary"
        '
        'curTotal
        '
        Me.curTotal.DecimalPlaces = 2
        Me.curTotal.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.curTotal.EnforceDecimalPlaces = False
        Me.curTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.curTotal.Location = New System.Drawing.Point(597, 70)
        Me.curTotal.Name = "curTotal"
        Me.curTotal.ReadOnly = True
        Me.curTotal.Size = New System.Drawing.Size(112, 20)
        Me.curTotal.TabIndex = 5
        Me.curTotal.Text = "$ 0.00"
        Me.curTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'curLossNonTaxable
        '
        Me.curLossNonTaxable.DecimalPlaces = 2
        Me.curLossNonTaxable.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.curLossNonTaxable.EnforceDecimalPlaces = False
        Me.curLossNonTaxable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.curLossNonTaxable.Location = New System.Drawing.Point(597, 45)
        Me.curLossNonTaxable.Name = "curLossNonTaxable"
        Me.curLossNonTaxable.ReadOnly = True
        Me.curLossNonTaxable.Size = New System.Drawing.Size(112, 20)
        Me.curLossNonTaxable.TabIndex = 4
        Me.curLossNonTaxable.Text = "$ 0.00"
        Me.curLossNonTaxable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'curLossTaxable
        '
        Me.curLossTaxable.DecimalPlaces = 2
        Me.curLossTaxable.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.curLossTaxable.EnforceDecimalPlaces = False
        Me.curLossTaxable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.curLossTaxable.Location = New System.Drawing.Point(597, 19)
        Me.curLossTaxable.Name = "curLossTaxable"
        Me.curLossTaxable.ReadOnly = True
        Me.curLossTaxable.Size = New System.Drawing.Size(112, 20)
        Me.curLossTaxable.TabIndex = 3
        Me.curLossTaxable.Text = "$ 0.00"
        Me.curLossTaxable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'curWDV
        '
        Me.curWDV.DecimalPlaces = 2
        Me.curWDV.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.curWDV.EnforceDecimalPlaces = False
        Me.curWDV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.curWDV.Location = New System.Drawing.Point(180, 70)
        Me.curWDV.Name = "curWDV"
        Me.curWDV.ReadOnly = True
        Me.curWDV.Size = New System.Drawing.Size(112, 20)
        Me.curWDV.TabIndex = 2
        Me.curWDV.Text = "$ 0.00"
        Me.curWDV.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'curAccumulatedDepreciation
        '
        Me.curAccumulatedDepreciation.DecimalPlaces = 2
        Me.curAccumulatedDepreciation.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.curAccumulatedDepreciation.EnforceDecimalPlaces = False
        Me.curAccumulatedDepreciation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.curAccumulatedDepreciation.Location = New System.Drawing.Point(180, 45)
        Me.curAccumulatedDepreciation.Name = "curAccumulatedDepreciation"
        Me.curAccumulatedDepreciation.ReadOnly = True
        Me.curAccumulatedDepreciation.Size = New System.Drawing.Size(112, 20)
        Me.curAccumulatedDepreciation.TabIndex = 1
        Me.curAccumulatedDepreciation.Text = "$ 0.00"
        Me.curAccumulatedDepreciation.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'curTotalCost
        '
        Me.curTotalCost.DecimalPlaces = 2
        Me.curTotalCost.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.curTotalCost.EnforceDecimalPlaces = False
        Me.curTotalCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.curTotalCost.Location = New System.Drawing.Point(180, 19)
        Me.curTotalCost.Name = "curTotalCost"
        Me.curTotalCost.ReadOnly = True
        Me.curTotalCost.Size = New System.Drawing.Size(112, 20)
        Me.curTotalCost.TabIndex = 0
        Me.curTotalCost.Text = "$ 0.00"
        Me.curTotalCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(392, 73)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(153, 13)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "Capital Gain / Loss Total:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(392, 48)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(196, 13)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "Capital Gain / Loss Non Taxable:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(392, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(169, 13)
        Me.Label15.TabIndex = 24
        Me.Label15.Text = "Capital Gain / Loss Taxable:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(11, 73)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(124, 13)
        Me.Label16.TabIndex = 23
        Me.Label16.Text = "Written Down Value:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(12, 48)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(160, 13)
        Me.Label17.TabIndex = 22
        Me.Label17.Text = "Accumulated Depreciation:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(11, 22)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(69, 13)
        Me.Label18.TabIndex = 21
        Me.Label18.Text = "Total Cost:"
        '
        'grpAssetDetails
        '
        Me.grpAssetDetails.Controls.Add(Me.pnlAssetDetails)
        Me.grpAssetDetails.Location = New System.Drawing.Point(4, 215)
        Me.grpAssetDetails.Name = "grpAssetDetails"
        Me.grpAssetDetails.Size = New System.Drawing.Size(788, 211)
        Me.grpAssetDetails.TabIndex = 1
        Me.grpAssetDetails.TabStop = False
        Me.grpAssetDetails.Text = "Asset Details"
        '
        'pnlAssetDetails
        '
        Me.pnlAssetDetails.AutoScroll = True
        Me.pnlAssetDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAssetDetails.Location = New System.Drawing.Point(3, 17)
        Me.pnlAssetDetails.Name = "pnlAssetDetails"
        Me.pnlAssetDetails.Size = New System.Drawing.Size(782, 191)
        Me.pnlAssetDetails.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnReverse)
        Me.GroupBox3.Controls.Add(Me.btnAddSale)
        Me.GroupBox3.Controls.Add(Me.btnCancel)
        Me.GroupBox3.Controls.Add(Me.btnSell)
        Me.GroupBox3.Controls.Add(Me.trvItems)
        Me.GroupBox3.Location = New System.Drawing.Point(816, 64)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(200, 536)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'btnReverse
        '
        Me.btnReverse.Image = Global.My.Resources.Resources.Symbol_Delete
        Me.btnReverse.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnReverse.Location = New System.Drawing.Point(102, 480)
        Me.btnReverse.Name = "btnReverse"
        Me.btnReverse.Size = New System.Drawing.Size(80, 25)
        Me.btnReverse.TabIndex = 2
        Me.btnReverse.Text = "       Reverse"
        Me.btnReverse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnReverse.Visible = False
        '
        'btnAddSale
        '
        Me.btnAddSale.Image = Global.My.Resources.Resources.Process
        Me.btnAddSale.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddSale.Location = New System.Drawing.Point(14, 442)
        Me.btnAddSale.Name = "btnAddSale"
        Me.btnAddSale.Size = New System.Drawing.Size(80, 25)
        Me.btnAddSale.TabIndex = 3
        Me.btnAddSale.Text = "       Process"
        Me.btnAddSale.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddSale.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.Image = Global.My.Resources.Resources.Symbol_Stop
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(102, 442)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 25)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "       Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Visible = False
        '
        'btnSell
        '
        Me.btnSell.Image = Global.My.Resources.Resources.Symbol_Add
        Me.btnSell.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSell.Location = New System.Drawing.Point(14, 480)
        Me.btnSell.Name = "btnSell"
        Me.btnSell.Size = New System.Drawing.Size(80, 25)
        Me.btnSell.TabIndex = 1
        Me.btnSell.Text = "       Add New"
        Me.btnSell.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSell.Visible = False
        '
        'trvItems
        '
        Me.trvItems.Location = New System.Drawing.Point(8, 16)
        Me.trvItems.Name = "trvItems"
        Me.trvItems.Size = New System.Drawing.Size(184, 408)
        Me.trvItems.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LinkLabel1)
        Me.GroupBox2.Controls.Add(Me.btnSave)
        Me.GroupBox2.Controls.Add(Me.btnExit)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 600)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1008, 64)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'btnSave
        '
        Me.btnSave.Image = Global.My.Resources.Resources.Floppy
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(822, 23)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(80, 25)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "Save"
        '
        'btnExit
        '
        Me.btnExit.Image = Global.My.Resources.Resources.Logout
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(910, 23)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 25)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "Exit"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, -8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1008, 70)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(392, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Asset Classes"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(13, 29)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(144, 13)
        Me.LinkLabel1.TabIndex = 2
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Foreign Exchange Calculator"
        '
        'FrmSellPhysicalStandard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 672)
        Me.Controls.Add(Me.grpMain)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmSellPhysicalStandard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sell Physical Assets"
        Me.grpMain.ResumeLayout(False)
        Me.grpSaleDetails.ResumeLayout(False)
        Me.grpSaleDetails.PerformLayout()
        Me.PnlSaleDetails.ResumeLayout(False)
        Me.PnlSaleDetails.PerformLayout()
        Me.grpSummary.ResumeLayout(False)
        Me.grpSummary.PerformLayout()
        Me.grpAssetDetails.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpMain As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSell As System.Windows.Forms.Button
    Friend WithEvents trvItems As System.Windows.Forms.TreeView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpSaleDetails As System.Windows.Forms.GroupBox
    Friend WithEvents grpSummary As System.Windows.Forms.GroupBox
    Friend WithEvents curTotal As CurrencyBox
    Friend WithEvents curLossNonTaxable As CurrencyBox
    Friend WithEvents curLossTaxable As CurrencyBox
    Friend WithEvents curWDV As CurrencyBox
    Friend WithEvents curAccumulatedDepreciation As CurrencyBox
    Friend WithEvents curTotalCost As CurrencyBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents grpAssetDetails As System.Windows.Forms.GroupBox
    Friend WithEvents pnlAssetDetails As System.Windows.Forms.Panel
    Friend WithEvents btnAddSale As System.Windows.Forms.Button
    Friend WithEvents btnReverse As System.Windows.Forms.Button
    Friend WithEvents ctrAttachments As AttachmentsControl
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents PnlSaleDetails As System.Windows.Forms.Panel
    Friend WithEvents cmbSaleAsset As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents curDifference As CurrencyBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents curTotalAllocated As CurrencyBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbDiscountMethod As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents curTotalToAllocate As CurrencyBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lnkWDVAllocation As System.Windows.Forms.LinkLabel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbCostTaxType As System.Windows.Forms.ComboBox
    Friend WithEvents curSalePrice As CurrencyBox
    Friend WithEvents curCostTaxAmount As CurrencyBox
    Friend WithEvents dteSaleDate As DateControl
    Friend WithEvents curCostSale As CurrencyBox
    Friend WithEvents cmbBankAccount As System.Windows.Forms.ComboBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
End Class
