<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSellFinancialStandard
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents grpMain As System.Windows.Forms.GroupBox
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents trvItems As System.Windows.Forms.TreeView
    Friend WithEvents btnProcess As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnAddNew As System.Windows.Forms.Button
    Friend WithEvents btnReverse As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSellFinancialStandard))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnReverse = New System.Windows.Forms.Button()
        Me.btnAddNew = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnProcess = New System.Windows.Forms.Button()
        Me.trvItems = New System.Windows.Forms.TreeView()
        Me.grpMain = New System.Windows.Forms.GroupBox()
        Me.grpAssetDetails = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.dtxTotalNumberOfUnitsToSell = New DecimalTextBox()
        Me.cbxProfitTotal = New CurrencyBox()
        Me.cbxTaxableTotal = New CurrencyBox()
        Me.cbxNonTaxableTotal = New CurrencyBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.pnlLines = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.pnlSaleDetails = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkSupressWarnings = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbDefaultRule = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblDefRule = New System.Windows.Forms.Label()
        Me.cmbAssetCodes = New System.Windows.Forms.ComboBox()
        Me.ctxCostOfSale = New CurrencyBox()
        Me.dtxNumberOfUnitsSold = New DecimalTextBox()
        Me.cmbTaxTypeOnCost = New System.Windows.Forms.ComboBox()
        Me.cbxSalePrice = New CurrencyBox()
        Me.cmbBankAccount = New System.Windows.Forms.ComboBox()
        Me.dclSaleDate = New DateControl()
        Me.ctxTaxAmountOnCost = New CurrencyBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ctrAttachments = New AttachmentsControl()
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.grpMain.SuspendLayout()
        Me.grpAssetDetails.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.pnlSaleDetails.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.lblHeader)
        Me.GroupBox1.Location = New System.Drawing.Point(8, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1008, 70)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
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
        Me.btnSave.Location = New System.Drawing.Point(834, 24)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(80, 25)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "Save"
        '
        'btnExit
        '
        Me.btnExit.Image = Global.My.Resources.Resources.Logout
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(920, 24)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 25)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "Exit"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnReverse)
        Me.GroupBox3.Controls.Add(Me.btnAddNew)
        Me.GroupBox3.Controls.Add(Me.btnCancel)
        Me.GroupBox3.Controls.Add(Me.btnProcess)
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
        Me.btnReverse.Location = New System.Drawing.Point(112, 464)
        Me.btnReverse.Name = "btnReverse"
        Me.btnReverse.Size = New System.Drawing.Size(80, 25)
        Me.btnReverse.TabIndex = 4
        Me.btnReverse.Text = "       Reverse"
        Me.btnReverse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnReverse, "Click here to reverse the selected sale")
        '
        'btnAddNew
        '
        Me.btnAddNew.Image = Global.My.Resources.Resources.Symbol_Add
        Me.btnAddNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddNew.Location = New System.Drawing.Point(26, 464)
        Me.btnAddNew.Name = "btnAddNew"
        Me.btnAddNew.Size = New System.Drawing.Size(80, 25)
        Me.btnAddNew.TabIndex = 3
        Me.btnAddNew.Text = "       Add New"
        Me.btnAddNew.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnAddNew, "Click here to process a new sale")
        '
        'btnCancel
        '
        Me.btnCancel.Image = Global.My.Resources.Resources.Symbol_Stop
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(112, 432)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 25)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "       Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnCancel, "Click here to cancel processing of this sale")
        '
        'btnProcess
        '
        Me.btnProcess.Image = Global.My.Resources.Resources.Process
        Me.btnProcess.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProcess.Location = New System.Drawing.Point(26, 433)
        Me.btnProcess.Name = "btnProcess"
        Me.btnProcess.Size = New System.Drawing.Size(80, 25)
        Me.btnProcess.TabIndex = 1
        Me.btnProcess.Text = "       Process"
        Me.btnProcess.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnProcess, "Click on this button to process the sale as entered.  You will be asked to confir" & _
                "m the details")
        '
        'trvItems
        '
        Me.trvItems.Location = New System.Drawing.Point(8, 16)
        Me.trvItems.Name = "trvItems"
        Me.trvItems.Size = New System.Drawing.Size(184, 408)
        Me.trvItems.TabIndex = 0
        '
        'grpMain
        '
        Me.grpMain.Controls.Add(Me.grpAssetDetails)
        Me.grpMain.Controls.Add(Me.GroupBox4)
        Me.grpMain.Location = New System.Drawing.Point(8, 64)
        Me.grpMain.Name = "grpMain"
        Me.grpMain.Size = New System.Drawing.Size(800, 536)
        Me.grpMain.TabIndex = 0
        Me.grpMain.TabStop = False
        '
        'grpAssetDetails
        '
        Me.grpAssetDetails.Controls.Add(Me.Label14)
        Me.grpAssetDetails.Controls.Add(Me.Label11)
        Me.grpAssetDetails.Controls.Add(Me.Label10)
        Me.grpAssetDetails.Controls.Add(Me.dtxTotalNumberOfUnitsToSell)
        Me.grpAssetDetails.Controls.Add(Me.cbxProfitTotal)
        Me.grpAssetDetails.Controls.Add(Me.cbxTaxableTotal)
        Me.grpAssetDetails.Controls.Add(Me.cbxNonTaxableTotal)
        Me.grpAssetDetails.Controls.Add(Me.Label9)
        Me.grpAssetDetails.Controls.Add(Me.pnlLines)
        Me.grpAssetDetails.Controls.Add(Me.Label12)
        Me.grpAssetDetails.Controls.Add(Me.Label13)
        Me.grpAssetDetails.Controls.Add(Me.Label15)
        Me.grpAssetDetails.Controls.Add(Me.Label16)
        Me.grpAssetDetails.Controls.Add(Me.Label17)
        Me.grpAssetDetails.Location = New System.Drawing.Point(6, 183)
        Me.grpAssetDetails.Name = "grpAssetDetails"
        Me.grpAssetDetails.Size = New System.Drawing.Size(788, 347)
        Me.grpAssetDetails.TabIndex = 1
        Me.grpAssetDetails.TabStop = False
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
        'dtxTotalNumberOfUnitsToSell
        '
        Me.dtxTotalNumberOfUnitsToSell.DecimalPlaces = 2
        Me.dtxTotalNumberOfUnitsToSell.EnforceDecimalPlaces = False
        Me.dtxTotalNumberOfUnitsToSell.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtxTotalNumberOfUnitsToSell.Location = New System.Drawing.Point(286, 323)
        Me.dtxTotalNumberOfUnitsToSell.Name = "dtxTotalNumberOfUnitsToSell"
        Me.dtxTotalNumberOfUnitsToSell.ReadOnly = True
        Me.dtxTotalNumberOfUnitsToSell.Size = New System.Drawing.Size(87, 21)
        Me.dtxTotalNumberOfUnitsToSell.TabIndex = 1
        Me.dtxTotalNumberOfUnitsToSell.Text = "0.00"
        Me.dtxTotalNumberOfUnitsToSell.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbxProfitTotal
        '
        Me.cbxProfitTotal.DecimalPlaces = 2
        Me.cbxProfitTotal.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxProfitTotal.EnforceDecimalPlaces = False
        Me.cbxProfitTotal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxProfitTotal.Location = New System.Drawing.Point(375, 323)
        Me.cbxProfitTotal.Name = "cbxProfitTotal"
        Me.cbxProfitTotal.ReadOnly = True
        Me.cbxProfitTotal.Size = New System.Drawing.Size(97, 21)
        Me.cbxProfitTotal.TabIndex = 2
        Me.cbxProfitTotal.Text = "$ 0.00"
        Me.cbxProfitTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbxTaxableTotal
        '
        Me.cbxTaxableTotal.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.cbxTaxableTotal.DecimalPlaces = 2
        Me.cbxTaxableTotal.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxTaxableTotal.EnforceDecimalPlaces = False
        Me.cbxTaxableTotal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxTaxableTotal.Location = New System.Drawing.Point(573, 323)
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
        Me.cbxNonTaxableTotal.Location = New System.Drawing.Point(671, 323)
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
        Me.pnlLines.Size = New System.Drawing.Size(786, 283)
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
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.pnlSaleDetails)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.ctrAttachments)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 16)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(788, 161)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        'pnlSaleDetails
        '
        Me.pnlSaleDetails.Controls.Add(Me.Label1)
        Me.pnlSaleDetails.Controls.Add(Me.Label2)
        Me.pnlSaleDetails.Controls.Add(Me.chkSupressWarnings)
        Me.pnlSaleDetails.Controls.Add(Me.Label3)
        Me.pnlSaleDetails.Controls.Add(Me.cmbDefaultRule)
        Me.pnlSaleDetails.Controls.Add(Me.Label4)
        Me.pnlSaleDetails.Controls.Add(Me.lblDefRule)
        Me.pnlSaleDetails.Controls.Add(Me.cmbAssetCodes)
        Me.pnlSaleDetails.Controls.Add(Me.ctxCostOfSale)
        Me.pnlSaleDetails.Controls.Add(Me.dtxNumberOfUnitsSold)
        Me.pnlSaleDetails.Controls.Add(Me.cmbTaxTypeOnCost)
        Me.pnlSaleDetails.Controls.Add(Me.cbxSalePrice)
        Me.pnlSaleDetails.Controls.Add(Me.cmbBankAccount)
        Me.pnlSaleDetails.Controls.Add(Me.dclSaleDate)
        Me.pnlSaleDetails.Controls.Add(Me.ctxTaxAmountOnCost)
        Me.pnlSaleDetails.Controls.Add(Me.Label5)
        Me.pnlSaleDetails.Controls.Add(Me.Label8)
        Me.pnlSaleDetails.Controls.Add(Me.Label6)
        Me.pnlSaleDetails.Controls.Add(Me.Label7)
        Me.pnlSaleDetails.Location = New System.Drawing.Point(7, 12)
        Me.pnlSaleDetails.Name = "pnlSaleDetails"
        Me.pnlSaleDetails.Size = New System.Drawing.Size(505, 147)
        Me.pnlSaleDetails.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(5, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Selling:  *"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(5, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 24)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Number of Units:  *"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkSupressWarnings
        '
        Me.chkSupressWarnings.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSupressWarnings.Location = New System.Drawing.Point(3, 127)
        Me.chkSupressWarnings.Name = "chkSupressWarnings"
        Me.chkSupressWarnings.Size = New System.Drawing.Size(131, 17)
        Me.chkSupressWarnings.TabIndex = 5
        Me.chkSupressWarnings.Text = "Suppress Warnings"
        Me.ToolTip1.SetToolTip(Me.chkSupressWarnings, "Check this box to supress all warnings caused by rule selection")
        Me.chkSupressWarnings.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(5, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(113, 24)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Sale Price per Unit:  *"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbDefaultRule
        '
        Me.cmbDefaultRule.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDefaultRule.DropDownWidth = 200
        Me.cmbDefaultRule.FormattingEnabled = True
        Me.cmbDefaultRule.Location = New System.Drawing.Point(120, 103)
        Me.cmbDefaultRule.Name = "cmbDefaultRule"
        Me.cmbDefaultRule.Size = New System.Drawing.Size(121, 21)
        Me.cmbDefaultRule.Sorted = True
        Me.cmbDefaultRule.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(5, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 24)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Sale Date:  *"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDefRule
        '
        Me.lblDefRule.Location = New System.Drawing.Point(4, 100)
        Me.lblDefRule.Name = "lblDefRule"
        Me.lblDefRule.Size = New System.Drawing.Size(95, 24)
        Me.lblDefRule.TabIndex = 12
        Me.lblDefRule.Text = "Default Rule:"
        Me.lblDefRule.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbAssetCodes
        '
        Me.cmbAssetCodes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAssetCodes.FormattingEnabled = True
        Me.cmbAssetCodes.Location = New System.Drawing.Point(120, 4)
        Me.cmbAssetCodes.Name = "cmbAssetCodes"
        Me.cmbAssetCodes.Size = New System.Drawing.Size(121, 21)
        Me.cmbAssetCodes.Sorted = True
        Me.cmbAssetCodes.TabIndex = 0
        '
        'ctxCostOfSale
        '
        Me.ctxCostOfSale.DecimalPlaces = 2
        Me.ctxCostOfSale.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ctxCostOfSale.EnforceDecimalPlaces = False
        Me.ctxCostOfSale.Location = New System.Drawing.Point(378, 7)
        Me.ctxCostOfSale.Name = "ctxCostOfSale"
        Me.ctxCostOfSale.Size = New System.Drawing.Size(121, 21)
        Me.ctxCostOfSale.TabIndex = 6
        Me.ctxCostOfSale.Text = "$ 0.00"
        Me.ctxCostOfSale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dtxNumberOfUnitsSold
        '
        Me.dtxNumberOfUnitsSold.DecimalPlaces = 2
        Me.dtxNumberOfUnitsSold.EnforceDecimalPlaces = False
        Me.dtxNumberOfUnitsSold.Location = New System.Drawing.Point(120, 28)
        Me.dtxNumberOfUnitsSold.Name = "dtxNumberOfUnitsSold"
        Me.dtxNumberOfUnitsSold.Size = New System.Drawing.Size(121, 21)
        Me.dtxNumberOfUnitsSold.TabIndex = 1
        Me.dtxNumberOfUnitsSold.Text = "0.00"
        Me.dtxNumberOfUnitsSold.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbTaxTypeOnCost
        '
        Me.cmbTaxTypeOnCost.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTaxTypeOnCost.FormattingEnabled = True
        Me.cmbTaxTypeOnCost.Location = New System.Drawing.Point(378, 31)
        Me.cmbTaxTypeOnCost.Name = "cmbTaxTypeOnCost"
        Me.cmbTaxTypeOnCost.Size = New System.Drawing.Size(121, 21)
        Me.cmbTaxTypeOnCost.TabIndex = 7
        '
        'cbxSalePrice
        '
        Me.cbxSalePrice.DecimalPlaces = 2
        Me.cbxSalePrice.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxSalePrice.EnforceDecimalPlaces = False
        Me.cbxSalePrice.Location = New System.Drawing.Point(120, 52)
        Me.cbxSalePrice.Name = "cbxSalePrice"
        Me.cbxSalePrice.Size = New System.Drawing.Size(121, 21)
        Me.cbxSalePrice.TabIndex = 2
        Me.cbxSalePrice.Text = "$ 0.00"
        Me.cbxSalePrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbBankAccount
        '
        Me.cmbBankAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBankAccount.DropDownWidth = 200
        Me.cmbBankAccount.FormattingEnabled = True
        Me.cmbBankAccount.Location = New System.Drawing.Point(378, 103)
        Me.cmbBankAccount.Name = "cmbBankAccount"
        Me.cmbBankAccount.Size = New System.Drawing.Size(121, 21)
        Me.cmbBankAccount.TabIndex = 9
        '
        'dclSaleDate
        '
        Me.dclSaleDate.DateValue = New Date(CType(0, Long))
        Me.dclSaleDate.Location = New System.Drawing.Point(121, 76)
        Me.dclSaleDate.Name = "dclSaleDate"
        Me.dclSaleDate.ReadOnly = False
        Me.dclSaleDate.SeparatorCharacter = "/"
        Me.dclSaleDate.Size = New System.Drawing.Size(128, 24)
        Me.dclSaleDate.TabIndex = 3
        Me.dclSaleDate.ToolTipText = ""
        '
        'ctxTaxAmountOnCost
        '
        Me.ctxTaxAmountOnCost.DecimalPlaces = 2
        Me.ctxTaxAmountOnCost.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ctxTaxAmountOnCost.EnforceDecimalPlaces = False
        Me.ctxTaxAmountOnCost.Location = New System.Drawing.Point(378, 55)
        Me.ctxTaxAmountOnCost.Name = "ctxTaxAmountOnCost"
        Me.ctxTaxAmountOnCost.Size = New System.Drawing.Size(121, 21)
        Me.ctxTaxAmountOnCost.TabIndex = 8
        Me.ctxTaxAmountOnCost.Text = "$ 0.00"
        Me.ctxTaxAmountOnCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(249, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(133, 24)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Cost of Sale (excl Tax):"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(249, 103)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(133, 24)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Bank Account to Use:  *"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(249, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 24)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Tax Type on Cost:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(249, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 24)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Tax Amount:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(519, 22)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(72, 13)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "Attachments:"
        '
        'ctrAttachments
        '
        Me.ctrAttachments.Location = New System.Drawing.Point(522, 41)
        Me.ctrAttachments.Name = "ctrAttachments"
        Me.ctrAttachments.Size = New System.Drawing.Size(246, 116)
        Me.ctrAttachments.TabIndex = 10
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(13, 30)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(144, 13)
        Me.LinkLabel1.TabIndex = 14
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Foreign Exchange Calculator"
        '
        'FrmSellFinancialStandard
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(1024, 666)
        Me.Controls.Add(Me.grpMain)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmSellFinancialStandard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Selling"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.grpMain.ResumeLayout(False)
        Me.grpAssetDetails.ResumeLayout(False)
        Me.grpAssetDetails.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.pnlSaleDetails.ResumeLayout(False)
        Me.pnlSaleDetails.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ctxCostOfSale As CurrencyBox
    Friend WithEvents cmbTaxTypeOnCost As System.Windows.Forms.ComboBox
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
    Friend WithEvents grpAssetDetails As System.Windows.Forms.GroupBox
    Friend WithEvents pnlLines As System.Windows.Forms.Panel
    Private strAssetClassNumber As String
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dtxTotalNumberOfUnitsToSell As DecimalTextBox
    Friend WithEvents cbxProfitTotal As CurrencyBox
    Friend WithEvents cbxTaxableTotal As CurrencyBox
    Friend WithEvents cbxNonTaxableTotal As CurrencyBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmbDefaultRule As System.Windows.Forms.ComboBox
    Friend WithEvents lblDefRule As System.Windows.Forms.Label
    Friend WithEvents chkSupressWarnings As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As ManageInvestToolTip
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ctrAttachments As AttachmentsControl
    Friend WithEvents pnlSaleDetails As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
End Class
