Partial Class FrmAddManageFinancialStandard
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim SolidBackground1 As DravoTec.WinForms.Adornments.SolidBackground = New DravoTec.WinForms.Adornments.SolidBackground()
        Dim SeriesAttributes1 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes()
        Dim SeriesAttributes2 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes()
        Dim SeriesAttributes3 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes()
        Dim SeriesAttributes4 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes()
        Dim SeriesAttributes5 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAddManageFinancialStandard))
        Me.chtStockPriceAndHolding = New DravoTec.WinForms.Chart()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblAssetDisplay = New System.Windows.Forms.Label()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LnkAddMore = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnCloseShortPosition = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.btnAddNew = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.trvItems = New System.Windows.Forms.TreeView()
        Me.tbcMain = New System.Windows.Forms.TabControl()
        Me.tbpMain = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.grpRevaluations = New System.Windows.Forms.GroupBox()
        Me.txtRevalHistory = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cmbTaxOnPurchasePrice = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cmbBankAccount = New System.Windows.Forms.ComboBox()
        Me.lblBank = New System.Windows.Forms.Label()
        Me.cmbTransactionToGenerate = New System.Windows.Forms.ComboBox()
        Me.lblTrans = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmbTaxOnBrokerage = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.pnlAssetAllocation = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtDisplayedAs = New System.Windows.Forms.TextBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lnkBrowseCode = New System.Windows.Forms.LinkLabel()
        Me.txtShortName = New System.Windows.Forms.TextBox()
        Me.txtCode = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cmbPurchaseType = New System.Windows.Forms.ComboBox()
        Me.lnkClearGICS = New System.Windows.Forms.LinkLabel()
        Me.lnkBrowseGICS = New System.Windows.Forms.LinkLabel()
        Me.txtGICS = New System.Windows.Forms.TextBox()
        Me.cmbExchanges = New System.Windows.Forms.ComboBox()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblID = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbpAdditional = New System.Windows.Forms.TabPage()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.grpShortPositionClosings = New System.Windows.Forms.GroupBox()
        Me.lnkCloseShortPosition = New System.Windows.Forms.LinkLabel()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.pnlShortPositionClosures = New System.Windows.Forms.Panel()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.txtOwnershipTableTotal = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.pnlOwnershipTable = New System.Windows.Forms.Panel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.pnlOwnership = New System.Windows.Forms.Panel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.lblUserDefInfo = New System.Windows.Forms.Label()
        Me.pnlUserDefined = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.tbpChart = New System.Windows.Forms.TabPage()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.lblChartLoadingInfo = New System.Windows.Forms.Label()
        Me.btnDrawChart = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdLoadGraph = New System.Windows.Forms.Button()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.ctrAttachments = New AttachmentsControl()
        Me.cbxTaxAmountOnPurchase = New CurrencyBox()
        Me.cbxCapitalisedCost = New CurrencyBox()
        Me.cbxTaxPaid = New CurrencyBox()
        Me.cbxBrokerage = New CurrencyBox()
        Me.dtxNumberOfUnits = New DecimalTextBox()
        Me.cbxCostPerUnit = New CurrencyBox()
        Me.dtePurchase = New DateControl()
        Me.bclAdvisor = New BusinessCardLine()
        Me.bclBroker = New BusinessCardLine()
        Me.bclFundManager = New BusinessCardLine()
        Me.dclChartEndDate = New DateControl()
        Me.dclChartStartDate = New DateControl()
        Me.dteLoadEnd = New DateControl()
        Me.dteLoadStart = New DateControl()
        CType(Me.chtStockPriceAndHolding, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.tbcMain.SuspendLayout()
        Me.tbpMain.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.grpRevaluations.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.tbpAdditional.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.grpShortPositionClosings.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.tbpChart.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.SuspendLayout()
        '
        'chtStockPriceAndHolding
        '
        Me.chtStockPriceAndHolding.AllSeries.MarkerShape = DravoTec.WinForms.MarkerShape.None
        Me.chtStockPriceAndHolding.AxisX.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.chtStockPriceAndHolding.AxisX.Title.Text = "Date"
        Me.chtStockPriceAndHolding.AxisY.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.chtStockPriceAndHolding.AxisY.LabelsFormat.Decimals = 2
        Me.chtStockPriceAndHolding.AxisY.LabelsFormat.Format = DravoTec.WinForms.AxisFormat.Currency
        Me.chtStockPriceAndHolding.AxisY.Title.Text = "Market Value per Unit"
        Me.chtStockPriceAndHolding.AxisY2.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.chtStockPriceAndHolding.AxisY2.LabelsFormat.Decimals = 2
        Me.chtStockPriceAndHolding.AxisY2.Title.Text = "Number of Units Held"
        Me.chtStockPriceAndHolding.BackColor = System.Drawing.SystemColors.Control
        SolidBackground1.AssemblyName = "DravoTec.WinForms.Adornments"
        Me.chtStockPriceAndHolding.Background = SolidBackground1
        Me.chtStockPriceAndHolding.Border = New DravoTec.WinForms.Adornments.SimpleBorder(DravoTec.WinForms.Adornments.SimpleBorderType.None, System.Drawing.Color.FromArgb(CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(138, Byte), Integer)))
        Me.chtStockPriceAndHolding.Location = New System.Drawing.Point(6, 47)
        Me.chtStockPriceAndHolding.MainPane.Proportion = 3.0R
        Me.chtStockPriceAndHolding.MainPane.Title.Text = "Main Pane"
        Me.chtStockPriceAndHolding.Name = "chtStockPriceAndHolding"
        Me.chtStockPriceAndHolding.RandomData.Series = 5
        Me.chtStockPriceAndHolding.RandomData.Style = DravoTec.WinForms.RandomDataStyles.Real
        SeriesAttributes2.AxisY = Me.chtStockPriceAndHolding.AxisY2
        SeriesAttributes3.AxisY = Me.chtStockPriceAndHolding.AxisY2
        Me.chtStockPriceAndHolding.Series.AddRange(New DravoTec.WinForms.SeriesAttributes() {SeriesAttributes1, SeriesAttributes2, SeriesAttributes3, SeriesAttributes4, SeriesAttributes5})
        Me.chtStockPriceAndHolding.Size = New System.Drawing.Size(780, 442)
        Me.chtStockPriceAndHolding.TabIndex = 0
        Me.chtStockPriceAndHolding.ToolBar.Visible = True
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
        Me.tbcMain.Controls.Add(Me.tbpChart)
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
        Me.GroupBox7.Controls.Add(Me.grpRevaluations)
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
        'grpRevaluations
        '
        Me.grpRevaluations.Controls.Add(Me.txtRevalHistory)
        Me.grpRevaluations.Controls.Add(Me.Label22)
        Me.grpRevaluations.Location = New System.Drawing.Point(400, 274)
        Me.grpRevaluations.Name = "grpRevaluations"
        Me.grpRevaluations.Size = New System.Drawing.Size(384, 94)
        Me.grpRevaluations.TabIndex = 4
        Me.grpRevaluations.TabStop = False
        '
        'txtRevalHistory
        '
        Me.txtRevalHistory.Location = New System.Drawing.Point(152, 12)
        Me.txtRevalHistory.Multiline = True
        Me.txtRevalHistory.Name = "txtRevalHistory"
        Me.txtRevalHistory.ReadOnly = True
        Me.txtRevalHistory.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRevalHistory.Size = New System.Drawing.Size(224, 77)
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
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.ctrAttachments)
        Me.GroupBox13.Controls.Add(Me.Label27)
        Me.GroupBox13.Location = New System.Drawing.Point(400, 368)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(384, 128)
        Me.GroupBox13.TabIndex = 5
        Me.GroupBox13.TabStop = False
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(8, 16)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(136, 23)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "Attachments:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox8
        '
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
        Me.GroupBox8.Size = New System.Drawing.Size(384, 265)
        Me.GroupBox8.TabIndex = 3
        Me.GroupBox8.TabStop = False
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(8, 87)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(138, 23)
        Me.Label24.TabIndex = 23
        Me.Label24.Text = "Tax Paid on Purchase:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbTaxOnPurchasePrice
        '
        Me.cmbTaxOnPurchasePrice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTaxOnPurchasePrice.Location = New System.Drawing.Point(152, 64)
        Me.cmbTaxOnPurchasePrice.Name = "cmbTaxOnPurchasePrice"
        Me.cmbTaxOnPurchasePrice.Size = New System.Drawing.Size(168, 21)
        Me.cmbTaxOnPurchasePrice.TabIndex = 2
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 64)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(124, 23)
        Me.Label23.TabIndex = 22
        Me.Label23.Text = "Tax On Purchase Price:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbBankAccount
        '
        Me.cmbBankAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBankAccount.Location = New System.Drawing.Point(152, 240)
        Me.cmbBankAccount.Name = "cmbBankAccount"
        Me.cmbBankAccount.Size = New System.Drawing.Size(168, 21)
        Me.cmbBankAccount.TabIndex = 9
        '
        'lblBank
        '
        Me.lblBank.Location = New System.Drawing.Point(8, 240)
        Me.lblBank.Name = "lblBank"
        Me.lblBank.Size = New System.Drawing.Size(100, 23)
        Me.lblBank.TabIndex = 18
        Me.lblBank.Text = "Bank Account:"
        Me.lblBank.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbTransactionToGenerate
        '
        Me.cmbTransactionToGenerate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTransactionToGenerate.Location = New System.Drawing.Point(152, 216)
        Me.cmbTransactionToGenerate.Name = "cmbTransactionToGenerate"
        Me.cmbTransactionToGenerate.Size = New System.Drawing.Size(168, 21)
        Me.cmbTransactionToGenerate.TabIndex = 8
        '
        'lblTrans
        '
        Me.lblTrans.Location = New System.Drawing.Point(8, 216)
        Me.lblTrans.Name = "lblTrans"
        Me.lblTrans.Size = New System.Drawing.Size(160, 23)
        Me.lblTrans.TabIndex = 16
        Me.lblTrans.Text = "Transaction To Generate:"
        Me.lblTrans.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 192)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(100, 23)
        Me.Label18.TabIndex = 14
        Me.Label18.Text = "Capitalised Cost:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 163)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(138, 23)
        Me.Label17.TabIndex = 12
        Me.Label17.Text = "Tax Paid on Brokerage:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbTaxOnBrokerage
        '
        Me.cmbTaxOnBrokerage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTaxOnBrokerage.Location = New System.Drawing.Point(152, 139)
        Me.cmbTaxOnBrokerage.Name = "cmbTaxOnBrokerage"
        Me.cmbTaxOnBrokerage.Size = New System.Drawing.Size(168, 21)
        Me.cmbTaxOnBrokerage.TabIndex = 5
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 139)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(100, 23)
        Me.Label16.TabIndex = 10
        Me.Label16.Text = "Tax On Brokerage:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 115)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(100, 23)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "Brokerage:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 40)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(100, 23)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "Number of Units:  *"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 16)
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
        Me.GroupBox6.Location = New System.Drawing.Point(8, 272)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(384, 224)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(288, 192)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 23)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "%"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtTotal
        '
        Me.txtTotal.Location = New System.Drawing.Point(224, 192)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(56, 21)
        Me.txtTotal.TabIndex = 1
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(56, 192)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 23)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Total:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlAssetAllocation
        '
        Me.pnlAssetAllocation.AutoScroll = True
        Me.pnlAssetAllocation.Location = New System.Drawing.Point(8, 40)
        Me.pnlAssetAllocation.Name = "pnlAssetAllocation"
        Me.pnlAssetAllocation.Size = New System.Drawing.Size(344, 144)
        Me.pnlAssetAllocation.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 23)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Asset Allocation:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtDisplayedAs)
        Me.GroupBox5.Controls.Add(Me.txtName)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.dtePurchase)
        Me.GroupBox5.Controls.Add(Me.lnkBrowseCode)
        Me.GroupBox5.Controls.Add(Me.txtShortName)
        Me.GroupBox5.Controls.Add(Me.txtCode)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 128)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(384, 144)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        '
        'txtDisplayedAs
        '
        Me.txtDisplayedAs.Location = New System.Drawing.Point(112, 112)
        Me.txtDisplayedAs.Name = "txtDisplayedAs"
        Me.txtDisplayedAs.ReadOnly = True
        Me.txtDisplayedAs.Size = New System.Drawing.Size(168, 21)
        Me.txtDisplayedAs.TabIndex = 5
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(112, 40)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(168, 21)
        Me.txtName.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 112)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 23)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Displayed As:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkBrowseCode
        '
        Me.lnkBrowseCode.Location = New System.Drawing.Point(288, 20)
        Me.lnkBrowseCode.Name = "lnkBrowseCode"
        Me.lnkBrowseCode.Size = New System.Drawing.Size(48, 23)
        Me.lnkBrowseCode.TabIndex = 1
        Me.lnkBrowseCode.TabStop = True
        Me.lnkBrowseCode.Text = "Browse"
        '
        'txtShortName
        '
        Me.txtShortName.Location = New System.Drawing.Point(112, 64)
        Me.txtShortName.Name = "txtShortName"
        Me.txtShortName.Size = New System.Drawing.Size(168, 21)
        Me.txtShortName.TabIndex = 3
        '
        'txtCode
        '
        Me.txtCode.Location = New System.Drawing.Point(112, 16)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(168, 21)
        Me.txtCode.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 23)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Short Name:  *"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 88)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 23)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Purchase Date:  *"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 23)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Code:  *"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 23)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Name:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cmbPurchaseType)
        Me.GroupBox4.Controls.Add(Me.lnkClearGICS)
        Me.GroupBox4.Controls.Add(Me.lnkBrowseGICS)
        Me.GroupBox4.Controls.Add(Me.txtGICS)
        Me.GroupBox4.Controls.Add(Me.cmbExchanges)
        Me.GroupBox4.Controls.Add(Me.txtID)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.lblID)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(384, 120)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        'cmbPurchaseType
        '
        Me.cmbPurchaseType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPurchaseType.Location = New System.Drawing.Point(112, 88)
        Me.cmbPurchaseType.Name = "cmbPurchaseType"
        Me.cmbPurchaseType.Size = New System.Drawing.Size(168, 21)
        Me.cmbPurchaseType.TabIndex = 5
        '
        'lnkClearGICS
        '
        Me.lnkClearGICS.Location = New System.Drawing.Point(344, 64)
        Me.lnkClearGICS.Name = "lnkClearGICS"
        Me.lnkClearGICS.Size = New System.Drawing.Size(32, 23)
        Me.lnkClearGICS.TabIndex = 4
        Me.lnkClearGICS.TabStop = True
        Me.lnkClearGICS.Text = "Clear"
        '
        'lnkBrowseGICS
        '
        Me.lnkBrowseGICS.Location = New System.Drawing.Point(288, 64)
        Me.lnkBrowseGICS.Name = "lnkBrowseGICS"
        Me.lnkBrowseGICS.Size = New System.Drawing.Size(48, 23)
        Me.lnkBrowseGICS.TabIndex = 3
        Me.lnkBrowseGICS.TabStop = True
        Me.lnkBrowseGICS.Text = "Browse"
        '
        'txtGICS
        '
        Me.txtGICS.Location = New System.Drawing.Point(112, 64)
        Me.txtGICS.Name = "txtGICS"
        Me.txtGICS.ReadOnly = True
        Me.txtGICS.Size = New System.Drawing.Size(168, 21)
        Me.txtGICS.TabIndex = 2
        Me.txtGICS.Text = "-- None --"
        '
        'cmbExchanges
        '
        Me.cmbExchanges.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExchanges.DropDownWidth = 220
        Me.cmbExchanges.Location = New System.Drawing.Point(112, 40)
        Me.cmbExchanges.Name = "cmbExchanges"
        Me.cmbExchanges.Size = New System.Drawing.Size(168, 21)
        Me.cmbExchanges.Sorted = True
        Me.cmbExchanges.TabIndex = 1
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(112, 16)
        Me.txtID.Name = "txtID"
        Me.txtID.ReadOnly = True
        Me.txtID.Size = New System.Drawing.Size(168, 21)
        Me.txtID.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 23)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "GICS:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 23)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Purchase Type:  *"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblID
        '
        Me.lblID.Location = New System.Drawing.Point(8, 16)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(100, 23)
        Me.lblID.TabIndex = 0
        Me.lblID.Text = "ID:"
        Me.lblID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 23)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Exchange:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.GroupBox14.Location = New System.Drawing.Point(8, 264)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(384, 232)
        Me.GroupBox14.TabIndex = 1
        Me.GroupBox14.TabStop = False
        '
        'pnlOwnership
        '
        Me.pnlOwnership.AutoScroll = True
        Me.pnlOwnership.Location = New System.Drawing.Point(8, 40)
        Me.pnlOwnership.Name = "pnlOwnership"
        Me.pnlOwnership.Size = New System.Drawing.Size(368, 184)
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
        Me.GroupBox11.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(384, 256)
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
        Me.pnlUserDefined.Size = New System.Drawing.Size(368, 208)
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
        'tbpChart
        '
        Me.tbpChart.BackColor = System.Drawing.SystemColors.Control
        Me.tbpChart.Controls.Add(Me.GroupBox15)
        Me.tbpChart.Location = New System.Drawing.Point(4, 22)
        Me.tbpChart.Name = "tbpChart"
        Me.tbpChart.Size = New System.Drawing.Size(792, 510)
        Me.tbpChart.TabIndex = 2
        Me.tbpChart.Text = "StockChart"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.lblChartLoadingInfo)
        Me.GroupBox15.Controls.Add(Me.btnDrawChart)
        Me.GroupBox15.Controls.Add(Me.dclChartEndDate)
        Me.GroupBox15.Controls.Add(Me.dclChartStartDate)
        Me.GroupBox15.Controls.Add(Me.Label26)
        Me.GroupBox15.Controls.Add(Me.Label25)
        Me.GroupBox15.Controls.Add(Me.chtStockPriceAndHolding)
        Me.GroupBox15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox15.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(792, 510)
        Me.GroupBox15.TabIndex = 0
        Me.GroupBox15.TabStop = False
        '
        'lblChartLoadingInfo
        '
        Me.lblChartLoadingInfo.Location = New System.Drawing.Point(538, 17)
        Me.lblChartLoadingInfo.Name = "lblChartLoadingInfo"
        Me.lblChartLoadingInfo.Size = New System.Drawing.Size(233, 13)
        Me.lblChartLoadingInfo.TabIndex = 6
        Me.lblChartLoadingInfo.Text = "Label30"
        Me.lblChartLoadingInfo.Visible = False
        '
        'btnDrawChart
        '
        Me.btnDrawChart.Image = Global.My.Resources.Resources.Chart_Bar_Trend_1
        Me.btnDrawChart.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDrawChart.Location = New System.Drawing.Point(407, 11)
        Me.btnDrawChart.Name = "btnDrawChart"
        Me.btnDrawChart.Size = New System.Drawing.Size(91, 25)
        Me.btnDrawChart.TabIndex = 2
        Me.btnDrawChart.Text = "       Draw Chart"
        Me.btnDrawChart.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDrawChart.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(212, 17)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(55, 13)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "End Date:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(6, 17)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(61, 13)
        Me.Label25.TabIndex = 1
        Me.Label25.Text = "Start Date:"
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
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 23)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "From:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'ctrAttachments
        '
        Me.ctrAttachments.Location = New System.Drawing.Point(8, 40)
        Me.ctrAttachments.Name = "ctrAttachments"
        Me.ctrAttachments.Size = New System.Drawing.Size(368, 80)
        Me.ctrAttachments.TabIndex = 0
        '
        'cbxTaxAmountOnPurchase
        '
        Me.cbxTaxAmountOnPurchase.DecimalPlaces = 2
        Me.cbxTaxAmountOnPurchase.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxTaxAmountOnPurchase.EnforceDecimalPlaces = False
        Me.cbxTaxAmountOnPurchase.Location = New System.Drawing.Point(152, 87)
        Me.cbxTaxAmountOnPurchase.Name = "cbxTaxAmountOnPurchase"
        Me.cbxTaxAmountOnPurchase.Size = New System.Drawing.Size(168, 21)
        Me.cbxTaxAmountOnPurchase.TabIndex = 3
        Me.cbxTaxAmountOnPurchase.Text = "$ 0.00"
        Me.cbxTaxAmountOnPurchase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbxCapitalisedCost
        '
        Me.cbxCapitalisedCost.DecimalPlaces = 2
        Me.cbxCapitalisedCost.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxCapitalisedCost.EnforceDecimalPlaces = False
        Me.cbxCapitalisedCost.Location = New System.Drawing.Point(152, 192)
        Me.cbxCapitalisedCost.Name = "cbxCapitalisedCost"
        Me.cbxCapitalisedCost.ReadOnly = True
        Me.cbxCapitalisedCost.Size = New System.Drawing.Size(168, 21)
        Me.cbxCapitalisedCost.TabIndex = 7
        Me.cbxCapitalisedCost.Text = "$ 0.00"
        Me.cbxCapitalisedCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbxTaxPaid
        '
        Me.cbxTaxPaid.DecimalPlaces = 2
        Me.cbxTaxPaid.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxTaxPaid.EnforceDecimalPlaces = False
        Me.cbxTaxPaid.Location = New System.Drawing.Point(152, 163)
        Me.cbxTaxPaid.Name = "cbxTaxPaid"
        Me.cbxTaxPaid.Size = New System.Drawing.Size(168, 21)
        Me.cbxTaxPaid.TabIndex = 6
        Me.cbxTaxPaid.Text = "$ 0.00"
        Me.cbxTaxPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbxBrokerage
        '
        Me.cbxBrokerage.DecimalPlaces = 2
        Me.cbxBrokerage.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxBrokerage.EnforceDecimalPlaces = False
        Me.cbxBrokerage.Location = New System.Drawing.Point(152, 115)
        Me.cbxBrokerage.Name = "cbxBrokerage"
        Me.cbxBrokerage.Size = New System.Drawing.Size(168, 21)
        Me.cbxBrokerage.TabIndex = 4
        Me.cbxBrokerage.Text = "$ 0.00"
        Me.cbxBrokerage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dtxNumberOfUnits
        '
        Me.dtxNumberOfUnits.DecimalPlaces = 6
        Me.dtxNumberOfUnits.EnforceDecimalPlaces = False
        Me.dtxNumberOfUnits.Location = New System.Drawing.Point(152, 40)
        Me.dtxNumberOfUnits.Name = "dtxNumberOfUnits"
        Me.dtxNumberOfUnits.Size = New System.Drawing.Size(168, 21)
        Me.dtxNumberOfUnits.TabIndex = 1
        Me.dtxNumberOfUnits.Text = "0.000000"
        Me.dtxNumberOfUnits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbxCostPerUnit
        '
        Me.cbxCostPerUnit.DecimalPlaces = 6
        Me.cbxCostPerUnit.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.cbxCostPerUnit.EnforceDecimalPlaces = False
        Me.cbxCostPerUnit.Location = New System.Drawing.Point(152, 16)
        Me.cbxCostPerUnit.Name = "cbxCostPerUnit"
        Me.cbxCostPerUnit.Size = New System.Drawing.Size(168, 21)
        Me.cbxCostPerUnit.TabIndex = 0
        Me.cbxCostPerUnit.Text = "$ 0.00"
        Me.cbxCostPerUnit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dtePurchase
        '
        Me.dtePurchase.DateValue = New Date(CType(0, Long))
        Me.dtePurchase.Location = New System.Drawing.Point(112, 88)
        Me.dtePurchase.Name = "dtePurchase"
        Me.dtePurchase.ReadOnly = False
        Me.dtePurchase.SeparatorCharacter = "/"
        Me.dtePurchase.Size = New System.Drawing.Size(128, 24)
        Me.dtePurchase.TabIndex = 4
        Me.dtePurchase.ToolTipText = ""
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
        'dclChartEndDate
        '
        Me.dclChartEndDate.DateValue = New Date(CType(0, Long))
        Me.dclChartEndDate.Location = New System.Drawing.Point(273, 14)
        Me.dclChartEndDate.Name = "dclChartEndDate"
        Me.dclChartEndDate.ReadOnly = False
        Me.dclChartEndDate.SeparatorCharacter = "/"
        Me.dclChartEndDate.Size = New System.Drawing.Size(128, 24)
        Me.dclChartEndDate.TabIndex = 1
        Me.dclChartEndDate.ToolTipText = ""
        '
        'dclChartStartDate
        '
        Me.dclChartStartDate.DateValue = New Date(CType(0, Long))
        Me.dclChartStartDate.Location = New System.Drawing.Point(73, 14)
        Me.dclChartStartDate.Name = "dclChartStartDate"
        Me.dclChartStartDate.ReadOnly = False
        Me.dclChartStartDate.SeparatorCharacter = "/"
        Me.dclChartStartDate.Size = New System.Drawing.Size(128, 24)
        Me.dclChartStartDate.TabIndex = 0
        Me.dclChartStartDate.ToolTipText = ""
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
        'FrmAddManageFinancialStandard
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(1024, 666)
        Me.Controls.Add(Me.tbcMain)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmAddManageFinancialStandard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add / Manage Financial Assets - Standard"
        CType(Me.chtStockPriceAndHolding, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.tbcMain.ResumeLayout(False)
        Me.tbpMain.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.grpRevaluations.ResumeLayout(False)
        Me.grpRevaluations.PerformLayout()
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
        Me.grpShortPositionClosings.ResumeLayout(False)
        Me.grpShortPositionClosings.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.tbpChart.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
