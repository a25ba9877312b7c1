Partial Class FrmAddManageFixedIncome
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAddManageFixedIncome))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblAssetDisplay = New System.Windows.Forms.Label
        Me.lblHeader = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.LnkAddMore = New System.Windows.Forms.LinkLabel
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnCloseShortPosition = New System.Windows.Forms.Button
        Me.btnRemove = New System.Windows.Forms.Button
        Me.btnAddNew = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.trvItems = New System.Windows.Forms.TreeView
        Me.tbcMain = New System.Windows.Forms.TabControl
        Me.tbpMain = New System.Windows.Forms.TabPage
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.ctrAttachments = New AttachmentsControl
        Me.Label27 = New System.Windows.Forms.Label
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.aclAccruedIncome = New AccountLine
        Me.Label41 = New System.Windows.Forms.Label
        Me.ctxAcrruedIncomeBought = New CurrencyBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.cbxFaceValue = New CurrencyBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.cbxTaxAmountOnPurchase = New CurrencyBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.cmbTaxOnPurchasePrice = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.cmbBankAccount = New System.Windows.Forms.ComboBox
        Me.lblBank = New System.Windows.Forms.Label
        Me.cmbTransactionToGenerate = New System.Windows.Forms.ComboBox
        Me.lblTrans = New System.Windows.Forms.Label
        Me.cbxCapitalisedCost = New CurrencyBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.cbxTaxPaid = New CurrencyBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.cmbTaxOnBrokerage = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.cbxBrokerage = New CurrencyBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.dtxNumberOfUnits = New DecimalTextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.cbxCostPerUnit = New CurrencyBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtTotal = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.pnlAssetAllocation = New System.Windows.Forms.Panel
        Me.Label11 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.dtxCouponRate = New DecimalTextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.dtxYieldToMaturity = New DecimalTextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.dtxPaymentInterval = New DecimalTextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.dteFirstCoupon = New DateControl
        Me.Label34 = New System.Windows.Forms.Label
        Me.dteMaturity = New DateControl
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtDisplayedAs = New System.Windows.Forms.TextBox
        Me.txtName = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.dtePurchase = New DateControl
        Me.txtShortname = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.txtISIN = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbExchanges = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtCUISP = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.tbpAdditional = New System.Windows.Forms.TabPage
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.grpRevaluations = New System.Windows.Forms.GroupBox
        Me.txtRevalHistory = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.grpShortPositionClosings = New System.Windows.Forms.GroupBox
        Me.lnkCloseShortPosition = New System.Windows.Forms.LinkLabel
        Me.Label30 = New System.Windows.Forms.Label
        Me.pnlShortPositionClosures = New System.Windows.Forms.Panel
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.txtOwnershipTableTotal = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.pnlOwnershipTable = New System.Windows.Forms.Panel
        Me.Label31 = New System.Windows.Forms.Label
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.pnlOwnership = New System.Windows.Forms.Panel
        Me.Label28 = New System.Windows.Forms.Label
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.lblUserDefInfo = New System.Windows.Forms.Label
        Me.pnlUserDefined = New System.Windows.Forms.Panel
        Me.Label21 = New System.Windows.Forms.Label
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.bclAdvisor = New BusinessCardLine
        Me.bclBroker = New BusinessCardLine
        Me.bclFundManager = New BusinessCardLine
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.dteLoadEnd = New DateControl
        Me.Label2 = New System.Windows.Forms.Label
        Me.dteLoadStart = New DateControl
        Me.cmdLoadGraph = New System.Windows.Forms.Button
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.tbcMain.SuspendLayout()
        Me.tbpMain.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.tbpAdditional.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.grpRevaluations.SuspendLayout()
        Me.grpShortPositionClosings.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.lblAssetDisplay)
        Me.GroupBox1.Controls.Add(Me.lblHeader)
        Me.GroupBox1.Location = New System.Drawing.Point(8, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1008, 70)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'lblAssetDisplay
        '
        Me.lblAssetDisplay.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAssetDisplay.Location = New System.Drawing.Point(712, 32)
        Me.lblAssetDisplay.Name = "lblAssetDisplay"
        Me.lblAssetDisplay.Size = New System.Drawing.Size(280, 23)
        Me.lblAssetDisplay.TabIndex = 1
        Me.lblAssetDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHeader
        '
        Me.lblHeader.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader.Location = New System.Drawing.Point(16, 32)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(520, 23)
        Me.lblHeader.TabIndex = 0
        Me.lblHeader.Text = "Add / Manage Financial Assets"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LnkAddMore)
        Me.GroupBox2.Controls.Add(Me.LinkLabel1)
        Me.GroupBox2.Controls.Add(Me.btnSave)
        Me.GroupBox2.Controls.Add(Me.btnExit)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 600)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1008, 64)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'LnkAddMore
        '
        Me.LnkAddMore.AutoSize = True
        Me.LnkAddMore.Location = New System.Drawing.Point(180, 30)
        Me.LnkAddMore.Name = "LnkAddMore"
        Me.LnkAddMore.Size = New System.Drawing.Size(0, 13)
        Me.LnkAddMore.TabIndex = 3
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(20, 30)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(144, 13)
        Me.LinkLabel1.TabIndex = 2
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Foreign Exchange Calculator"
        '
        'btnSave
        '
        Me.btnSave.Image = Global.My.Resources.Resources.Floppy
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(832, 24)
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
        Me.GroupBox3.Controls.Add(Me.btnCloseShortPosition)
        Me.GroupBox3.Controls.Add(Me.btnRemove)
        Me.GroupBox3.Controls.Add(Me.btnAddNew)
        Me.GroupBox3.Controls.Add(Me.btnCancel)
        Me.GroupBox3.Controls.Add(Me.btnAdd)
        Me.GroupBox3.Controls.Add(Me.trvItems)
        Me.GroupBox3.Location = New System.Drawing.Point(816, 64)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(200, 536)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'btnCloseShortPosition
        '
        Me.btnCloseShortPosition.Image = Global.My.Resources.Resources.Clipboard_Check
        Me.btnCloseShortPosition.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCloseShortPosition.Location = New System.Drawing.Point(24, 495)
        Me.btnCloseShortPosition.Name = "btnCloseShortPosition"
        Me.btnCloseShortPosition.Size = New System.Drawing.Size(168, 25)
        Me.btnCloseShortPosition.TabIndex = 2
        Me.btnCloseShortPosition.Text = "Close Short Position"
        Me.ToolTip1.SetToolTip(Me.btnCloseShortPosition, "Click here to close some or all of the selected short position")
        Me.btnCloseShortPosition.Visible = False
        '
        'btnRemove
        '
        Me.btnRemove.Image = Global.My.Resources.Resources.Symbol_Delete
        Me.btnRemove.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRemove.Location = New System.Drawing.Point(112, 464)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(80, 25)
        Me.btnRemove.TabIndex = 4
        Me.btnRemove.Text = "       Remove"
        Me.btnRemove.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAddNew
        '
        Me.btnAddNew.Image = Global.My.Resources.Resources.Symbol_Add
        Me.btnAddNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddNew.Location = New System.Drawing.Point(24, 464)
        Me.btnAddNew.Name = "btnAddNew"
        Me.btnAddNew.Size = New System.Drawing.Size(80, 25)
        Me.btnAddNew.TabIndex = 3
        Me.btnAddNew.Text = "       Add New"
        Me.btnAddNew.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        '
        'btnAdd
        '
        Me.btnAdd.Image = Global.My.Resources.Resources.Symbol_Check
        Me.btnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdd.Location = New System.Drawing.Point(24, 432)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(80, 25)
        Me.btnAdd.TabIndex = 1
        Me.btnAdd.Text = "       Add"
        Me.btnAdd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'trvItems
        '
        Me.trvItems.Location = New System.Drawing.Point(8, 16)
        Me.trvItems.Name = "trvItems"
        Me.trvItems.Size = New System.Drawing.Size(184, 408)
        Me.trvItems.Sorted = True
        Me.trvItems.TabIndex = 0
        '
        'tbcMain
        '
        Me.tbcMain.Controls.Add(Me.tbpMain)
        Me.tbcMain.Controls.Add(Me.tbpAdditional)
        Me.tbcMain.Location = New System.Drawing.Point(8, 64)
        Me.tbcMain.Name = "tbcMain"
        Me.tbcMain.SelectedIndex = 0
        Me.tbcMain.Size = New System.Drawing.Size(800, 536)
        Me.tbcMain.TabIndex = 0
        '
        'tbpMain
        '
        Me.tbpMain.BackColor = System.Drawing.Color.Transparent
        Me.tbpMain.Controls.Add(Me.GroupBox7)
        Me.tbpMain.Location = New System.Drawing.Point(4, 22)
        Me.tbpMain.Name = "tbpMain"
        Me.tbpMain.Size = New System.Drawing.Size(792, 510)
        Me.tbpMain.TabIndex = 0
        Me.tbpMain.Text = "Main"
        Me.tbpMain.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox7.Controls.Add(Me.GroupBox13)
        Me.GroupBox7.Controls.Add(Me.GroupBox8)
        Me.GroupBox7.Controls.Add(Me.GroupBox6)
        Me.GroupBox7.Controls.Add(Me.GroupBox5)
        Me.GroupBox7.Controls.Add(Me.GroupBox4)
        Me.GroupBox7.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(792, 504)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.ctrAttachments)
        Me.GroupBox13.Controls.Add(Me.Label27)
        Me.GroupBox13.Location = New System.Drawing.Point(400, 351)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(384, 145)
        Me.GroupBox13.TabIndex = 4
        Me.GroupBox13.TabStop = False
        '
        'ctrAttachments
        '
        Me.ctrAttachments.Location = New System.Drawing.Point(6, 33)
        Me.ctrAttachments.Name = "ctrAttachments"
        Me.ctrAttachments.Size = New System.Drawing.Size(368, 106)
        Me.ctrAttachments.TabIndex = 0
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(6, 12)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(136, 23)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "Attachments:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.aclAccruedIncome)
        Me.GroupBox8.Controls.Add(Me.Label41)
        Me.GroupBox8.Controls.Add(Me.ctxAcrruedIncomeBought)
        Me.GroupBox8.Controls.Add(Me.Label38)
        Me.GroupBox8.Controls.Add(Me.cbxFaceValue)
        Me.GroupBox8.Controls.Add(Me.Label37)
        Me.GroupBox8.Controls.Add(Me.cbxTaxAmountOnPurchase)
        Me.GroupBox8.Controls.Add(Me.Label24)
        Me.GroupBox8.Controls.Add(Me.cmbTaxOnPurchasePrice)
        Me.GroupBox8.Controls.Add(Me.Label23)
        Me.GroupBox8.Controls.Add(Me.cmbBankAccount)
        Me.GroupBox8.Controls.Add(Me.lblBank)
        Me.GroupBox8.Controls.Add(Me.cmbTransactionToGenerate)
        Me.GroupBox8.Controls.Add(Me.lblTrans)
        Me.GroupBox8.Controls.Add(Me.cbxCapitalisedCost)
        Me.GroupBox8.Controls.Add(Me.Label18)
        Me.GroupBox8.Controls.Add(Me.cbxTaxPaid)
        Me.GroupBox8.Controls.Add(Me.Label17)
        Me.GroupBox8.Controls.Add(Me.cmbTaxOnBrokerage)
        Me.GroupBox8.Controls.Add(Me.Label16)
        Me.GroupBox8.Controls.Add(Me.cbxBrokerage)
        Me.GroupBox8.Controls.Add(Me.Label14)
        Me.GroupBox8.Controls.Add(Me.dtxNumberOfUnits)
        Me.GroupBox8.Controls.Add(Me.Label13)
        Me.GroupBox8.Controls.Add(Me.cbxCostPerUnit)
        Me.GroupBox8.Controls.Add(Me.Label15)
        Me.GroupBox8.Location = New System.Drawing.Point(400, 8)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(384, 342)
        Me.GroupBox8.TabIndex = 3
        Me.GroupBox8.TabStop = False
        '
        'aclAccruedIncome
        '
        Me.aclAccruedIncome.Account = Nothing
        Me.aclAccruedIncome.AccountNumber = ""
        Me.aclAccruedIncome.Filter = Global.AccountPickerFilter.Asset
        Me.aclAccruedIncome.Location = New System.Drawing.Point(152, 236)
        Me.aclAccruedIncome.Name = "aclAccruedIncome"
        Me.aclAccruedIncome.Size = New System.Drawing.Size(221, 24)
        Me.aclAccruedIncome.TabIndex = 9
        Me.aclAccruedIncome.ToolTip_Browse = ""
        Me.aclAccruedIncome.ToolTip_TextBox = ""
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(8, 235)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(149, 23)
        Me.Label41.TabIndex = 28
        Me.Label41.Text = "Account for Accrued Income:"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ctxAcrruedIncomeBought
        '
        Me.ctxAcrruedIncomeBought.DecimalPlaces = 2
        Me.ctxAcrruedIncomeBought.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ctxAcrruedIncomeBought.EnforceDecimalPlaces = False
        Me.ctxAcrruedIncomeBought.Location = New System.Drawing.Point(152, 212)
        Me.ctxAcrruedIncomeBought.Name = "ctxAcrruedIncomeBought"
        Me.ctxAcrruedIncomeBought.Size = New System.Drawing.Size(168, 21)
        Me.ctxAcrruedIncomeBought.TabIndex = 8
        Me.ctxAcrruedIncomeBought.Text = "$ 0.00"
        Me.ctxAcrruedIncomeBought.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(8, 211)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(136, 23)
        Me.Label38.TabIndex = 27
        Me.Label38.Text = "Accrued Income Bought:"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxFaceValue
        '
        Me.cbxFaceValue.DecimalPlaces = 6
        Me.cbxFaceValue.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxFaceValue.EnforceDecimalPlaces = False
        Me.cbxFaceValue.Location = New System.Drawing.Point(152, 13)
        Me.cbxFaceValue.Name = "cbxFaceValue"
        Me.cbxFaceValue.Size = New System.Drawing.Size(168, 21)
        Me.cbxFaceValue.TabIndex = 0
        Me.cbxFaceValue.Text = "$ 0.00"
        Me.cbxFaceValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(8, 13)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(100, 23)
        Me.Label37.TabIndex = 24
        Me.Label37.Text = "Face Value:  *"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxTaxAmountOnPurchase
        '
        Me.cbxTaxAmountOnPurchase.DecimalPlaces = 2
        Me.cbxTaxAmountOnPurchase.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxTaxAmountOnPurchase.EnforceDecimalPlaces = False
        Me.cbxTaxAmountOnPurchase.Location = New System.Drawing.Point(152, 109)
        Me.cbxTaxAmountOnPurchase.Name = "cbxTaxAmountOnPurchase"
        Me.cbxTaxAmountOnPurchase.Size = New System.Drawing.Size(168, 21)
        Me.cbxTaxAmountOnPurchase.TabIndex = 4
        Me.cbxTaxAmountOnPurchase.Text = "$ 0.00"
        Me.cbxTaxAmountOnPurchase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(8, 109)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(138, 23)
        Me.Label24.TabIndex = 23
        Me.Label24.Text = "Tax Paid on Purchase:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbTaxOnPurchasePrice
        '
        Me.cmbTaxOnPurchasePrice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTaxOnPurchasePrice.Location = New System.Drawing.Point(152, 85)
        Me.cmbTaxOnPurchasePrice.Name = "cmbTaxOnPurchasePrice"
        Me.cmbTaxOnPurchasePrice.Size = New System.Drawing.Size(168, 21)
        Me.cmbTaxOnPurchasePrice.TabIndex = 3
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 85)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(124, 23)
        Me.Label23.TabIndex = 22
        Me.Label23.Text = "Tax On Purchase Price:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbBankAccount
        '
        Me.cmbBankAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBankAccount.Location = New System.Drawing.Point(152, 315)
        Me.cmbBankAccount.Name = "cmbBankAccount"
        Me.cmbBankAccount.Size = New System.Drawing.Size(168, 21)
        Me.cmbBankAccount.TabIndex = 12
        '
        'lblBank
        '
        Me.lblBank.Location = New System.Drawing.Point(8, 315)
        Me.lblBank.Name = "lblBank"
        Me.lblBank.Size = New System.Drawing.Size(100, 23)
        Me.lblBank.TabIndex = 18
        Me.lblBank.Text = "Bank Account:"
        Me.lblBank.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbTransactionToGenerate
        '
        Me.cmbTransactionToGenerate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTransactionToGenerate.Location = New System.Drawing.Point(152, 291)
        Me.cmbTransactionToGenerate.Name = "cmbTransactionToGenerate"
        Me.cmbTransactionToGenerate.Size = New System.Drawing.Size(168, 21)
        Me.cmbTransactionToGenerate.TabIndex = 11
        '
        'lblTrans
        '
        Me.lblTrans.Location = New System.Drawing.Point(8, 291)
        Me.lblTrans.Name = "lblTrans"
        Me.lblTrans.Size = New System.Drawing.Size(160, 23)
        Me.lblTrans.TabIndex = 16
        Me.lblTrans.Text = "Transaction To Generate:"
        Me.lblTrans.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxCapitalisedCost
        '
        Me.cbxCapitalisedCost.DecimalPlaces = 2
        Me.cbxCapitalisedCost.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxCapitalisedCost.EnforceDecimalPlaces = False
        Me.cbxCapitalisedCost.Location = New System.Drawing.Point(152, 267)
        Me.cbxCapitalisedCost.Name = "cbxCapitalisedCost"
        Me.cbxCapitalisedCost.ReadOnly = True
        Me.cbxCapitalisedCost.Size = New System.Drawing.Size(168, 21)
        Me.cbxCapitalisedCost.TabIndex = 10
        Me.cbxCapitalisedCost.Text = "$ 0.00"
        Me.cbxCapitalisedCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 265)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(100, 23)
        Me.Label18.TabIndex = 14
        Me.Label18.Text = "Capitalised Cost:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxTaxPaid
        '
        Me.cbxTaxPaid.DecimalPlaces = 2
        Me.cbxTaxPaid.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxTaxPaid.EnforceDecimalPlaces = False
        Me.cbxTaxPaid.Location = New System.Drawing.Point(152, 184)
        Me.cbxTaxPaid.Name = "cbxTaxPaid"
        Me.cbxTaxPaid.Size = New System.Drawing.Size(168, 21)
        Me.cbxTaxPaid.TabIndex = 7
        Me.cbxTaxPaid.Text = "$ 0.00"
        Me.cbxTaxPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 184)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(138, 23)
        Me.Label17.TabIndex = 12
        Me.Label17.Text = "Tax Paid on Brokerage:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbTaxOnBrokerage
        '
        Me.cmbTaxOnBrokerage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTaxOnBrokerage.Location = New System.Drawing.Point(152, 160)
        Me.cmbTaxOnBrokerage.Name = "cmbTaxOnBrokerage"
        Me.cmbTaxOnBrokerage.Size = New System.Drawing.Size(168, 21)
        Me.cmbTaxOnBrokerage.TabIndex = 6
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 160)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(100, 23)
        Me.Label16.TabIndex = 10
        Me.Label16.Text = "Tax On Brokerage:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxBrokerage
        '
        Me.cbxBrokerage.DecimalPlaces = 2
        Me.cbxBrokerage.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxBrokerage.EnforceDecimalPlaces = False
        Me.cbxBrokerage.Location = New System.Drawing.Point(152, 136)
        Me.cbxBrokerage.Name = "cbxBrokerage"
        Me.cbxBrokerage.Size = New System.Drawing.Size(168, 21)
        Me.cbxBrokerage.TabIndex = 5
        Me.cbxBrokerage.Text = "$ 0.00"
        Me.cbxBrokerage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 136)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(100, 23)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "Brokerage:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtxNumberOfUnits
        '
        Me.dtxNumberOfUnits.DecimalPlaces = 6
        Me.dtxNumberOfUnits.EnforceDecimalPlaces = False
        Me.dtxNumberOfUnits.Location = New System.Drawing.Point(152, 61)
        Me.dtxNumberOfUnits.Name = "dtxNumberOfUnits"
        Me.dtxNumberOfUnits.Size = New System.Drawing.Size(168, 21)
        Me.dtxNumberOfUnits.TabIndex = 2
        Me.dtxNumberOfUnits.Text = "0.000000"
        Me.dtxNumberOfUnits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 61)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(100, 23)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "Number of Units:  *"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxCostPerUnit
        '
        Me.cbxCostPerUnit.DecimalPlaces = 6
        Me.cbxCostPerUnit.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxCostPerUnit.EnforceDecimalPlaces = False
        Me.cbxCostPerUnit.Location = New System.Drawing.Point(152, 37)
        Me.cbxCostPerUnit.Name = "cbxCostPerUnit"
        Me.cbxCostPerUnit.Size = New System.Drawing.Size(168, 21)
        Me.cbxCostPerUnit.TabIndex = 1
        Me.cbxCostPerUnit.Text = "$ 0.00"
        Me.cbxCostPerUnit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 37)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(100, 23)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Cost Per Unit:  *"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label1)
        Me.GroupBox6.Controls.Add(Me.txtTotal)
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Controls.Add(Me.pnlAssetAllocation)
        Me.GroupBox6.Controls.Add(Me.Label11)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 325)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(384, 171)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(288, 143)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 23)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "%"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtTotal
        '
        Me.txtTotal.Location = New System.Drawing.Point(224, 146)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(56, 21)
        Me.txtTotal.TabIndex = 1
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(56, 144)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 23)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Total:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlAssetAllocation
        '
        Me.pnlAssetAllocation.AutoScroll = True
        Me.pnlAssetAllocation.Location = New System.Drawing.Point(8, 26)
        Me.pnlAssetAllocation.Name = "pnlAssetAllocation"
        Me.pnlAssetAllocation.Size = New System.Drawing.Size(344, 116)
        Me.pnlAssetAllocation.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 10)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 15)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Asset Allocation:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Controls.Add(Me.dtxCouponRate)
        Me.GroupBox5.Controls.Add(Me.Label26)
        Me.GroupBox5.Controls.Add(Me.Label39)
        Me.GroupBox5.Controls.Add(Me.dtxYieldToMaturity)
        Me.GroupBox5.Controls.Add(Me.Label40)
        Me.GroupBox5.Controls.Add(Me.Label36)
        Me.GroupBox5.Controls.Add(Me.dtxPaymentInterval)
        Me.GroupBox5.Controls.Add(Me.Label35)
        Me.GroupBox5.Controls.Add(Me.dteFirstCoupon)
        Me.GroupBox5.Controls.Add(Me.Label34)
        Me.GroupBox5.Controls.Add(Me.dteMaturity)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.txtDisplayedAs)
        Me.GroupBox5.Controls.Add(Me.txtName)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.dtePurchase)
        Me.GroupBox5.Controls.Add(Me.txtShortname)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 95)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(384, 230)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(226, 157)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(102, 20)
        Me.Label25.TabIndex = 22
        Me.Label25.Text = "%"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtxCouponRate
        '
        Me.dtxCouponRate.DecimalPlaces = 6
        Me.dtxCouponRate.EnforceDecimalPlaces = False
        Me.dtxCouponRate.Location = New System.Drawing.Point(112, 158)
        Me.dtxCouponRate.Name = "dtxCouponRate"
        Me.dtxCouponRate.Size = New System.Drawing.Size(113, 21)
        Me.dtxCouponRate.TabIndex = 6
        Me.dtxCouponRate.Text = "0.000000"
        Me.dtxCouponRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(6, 156)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(102, 20)
        Me.Label26.TabIndex = 21
        Me.Label26.Text = "Coupon rate: *"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(227, 206)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(102, 20)
        Me.Label39.TabIndex = 19
        Me.Label39.Text = "%"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtxYieldToMaturity
        '
        Me.dtxYieldToMaturity.DecimalPlaces = 6
        Me.dtxYieldToMaturity.EnforceDecimalPlaces = False
        Me.dtxYieldToMaturity.Location = New System.Drawing.Point(112, 206)
        Me.dtxYieldToMaturity.Name = "dtxYieldToMaturity"
        Me.dtxYieldToMaturity.Size = New System.Drawing.Size(113, 21)
        Me.dtxYieldToMaturity.TabIndex = 8
        Me.dtxYieldToMaturity.Text = "0.000000"
        Me.dtxYieldToMaturity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(7, 204)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(102, 20)
        Me.Label40.TabIndex = 18
        Me.Label40.Text = "Yield to Maturity:*"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(227, 183)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(102, 20)
        Me.Label36.TabIndex = 16
        Me.Label36.Text = "months"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtxPaymentInterval
        '
        Me.dtxPaymentInterval.DecimalPlaces = 2
        Me.dtxPaymentInterval.EnforceDecimalPlaces = False
        Me.dtxPaymentInterval.Location = New System.Drawing.Point(112, 182)
        Me.dtxPaymentInterval.Name = "dtxPaymentInterval"
        Me.dtxPaymentInterval.Size = New System.Drawing.Size(113, 21)
        Me.dtxPaymentInterval.TabIndex = 7
        Me.dtxPaymentInterval.Text = "0.00"
        Me.dtxPaymentInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(7, 180)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(102, 20)
        Me.Label35.TabIndex = 15
        Me.Label35.Text = "Payment Interval:*"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dteFirstCoupon
        '
        Me.dteFirstCoupon.DateValue = New Date(CType(0, Long))
        Me.dteFirstCoupon.Location = New System.Drawing.Point(112, 135)
        Me.dteFirstCoupon.Name = "dteFirstCoupon"
        Me.dteFirstCoupon.ReadOnly = False
        Me.dteFirstCoupon.SeparatorCharacter = "/"
        Me.dteFirstCoupon.Size = New System.Drawing.Size(128, 24)
        Me.dteFirstCoupon.TabIndex = 5
        Me.dteFirstCoupon.ToolTipText = ""
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(7, 133)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(100, 23)
        Me.Label34.TabIndex = 12
        Me.Label34.Text = "First Coupon:  *"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dteMaturity
        '
        Me.dteMaturity.DateValue = New Date(CType(0, Long))
        Me.dteMaturity.Location = New System.Drawing.Point(112, 111)
        Me.dteMaturity.Name = "dteMaturity"
        Me.dteMaturity.ReadOnly = False
        Me.dteMaturity.SeparatorCharacter = "/"
        Me.dteMaturity.Size = New System.Drawing.Size(128, 24)
        Me.dteMaturity.TabIndex = 4
        Me.dteMaturity.ToolTipText = ""
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(7, 109)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 23)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Maturity Date:  *"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDisplayedAs
        '
        Me.txtDisplayedAs.Location = New System.Drawing.Point(112, 62)
        Me.txtDisplayedAs.Name = "txtDisplayedAs"
        Me.txtDisplayedAs.ReadOnly = True
        Me.txtDisplayedAs.Size = New System.Drawing.Size(168, 21)
        Me.txtDisplayedAs.TabIndex = 2
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(112, 14)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(168, 21)
        Me.txtName.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 62)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 23)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Displayed As:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtePurchase
        '
        Me.dtePurchase.DateValue = New Date(CType(0, Long))
        Me.dtePurchase.Location = New System.Drawing.Point(112, 87)
        Me.dtePurchase.Name = "dtePurchase"
        Me.dtePurchase.ReadOnly = False
        Me.dtePurchase.SeparatorCharacter = "/"
        Me.dtePurchase.Size = New System.Drawing.Size(128, 24)
        Me.dtePurchase.TabIndex = 3
        Me.dtePurchase.ToolTipText = ""
        '
        'txtShortname
        '
        Me.txtShortname.Location = New System.Drawing.Point(112, 38)
        Me.txtShortname.Name = "txtShortname"
        Me.txtShortname.Size = New System.Drawing.Size(168, 21)
        Me.txtShortname.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 23)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Description: *"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(7, 85)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 23)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Purchase Date:  *"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 14)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 23)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Name: *"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtISIN)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.cmbExchanges)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.txtCUISP)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(384, 87)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        'txtISIN
        '
        Me.txtISIN.Location = New System.Drawing.Point(112, 61)
        Me.txtISIN.Name = "txtISIN"
        Me.txtISIN.Size = New System.Drawing.Size(168, 21)
        Me.txtISIN.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 23)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "ISIN:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbExchanges
        '
        Me.cmbExchanges.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExchanges.DropDownWidth = 220
        Me.cmbExchanges.Location = New System.Drawing.Point(112, 12)
        Me.cmbExchanges.Name = "cmbExchanges"
        Me.cmbExchanges.Size = New System.Drawing.Size(168, 21)
        Me.cmbExchanges.Sorted = True
        Me.cmbExchanges.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 23)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Exchange:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCUISP
        '
        Me.txtCUISP.Location = New System.Drawing.Point(112, 36)
        Me.txtCUISP.Name = "txtCUISP"
        Me.txtCUISP.Size = New System.Drawing.Size(168, 21)
        Me.txtCUISP.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 34)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 23)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "CUISP:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbpAdditional
        '
        Me.tbpAdditional.BackColor = System.Drawing.Color.Transparent
        Me.tbpAdditional.Controls.Add(Me.GroupBox9)
        Me.tbpAdditional.Location = New System.Drawing.Point(4, 22)
        Me.tbpAdditional.Name = "tbpAdditional"
        Me.tbpAdditional.Size = New System.Drawing.Size(792, 510)
        Me.tbpAdditional.TabIndex = 1
        Me.tbpAdditional.Text = "Additional Information"
        Me.tbpAdditional.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox9.Controls.Add(Me.grpRevaluations)
        Me.GroupBox9.Controls.Add(Me.grpShortPositionClosings)
        Me.GroupBox9.Controls.Add(Me.GroupBox16)
        Me.GroupBox9.Controls.Add(Me.GroupBox14)
        Me.GroupBox9.Controls.Add(Me.GroupBox11)
        Me.GroupBox9.Controls.Add(Me.GroupBox17)
        Me.GroupBox9.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(792, 504)
        Me.GroupBox9.TabIndex = 0
        Me.GroupBox9.TabStop = False
        '
        'grpRevaluations
        '
        Me.grpRevaluations.Controls.Add(Me.txtRevalHistory)
        Me.grpRevaluations.Controls.Add(Me.Label22)
        Me.grpRevaluations.Location = New System.Drawing.Point(8, 8)
        Me.grpRevaluations.Name = "grpRevaluations"
        Me.grpRevaluations.Size = New System.Drawing.Size(384, 116)
        Me.grpRevaluations.TabIndex = 5
        Me.grpRevaluations.TabStop = False
        '
        'txtRevalHistory
        '
        Me.txtRevalHistory.Location = New System.Drawing.Point(152, 12)
        Me.txtRevalHistory.Multiline = True
        Me.txtRevalHistory.Name = "txtRevalHistory"
        Me.txtRevalHistory.ReadOnly = True
        Me.txtRevalHistory.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRevalHistory.Size = New System.Drawing.Size(224, 96)
        Me.txtRevalHistory.TabIndex = 0
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(8, 15)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(101, 13)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Revaluation History"
        '
        'grpShortPositionClosings
        '
        Me.grpShortPositionClosings.Controls.Add(Me.lnkCloseShortPosition)
        Me.grpShortPositionClosings.Controls.Add(Me.Label30)
        Me.grpShortPositionClosings.Controls.Add(Me.pnlShortPositionClosures)
        Me.grpShortPositionClosings.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpShortPositionClosings.Location = New System.Drawing.Point(400, 360)
        Me.grpShortPositionClosings.Name = "grpShortPositionClosings"
        Me.grpShortPositionClosings.Size = New System.Drawing.Size(384, 136)
        Me.grpShortPositionClosings.TabIndex = 4
        Me.grpShortPositionClosings.TabStop = False
        Me.grpShortPositionClosings.Visible = False
        '
        'lnkCloseShortPosition
        '
        Me.lnkCloseShortPosition.AutoSize = True
        Me.lnkCloseShortPosition.Location = New System.Drawing.Point(333, 17)
        Me.lnkCloseShortPosition.Name = "lnkCloseShortPosition"
        Me.lnkCloseShortPosition.Size = New System.Drawing.Size(26, 13)
        Me.lnkCloseShortPosition.TabIndex = 3
        Me.lnkCloseShortPosition.TabStop = True
        Me.lnkCloseShortPosition.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.lnkCloseShortPosition, "Click here to add another short position closure record")
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(8, 9)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(170, 23)
        Me.Label30.TabIndex = 2
        Me.Label30.Text = "Short position closure records:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlShortPositionClosures
        '
        Me.pnlShortPositionClosures.AutoScroll = True
        Me.pnlShortPositionClosures.Location = New System.Drawing.Point(8, 35)
        Me.pnlShortPositionClosures.Name = "pnlShortPositionClosures"
        Me.pnlShortPositionClosures.Size = New System.Drawing.Size(368, 93)
        Me.pnlShortPositionClosures.TabIndex = 0
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.txtOwnershipTableTotal)
        Me.GroupBox16.Controls.Add(Me.Label19)
        Me.GroupBox16.Controls.Add(Me.pnlOwnershipTable)
        Me.GroupBox16.Controls.Add(Me.Label31)
        Me.GroupBox16.Location = New System.Drawing.Point(400, 8)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(384, 256)
        Me.GroupBox16.TabIndex = 2
        Me.GroupBox16.TabStop = False
        '
        'txtOwnershipTableTotal
        '
        Me.txtOwnershipTableTotal.Location = New System.Drawing.Point(208, 224)
        Me.txtOwnershipTableTotal.Name = "txtOwnershipTableTotal"
        Me.txtOwnershipTableTotal.ReadOnly = True
        Me.txtOwnershipTableTotal.Size = New System.Drawing.Size(100, 21)
        Me.txtOwnershipTableTotal.TabIndex = 1
        Me.txtOwnershipTableTotal.Text = "0.00"
        Me.txtOwnershipTableTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(16, 224)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(128, 23)
        Me.Label19.TabIndex = 3
        Me.Label19.Text = "Total Assigned:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlOwnershipTable
        '
        Me.pnlOwnershipTable.AutoScroll = True
        Me.pnlOwnershipTable.Location = New System.Drawing.Point(8, 40)
        Me.pnlOwnershipTable.Name = "pnlOwnershipTable"
        Me.pnlOwnershipTable.Size = New System.Drawing.Size(368, 176)
        Me.pnlOwnershipTable.TabIndex = 0
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(8, 16)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(128, 23)
        Me.Label31.TabIndex = 1
        Me.Label31.Text = "Ownership Table:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.pnlOwnership)
        Me.GroupBox14.Controls.Add(Me.Label28)
        Me.GroupBox14.Location = New System.Drawing.Point(8, 304)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(384, 192)
        Me.GroupBox14.TabIndex = 1
        Me.GroupBox14.TabStop = False
        '
        'pnlOwnership
        '
        Me.pnlOwnership.AutoScroll = True
        Me.pnlOwnership.Location = New System.Drawing.Point(8, 43)
        Me.pnlOwnership.Name = "pnlOwnership"
        Me.pnlOwnership.Size = New System.Drawing.Size(368, 139)
        Me.pnlOwnership.TabIndex = 0
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(8, 16)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(128, 23)
        Me.Label28.TabIndex = 1
        Me.Label28.Text = "Ownership Records:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.lblUserDefInfo)
        Me.GroupBox11.Controls.Add(Me.pnlUserDefined)
        Me.GroupBox11.Controls.Add(Me.Label21)
        Me.GroupBox11.Location = New System.Drawing.Point(8, 122)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(384, 182)
        Me.GroupBox11.TabIndex = 0
        Me.GroupBox11.TabStop = False
        '
        'lblUserDefInfo
        '
        Me.lblUserDefInfo.Location = New System.Drawing.Point(120, 17)
        Me.lblUserDefInfo.Name = "lblUserDefInfo"
        Me.lblUserDefInfo.Size = New System.Drawing.Size(256, 23)
        Me.lblUserDefInfo.TabIndex = 3
        Me.lblUserDefInfo.Text = "Label30"
        Me.lblUserDefInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblUserDefInfo.Visible = False
        '
        'pnlUserDefined
        '
        Me.pnlUserDefined.AutoScroll = True
        Me.pnlUserDefined.Location = New System.Drawing.Point(8, 40)
        Me.pnlUserDefined.Name = "pnlUserDefined"
        Me.pnlUserDefined.Size = New System.Drawing.Size(368, 135)
        Me.pnlUserDefined.TabIndex = 0
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 16)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(128, 23)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "User Defined Values:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.bclAdvisor)
        Me.GroupBox17.Controls.Add(Me.bclBroker)
        Me.GroupBox17.Controls.Add(Me.bclFundManager)
        Me.GroupBox17.Controls.Add(Me.Label33)
        Me.GroupBox17.Controls.Add(Me.Label32)
        Me.GroupBox17.Controls.Add(Me.Label20)
        Me.GroupBox17.Location = New System.Drawing.Point(400, 264)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(384, 96)
        Me.GroupBox17.TabIndex = 3
        Me.GroupBox17.TabStop = False
        '
        'bclAdvisor
        '
        Me.bclAdvisor.Card = Nothing
        Me.bclAdvisor.Location = New System.Drawing.Point(96, 64)
        Me.bclAdvisor.Name = "bclAdvisor"
        Me.bclAdvisor.Size = New System.Drawing.Size(280, 24)
        Me.bclAdvisor.TabIndex = 2
        '
        'bclBroker
        '
        Me.bclBroker.Card = Nothing
        Me.bclBroker.Location = New System.Drawing.Point(96, 40)
        Me.bclBroker.Name = "bclBroker"
        Me.bclBroker.Size = New System.Drawing.Size(280, 24)
        Me.bclBroker.TabIndex = 1
        '
        'bclFundManager
        '
        Me.bclFundManager.Card = Nothing
        Me.bclFundManager.Location = New System.Drawing.Point(96, 16)
        Me.bclFundManager.Name = "bclFundManager"
        Me.bclFundManager.Size = New System.Drawing.Size(280, 24)
        Me.bclFundManager.TabIndex = 0
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(8, 64)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(100, 23)
        Me.Label33.TabIndex = 21
        Me.Label33.Text = "Advisor:"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(8, 40)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(100, 23)
        Me.Label32.TabIndex = 20
        Me.Label32.Text = "Broker:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(8, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(100, 23)
        Me.Label20.TabIndex = 19
        Me.Label20.Text = "Fund Manager:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label29)
        Me.GroupBox10.Controls.Add(Me.dteLoadEnd)
        Me.GroupBox10.Controls.Add(Me.Label2)
        Me.GroupBox10.Controls.Add(Me.dteLoadStart)
        Me.GroupBox10.Controls.Add(Me.cmdLoadGraph)
        Me.GroupBox10.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(792, 504)
        Me.GroupBox10.TabIndex = 2
        Me.GroupBox10.TabStop = False
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(200, 16)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(56, 23)
        Me.Label29.TabIndex = 5
        Me.Label29.Text = "To:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dteLoadEnd
        '
        Me.dteLoadEnd.DateValue = New Date(2005, 11, 25, 0, 0, 0, 0)
        Me.dteLoadEnd.Location = New System.Drawing.Point(256, 16)
        Me.dteLoadEnd.Name = "dteLoadEnd"
        Me.dteLoadEnd.ReadOnly = False
        Me.dteLoadEnd.SeparatorCharacter = "/"
        Me.dteLoadEnd.Size = New System.Drawing.Size(128, 24)
        Me.dteLoadEnd.TabIndex = 4
        Me.dteLoadEnd.ToolTipText = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 23)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "From:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dteLoadStart
        '
        Me.dteLoadStart.DateValue = New Date(2005, 1, 1, 0, 0, 0, 0)
        Me.dteLoadStart.Location = New System.Drawing.Point(72, 16)
        Me.dteLoadStart.Name = "dteLoadStart"
        Me.dteLoadStart.ReadOnly = False
        Me.dteLoadStart.SeparatorCharacter = "/"
        Me.dteLoadStart.Size = New System.Drawing.Size(128, 24)
        Me.dteLoadStart.TabIndex = 2
        Me.dteLoadStart.ToolTipText = ""
        '
        'cmdLoadGraph
        '
        Me.cmdLoadGraph.Location = New System.Drawing.Point(424, 16)
        Me.cmdLoadGraph.Name = "cmdLoadGraph"
        Me.cmdLoadGraph.Size = New System.Drawing.Size(75, 23)
        Me.cmdLoadGraph.TabIndex = 0
        Me.cmdLoadGraph.Text = "Load"
        '
        'GroupBox12
        '
        Me.GroupBox12.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(792, 504)
        Me.GroupBox12.TabIndex = 1
        Me.GroupBox12.TabStop = False
        '
        'FrmAddManageFixedIncome
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(1024, 666)
        Me.Controls.Add(Me.tbcMain)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmAddManageFixedIncome"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add / Manage Financial Assets - Fixed Income"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.tbcMain.ResumeLayout(False)
        Me.tbpMain.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.tbpAdditional.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.grpRevaluations.ResumeLayout(False)
        Me.grpRevaluations.PerformLayout()
        Me.grpShortPositionClosings.ResumeLayout(False)
        Me.grpShortPositionClosings.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
